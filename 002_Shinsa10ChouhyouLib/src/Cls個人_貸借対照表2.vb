''' <summary>
''' Carries one record of String fields in the nested StruPrintData value type; the class adds no
''' methods or state. Numbered Kamoku and Gaku fields come in runs of equal length, ten under
''' Ryuudou_Hu and five under Kotei, each followed by a Sonota field. Callers fill the fields and
''' pass the structure on, which copies it.
''' </summary>
Public Class Cls個人_貸借対照表2
    Public Structure StruPrintData
        Dim ShiharaiTegata As String
        Dim KoujiMibarai As String
        Dim Kaikakekin As String
        Dim Kariire As String
        Dim Mibaraikin As String
        Dim MibaraiShouhizei As String
        Dim MibaraiHiyou As String
        Dim MiseiUkeire As String
        Dim Azukari As String
        Dim HikiatekinMei As String
        Dim Hikiatekin As String
        ''' <summary>
        ''' Ryuudou_Hu_Kamoku1 to 10 and Ryuudou_Hu_Gaku1 to 10 are separate fields, so a slot is
        ''' reached only by its name and the count is fixed at ten.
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
        Dim Ryuudou_Hu_Sonota As String

        Dim RyuudouHusai As String
        Dim TyoukiKariire As String

        '固定資産
        Dim Kotei_Kamoku1 As String
        Dim Kotei_Kamoku2 As String
        Dim Kotei_Kamoku3 As String
        Dim Kotei_Kamoku4 As String
        Dim Kotei_Kamoku5 As String
        ''' <summary>
        ''' Kotei_Gaku1 to 5 match Kotei_Kamoku1 to 5 in count; the Kotei group repeats the
        ''' Ryuudou_Hu layout with five slots instead of ten.
        ''' </summary>
        Dim Kotei_Gaku1 As String
        Dim Kotei_Gaku2 As String
        Dim Kotei_Gaku3 As String
        Dim Kotei_Gaku4 As String
        Dim Kotei_Gaku5 As String
        Dim Kotei_Sonota As String
        Dim KoteiHusai As String

        Dim Husai As String         '負債合計
        Dim KisyuShihon As String 'Ｘの部
        Dim KariKanjou As String 'Ｘの部
        Dim KashiKanjou As String 'Ｘの部
        Dim Rieki As String     'Ｘの部
        Dim JunShisan As String
        Dim HusaiJunshisan As String
        Dim ChuukiText As String 'Ｘの部
    End Structure
End Class
