''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls個人_損益計算書2
'''　クラス概要  ：帳票印刷クラス（個人_損益計算書2）
''' --------------------------------------------------------------------------------
Public Class Cls個人_損益計算書2

    ''' 帳票出力情報
    Public Structure StruPrintData
        ''' <summary>
        ''' Holds the text for the second page of the 損益計算書 form. It has four numbered Syuueki and
        ''' four numbered Hiyou label/amount fields, each group with a Sonota field and a total, and
        ''' all fields are Strings that are neither computed nor checked here.
        ''' </summary>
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
        ''' <summary>
        ''' The Hiyou_Kamoku and Hiyou_Gaku fields are paired only by their suffixes 1 to 4, the
        ''' same way as the Syuueki fields above.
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
        Dim JigyounushiRiekiSon As String
        Dim Kamoku_Jigyounushi As String
        Dim ChuukiText1 As String
        Dim ChuukiText2 As String
    End Structure

End Class
