''' <summary>
''' Defines the print data for a simulation table on completed work amount. It has a header with
''' date, application name, company, permit number, fiscal period and work type, plus an array of
''' rows and a title for the average column. Each row holds a change rate and value, the amount, its
''' average, and X1, W and P scores, all as strings.
''' </summary>
Public Class Cls項目別シミュレーション完成工事高
    Inherits ChouhyouStruct
    '表に出力するデータの中継的なデータを定義するための構造体
    Public Structure StruPrintDataRow
        Public ZougenRitu As String '増減率
        Public ZougenTi As String '増減値
        Public Kankoudaka As String '完工工事高
        Public Heikin As String '平均
        Public X1 As String '完工工事高の評点
        Public W As String '経営状況の評点
        Public P As String '総合評点
        Public Sai As String '際
    End Structure
    '印刷ファイルのクラス
    Public Structure StruPrintData
        Public TextDate As String '印刷日時
        Public TextAppName As String 'アプリケーション名
        Public Kigyoumei As String '企業名
        Public KyokaBangou As String '許可番号
        Public Kessannki As String '決算期
        Public KoushuName As String '工種
        Public TableRow() As StruPrintDataRow 'テーブル欄

        Public TextHeikinTitle As String
        '本来印字されるテーブルの行の数は3
    End Structure

    '表に出力するデータの中継的なデータをクリア
    Public Function ClearRow() As StruPrintDataRow
        Dim ClearString As StruPrintDataRow
        Try
            ' New leaves every String field Nothing; ClearRow swaps each one for an empty string.
            ClearString = New StruPrintDataRow
            '値をクリア
            ClearString.ZougenRitu = ""
            ClearString.ZougenTi = ""
            ClearString.Kankoudaka = ""
            ClearString.Heikin = ""
            ClearString.X1 = ""
            ClearString.W = ""
            ClearString.P = ""
            ClearString.Sai = ""
            Return ClearString
        Catch ex As Exception
        End Try
    End Function

End Class
