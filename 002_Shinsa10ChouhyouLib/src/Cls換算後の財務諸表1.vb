''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls換算後の財務諸表1
'''　クラス概要  ：帳票印刷クラス（換算後の財務諸表 １ページ目）
''' --------------------------------------------------------------------------------
Public Class Cls換算後の財務諸表1

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim ZenkiTukisuu As String ' 前期月数
        Dim ZenkiKansanGaku As String ' 前期換算額
        Dim ToukiTukisuu As String ' 当期月数
        Dim ToukiKansanGaku As String ' 当期換算額
        Dim Zen_Nen As String ' 前々期年月
        Dim Zen_Tuki As String ' 前々期月数
        Dim Nen As String ' 前期年月
        Dim Tuki As String ' 前期月数
        ''' <summary>
        ''' Uriage, Eigyou and Keijou are Nothing until allocated. Their row counts are
        ''' IntUriageRows, IntEigyouRows and IntKeijouRows below (9, 24 and 9).
        ''' </summary>
        Dim Uriage() As StruKansanZaimuCol
        Dim Eigyou() As StruKansanZaimuCol
        Dim Keijou() As StruKansanZaimuCol
    End Structure

    ' 帳票の表の数
    Public Const IntUriageRows As Integer = 9   ' 表の行数
    Public Const IntEigyouRows As Integer = 24  ' 表の行数
    Public Const IntKeijouRows As Integer = 9   ' 表の行数

    ''' 帳票情報（換算後財務諸表）
    Public Structure StruKansanZaimuCol
        ''' <summary>
        ''' This type is separate from Cls換算後の財務諸表2.StruKansanZaimuCol even though the fields match.
        ''' Values of one cannot be assigned to the other.
        ''' </summary>
        Dim ZenkiKessan As String ' 前期決算書
        Dim ZenkiKansanKirisute As String ' 前期換算（切り捨て）
        Dim ToukiKessan As String ' 当期　決算書
        Dim KansanKekka As String ' 換算結果
    End Structure

End Class
