''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls注記表2
'''　クラス概要  ：帳票印刷クラス（⑧～⑯のうちチェック入っているもの）
''' --------------------------------------------------------------------------------
Public Class Cls注記表2

    ''' <summary>
    ''' Holds one titled 注記表 table as parallel String arrays, one array per column, with rows
    ''' aligned by index.
    ''' </summary>
    Public Const IntHyouRows As Integer = 13 ' 表の行数

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim Title As String
        Dim HyouZokusei() As String
        Dim HyouKaishamei() As String
        Dim HyouGiketukenWariai() As String ' 議決権割合
        Dim HyouKankeiNaiyou() As String
        Dim HyouTorihikiNaiyou() As String
        Dim HyouTorihikiKingaku() As String
        Dim HyouKamoku() As String
        Dim HyouKimatuZandaka() As String
    End Structure

End Class
