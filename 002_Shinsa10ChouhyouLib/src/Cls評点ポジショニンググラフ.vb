Public Class Cls評点ポジショニンググラフ
    Inherits ChouhyouStruct
    '印刷ファイルのクラス
    Structure StruPrintData
        Public TextDate As String '印刷日時
        Public TextTitle As String 'タイトル
        Public TextAppName As String 'アプリケーション名
        Public Kigyoumei As String '企業名
        Public KyokaBangou As String '許可番号
        Public Kessannki As String '決算期
        ''' <summary>
        ''' Copying this structure copies only the stream reference, so both copies read the same
        ''' chart.
        ''' </summary>
        Public ChartImage As IO.MemoryStream 'グラフ
    End Structure
End Class
