''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls換算後の財務諸表2
'''　クラス概要  ：帳票印刷クラス（換算後の財務諸表 ２ページ目）
''' --------------------------------------------------------------------------------
Public Class Cls換算後の財務諸表2

    ''' 帳票出力情報
    Public Structure StruPrintData
        ''' <summary>
        ''' Holds the second page of the 換算後の財務諸表 form. Each row is a StruKansanZaimuCol of four
        ''' text values, and the Int…Rows constants name the row counts of the four array tables.
        ''' </summary>
        Dim Soneki() As StruKansanZaimuCol
        Dim Kansei() As StruKansanZaimuCol
        Dim Uriag_genka() As StruKansanZaimuCol
        Dim Seizou_genka() As StruKansanZaimuCol
        ''' <summary>
        ''' A single structure rather than an array, so it has no matching row-count constant.
        ''' </summary>
        Dim Genkasyoukyaku As StruKansanZaimuCol
    End Structure

    ' 帳票の表の数
    Public Const IntSonekiRows As Integer = 10 ' 表の行数
    Public Const IntKanseiRows As Integer = 7 ' 表の行数
    Public Const IntUriag_genkaRows As Integer = 4 ' 表の行数
    Public Const IntSeizou_genkaRows As Integer = 7 ' 表の行数


    ''' 帳票情報（換算後財務諸表）
    Public Structure StruKansanZaimuCol
        Dim ZenkiKessan As String ' 前期決算書
        Dim ZenkiKansanKirisute As String ' 前期換算（切り捨て）
        Dim ToukiKessan As String ' 当期　決算書
        Dim KansanKekka As String ' 換算結果
    End Structure
End Class
