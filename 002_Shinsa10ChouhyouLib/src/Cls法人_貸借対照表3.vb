''' <summary>
''' Declares the nested StruPrintData value type, one record of String fields with no methods or
''' shared state. It holds an eleven-slot Ryuudou_Hu run and a five-slot Kotei run, each as parallel
''' Kamoku and Gaku fields plus a Sonota field. Callers assign the fields they have and pass the
''' structure on, which copies it.
''' </summary>
Public Class Cls法人_貸借対照表3

    Public Structure StruPrintData

        'Ａの部
        Dim ShiharaiTegata As String
        Dim KoujiMibarai As String
        ''' <summary>
        ''' kaikakekin starts in lower case here, while Cls個人_貸借対照表2 uses Kaikakekin. VB names are
        ''' case-insensitive, so either spelling reaches this member.
        ''' </summary>
        Dim kaikakekin As String
        Dim Kariire As String
        Dim RyudoLeaseSaimu As String
        Dim Mibaraikin As String
        Dim MibaraiShouhizei As String
        Dim MibaraiHiyou As String
        Dim MibaraiHoujinzei As String
        Dim KurinobeHusai As String
        Dim MiseiUkeire As String
        Dim Azukari As String
        Dim MaeukeSyuueki As String
        Dim HikiatekinMei As String
        Dim Hikiatekin As String

        ''' <summary>
        ''' This Ryuudou_Hu run has eleven slots, one more than the matching run in Cls個人_貸借対照表2.
        ''' Code shared between the two types therefore cannot assume one count.
        ''' </summary>
        Dim Ryuudou_Hu_Kamoku1 As String
        Dim Ryuudou_Hu_Kamoku2 As String
        Dim Ryuudou_Hu_Kamoku3 As String
        Dim Ryuudou_Hu_Kamoku4 As String
        Dim Ryuudou_Hu_Kamoku5 As String
        Dim Ryuudou_Hu_Kamoku6 As String
        Dim Ryuudou_Hu_Kamoku7 As String
        Dim Ryuudou_Hu_Kamoku8 As String
        Dim Ryuudou_Hu_Kamoku9 As String
        Dim Ryuudou_Hu_Kamoku10 As String
        Dim Ryuudou_Hu_Kamoku11 As String
        Dim Ryuudou_Hu_Gaku1 As String
        Dim Ryuudou_Hu_Gaku2 As String
        Dim Ryuudou_Hu_Gaku3 As String
        Dim Ryuudou_Hu_Gaku4 As String
        Dim Ryuudou_Hu_Gaku5 As String
        Dim Ryuudou_Hu_Gaku6 As String
        Dim Ryuudou_Hu_Gaku7 As String
        Dim Ryuudou_Hu_Gaku8 As String
        Dim Ryuudou_Hu_Gaku9 As String
        Dim Ryuudou_Hu_Gaku10 As String
        Dim Ryuudou_Hu_Gaku11 As String
        Dim Ryuudou_Hu_Sonota As String
        Dim RyuudouHusai As String
        Dim Syasai As String
        Dim TyoukiKariire As String
        Dim KoteiLeaseSaimu As String
        Dim Kotei_KurinobeHusai As String
        Dim Kotei_HikiatekinMei As String
        Dim Kotei_Hikiatekin As String

        'Ｂの部
        Dim HunoNoren As String
        Dim Kotei_Kamoku1 As String
        Dim Kotei_Kamoku2 As String
        Dim Kotei_Kamoku3 As String
        Dim Kotei_Kamoku4 As String
        Dim Kotei_Kamoku5 As String
        Dim Kotei_Gaku1 As String
        Dim Kotei_Gaku2 As String
        Dim Kotei_Gaku3 As String
        Dim Kotei_Gaku4 As String
        Dim Kotei_Gaku5 As String
        Dim Kotei_Sonota As String
        Dim KoteiHusai As String
        Dim Husai As String

    End Structure

End Class
