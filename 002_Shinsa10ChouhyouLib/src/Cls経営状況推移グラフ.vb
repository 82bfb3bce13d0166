''' <summary>
''' Carries a trend-chart page: print date, title, application name, fiscal-period labels and one
''' chart image held in a memory stream.
''' </summary>
Public Class Cls経営状況推移グラフ
    Inherits ChouhyouStruct
    '印刷ファイルのクラス
    Structure StruPrintData
        Public TextDate As String '印刷日時
        Public TextTitle As String 'タイトル
        Public TextAppName As String 'アプリケーション名
        Public Kessannki() As String '決算期
        Public ChartImage As IO.MemoryStream 'グラフ
    End Structure
End Class
