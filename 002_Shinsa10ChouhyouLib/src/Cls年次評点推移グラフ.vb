Public Class Cls年次評点推移グラフ
    Inherits ChouhyouStruct
    '表に出力するデータの中継的なデータを定義するための構造体
    Public Structure StruPrintDataHyou
        Public TextTourokumei As String '登録名
        Public TextKessanki As String '決算期
        Public TextP As String '総合評点
        Public TextX1 As String '完工工事高の評点
        Public TextX2 As String '経営規模の評点
        Public TextY As String '財務状況の評点
        Public TextZ As String 'その他評点
        Public TextW As String '経営状況の評点

    End Structure
    '印刷ファイルのクラス
    Public Structure StruPrintData
        Public TextDate As String '印刷日時
        Public TextTitle As String 'タイトル
        Public TextAppName As String 'アプリケーション名
        Public TextKoushuName As String '工種名
        ''' <summary>
        ''' This array is Nothing until sized. Its rows are printed together with the chart stream
        ''' below.
        ''' </summary>
        Public HyouData() As StruPrintDataHyou
        ''' <summary>
        ''' Copies of this structure share this stream reference.
        ''' </summary>
        Public ChartImage As IO.MemoryStream 'グラフ
    End Structure
End Class
