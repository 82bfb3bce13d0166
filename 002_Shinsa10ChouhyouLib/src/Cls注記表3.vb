''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls注記表3
'''　クラス概要  ：帳票印刷クラス（前年度の欄は除き、前事業年度に同じ）
''' --------------------------------------------------------------------------------
Public Class Cls注記表3

    ''' <summary>
    ''' Has the same layout as Cls注記表2 but without the TorihikiNaiyou and TorihikiKingaku columns.
    ''' </summary>
    Public Const IntHyouRows As Integer = 22 ' 表の行数

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim Title As String
        Dim HyouZokusei() As String
        Dim HyouKaishamei() As String
        Dim HyouGiketukenWariai() As String ' 議決権割合
        Dim HyouKankeiNaiyou() As String
        Dim HyouKamoku() As String
        Dim HyouKimatuZandaka() As String
    End Structure

End Class
