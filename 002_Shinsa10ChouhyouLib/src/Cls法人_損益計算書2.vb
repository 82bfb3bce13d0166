''' <summary>
''' Declares one record of String fields in the nested StruPrintData value type and nothing else: no
''' methods, state or call order. Four groups, Syuueki, Hiyou, Rieki and Sonshitu, each have four
''' Kamoku fields, four Gaku fields and one Sonota field. A caller assigns the fields and passes the
''' structure by value.
''' </summary>
Public Class Cls法人_損益計算書2

    Public Structure StruPrintData

        '共通
        Dim UketoriRisokuHaitou As String
        Dim Syuueki_Kamoku1 As String
        Dim Syuueki_Kamoku2 As String
        Dim Syuueki_Kamoku3 As String
        Dim Syuueki_Kamoku4 As String
        Dim Syuueki_Gaku1 As String
        Dim Syuueki_Gaku2 As String
        Dim Syuueki_Gaku3 As String
        Dim Syuueki_Gaku4 As String
        Dim Syuueki_Sonota As String
        Dim EigyougaiSyuueki As String
        Dim ShiharaiRisoku As String
        Dim HikiateKuriire2 As String
        Dim KashidaoreSonshitu2 As String
        ''' <summary>
        ''' No field here is computed from another, so each value, including any total, must be
        ''' supplied by whoever fills the structure.
        ''' </summary>
        Dim Hiyou_Kamoku1 As String
        Dim Hiyou_Kamoku2 As String
        Dim Hiyou_Kamoku3 As String
        Dim Hiyou_Kamoku4 As String
        Dim Hiyou_Gaku1 As String
        Dim Hiyou_Gaku2 As String
        Dim Hiyou_Gaku3 As String
        Dim Hiyou_Gaku4 As String
        Dim Hiyou_Sonota As String

        Dim EigyougaiHiyou As String
        Dim KeijouRiekiSon As String

        Dim Keijou As String
        Dim Rieki_Kamoku1 As String
        Dim Rieki_Kamoku2 As String
        Dim Rieki_Kamoku3 As String
        Dim Rieki_Kamoku4 As String
        Dim ZenkiSyuuseiEki As String
        Dim Rieki_Gaku1 As String
        Dim Rieki_Gaku2 As String
        Dim Rieki_Gaku3 As String
        Dim Rieki_Gaku4 As String

        Dim Rieki_Sonota As String
        Dim TokubetuRieki As String

        ''' <summary>
        ''' The Sonshitu fields are declared interleaved with Zeimae, Touki and ZenkiSyuuseiSon.
        ''' Declaration order has no effect on callers, which reach each member by name.
        ''' </summary>
        Dim Sonshitu_Kamoku1 As String
        Dim Sonshitu_Kamoku2 As String
        Dim Sonshitu_Kamoku3 As String
        Dim Sonshitu_Kamoku4 As String
        Dim Zeimae As String
        Dim Touki As String
        Dim ZenkiSyuuseiSon As String
        Dim Sonshitu_Gaku1 As String
        Dim Sonshitu_Gaku2 As String
        Dim Sonshitu_Gaku3 As String
        Dim Sonshitu_Gaku4 As String
        Dim Sonshitu_Sonota As String
        Dim Houjinzei As String
        Dim Tyouseigaku As String


        Dim TokubetuSonshitu As String
        Dim ZeimaeJunRiekiSon As String
        Dim HoujinzeiKei As String
        Dim ToukiJunRiekiSon As String

    End Structure

End Class
