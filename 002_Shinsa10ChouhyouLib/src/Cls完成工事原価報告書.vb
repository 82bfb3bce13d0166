''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls完成工事原価報告書
'''　クラス概要  ：帳票印刷クラス（完成工事原価報告書）
''' --------------------------------------------------------------------------------
Public Class Cls完成工事原価報告書

    ''' 帳票出力情報
    Public Structure StruPrintData
        ''' <summary>
        ''' Holds the text fields of the 完成工事原価報告書 form; every amount is a String and none is
        ''' calculated here.
        ''' </summary>
        Dim KaishiDate As String
        Dim SyuuryouDate As String
        Dim Kaisyamei As String
        Dim RoumuGaityuuhi As String
        Dim Jinkenhi As String
        Dim Zairyouhi As String
        Dim Roumuhi As String
        Dim Gaityuuhi As String
        Dim Keihi As String
        Dim KanseiKoujiGenka As String
    End Structure

End Class
