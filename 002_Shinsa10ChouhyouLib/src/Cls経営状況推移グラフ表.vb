''' <summary>
''' Defines the print data for a financial-condition trend table. Each row holds a company name, a
''' fiscal period, the eight Y-component values and Y itself, plus balance-sheet and
''' income-statement inputs, all as strings. StruPrintData carries the header text and two arrays of
''' these rows.
''' </summary>
Public Class Cls経営状況推移グラフ表
    Inherits ChouhyouStruct
    '表に出力するデータの中継的なデータを定義するための構造体
    Public Structure StruPrintDataHyou
        Public KigyouMei As String '企業名
        Public KessanKi As String '決算期

        Public Y純支払利息率 As String '純支払利息率
        Public Y負債回転期間 As String '負債回転期間
        Public Y総資本売上総利益率 As String '総資本売上総利益率
        Public Y売上高経常利益率 As String '売上高経常利益率
        Public Y自己資本対固定資産率 As String '自己資本対固定資産率
        Public Y自己資本比率 As String '自己資本比率
        Public Y営業キャッシュフロー As String '営業キャッシュフロー
        Public Y利益剰余金 As String '利益剰余金
        Public Y As String '経営状況の評点

        Public BS固定資産 As String
        Public BS流動負債 As String
        Public BS固定負債 As String
        Public BS利益剰余金 As String
        Public BS自己資本 As String
        Public BS総資本当期 As String
        Public BS総資本前期 As String
        Public PL売上高 As String
        Public PL売上総利益 As String
        Public PL受取利益配当金 As String
        Public PL支払利息 As String
        Public PL経常利益 As String
        Public PL営業キャッシュフロー当期 As String
        Public PL営業キャッシュフロー前期 As String

    End Structure

    '印刷ファイルのクラス
    Structure StruPrintData
        Public TextDate As String '印刷日時
        Public TextTitle As String 'タイトル
        Public TextAppName As String 'アプリケーション名
        ''' <summary>
        ''' Both arrays share one row layout and start as Nothing, so each must be sized before rows
        ''' are stored.
        ''' </summary>
        Public HyouDataSuuti() As StruPrintDataHyou '印刷が必要なデータ配列
        Public HyouDataPsent() As StruPrintDataHyou '印刷が必要なデータ配列
    End Structure

End Class
