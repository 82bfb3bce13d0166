Public Class Cls項目別シミュレーショングラフ
    Inherits ChouhyouStruct
    '印刷ファイルのクラス
    Structure StruPrintData
        Public TextDate As String '印刷日時
        Public TextTitle As String 'タイトル
        Public TextAppName As String 'アプリケーション名
        Public Kigyoumei As String '企業名
        Public KyokaBangou As String '許可番号
        Public Kessannki As String '決算期
        Public KoushuName As String '工種
        ''' <summary>
        ''' MemoryStream is a reference type, so every copy of this structure shares one chart
        ''' stream.
        ''' </summary>
        Public ChartImage As IO.MemoryStream 'グラフ
    End Structure
End Class
