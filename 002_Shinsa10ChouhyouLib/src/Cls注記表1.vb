''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls注記表１
'''　クラス概要  ：帳票印刷クラス（①～⑦）
''' --------------------------------------------------------------------------------
Public Class Cls注記表1

    ''' <summary>
    ''' Holds the 注記表 text lines as one String array.
    ''' </summary>
    Public Const IntHyouRows As Integer = 35 ' 表の行数

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim HyouText() As String
    End Structure

End Class
