''' <summary>
''' Carries one age-composition report. It has a print header, fiscal-period labels, four chart
''' images held as memory streams, a two-dimensional string table, four ratio strings and a target
''' date.
''' </summary>
Public Class Cls社員年齢構成グラフ
    Inherits ChouhyouStruct
    '印刷ファイルのクラス
    Structure StruPrintData
        Public TextDate As String '印刷日時
        Public TextTitle As String 'タイトル
        Public TextAppName As String 'アプリケーション名
        Public Kessannki() As String '決算期
        Public ChartImage1 As IO.MemoryStream 'グラフ
        Public ChartImage2 As IO.MemoryStream 'グラフ
        Public ChartImage3 As IO.MemoryStream 'グラフ
        Public ChartImage4 As IO.MemoryStream 'グラフ
        Public Table1(,) As String
        Public RatioAllYNG As String
        Public RatioAllOLD As String
        Public RatioTecYNG As String
        Public RatioTecOLD As String
        Public TargetDate As String '対象日付
    End Structure
End Class
