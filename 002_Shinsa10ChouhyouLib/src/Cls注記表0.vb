''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls注記表0
'''　クラス概要  ：帳票印刷クラス（注記表の前の謄本、登記印紙他）
''' --------------------------------------------------------------------------------
Public Class Cls注記表0

    ''' <summary>
    ''' Holds the text lines for the page printed before the 注記表, with its company name and period
    ''' fields.
    ''' </summary>
    Public Const IntHyouRows As Integer = 26    ' 表の行数
    Public Const IntHyouCols As Integer = 48    ' 表の列数

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim Kaisyamei As String
        Dim KaishiDate As String
        Dim SyuuryouDate As String
        Dim HyouText() As String
    End Structure

End Class
