''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls兼業事業売上原価報告書
'''　クラス概要  ：帳票印刷クラス（兼業事業売上原価報告書）
''' --------------------------------------------------------------------------------
Public Class Cls兼業事業売上原価報告書

    ''' 帳票出力情報
    Public Structure StruPrintData
        ''' <summary>
        ''' Holds the text for the 兼業事業売上原価報告書 form. ToukiSeizouGenka1 and ToukiSeizouGenka2 are
        ''' separate fields, and nothing here keeps their values equal.
        ''' </summary>
        Dim KaishiDate As String
        Dim SyuuryouDate As String
        Dim Kaisyamei As String
        Dim KisyuTanaorosi As String
        Dim ToukiShiire As String
        Dim ToukiSeizouGenka1 As String
        Dim Goukei As String
        Dim KimatuTanaorosi As String
        Dim KengyouUriageGenka As String
        Dim Zairyouhi As String
        Dim Roumuhi As String
        Dim Keihi As String
        Dim GaityuuKakouhi As String
        Dim ToukiSouHiyou As String
        Dim KisyuShikakari As String
        Dim Kei As String
        Dim KimatuShikakari As String
        Dim ToukiSeizouGenka2 As String
    End Structure

End Class
