' Holds the 工事経歴書 data: a detail row (StruTable), a totals row (StruTableGoukei), the printed form
' (StruPrintData) and one page's worth (StruPageData). StruPageData has the same fields as
' StruPrintData, except that the single Kousyu string becomes a KoushuCode Integer plus a
' KoushuName. The two Clear functions return rows whose fields are all empty strings rather than
' Nothing.
Imports Shinsa16CalcLib

''' --------------------------------------------------------------------------------
'''　クラス名    ：Cls工事経歴書
'''　クラス概要  ：帳票印刷クラス（公共工事経歴書）
''' --------------------------------------------------------------------------------
Public Class Cls工事経歴書
    Inherits ChouhyouStruct

    Public Const IntHyouRows As Integer = 13 ' 表の行数

    Public Structure StruTable
        Dim ChuumonshaName As String
        Dim MotoukeShitauke As String
        Dim JV As String
        Dim Koujimei As String
        Dim Koujigenba As String
        Dim HaitiGijutushaName As String
        Dim HaitiGijutushaShunin As String
        Dim HaitiGijutushaKanri As String
        Dim UkeoiKingaku As String
        Dim KingakuUtiwake As String
        Dim Chakkoubi As String
        Dim Kanseibi As String
    End Structure
    ''' <summary>
    ''' The same totals shape is used for both Table2 and Table3, so a field added here appears in
    ''' both.
    ''' </summary>
    Public Structure StruTableGoukei
        Dim Kensuu As String
        Dim UkeoiKingaku As String
        Dim KingakuUtiwake As String
        Dim MotoukeKouji1 As String
        Dim MotoukeKouji2 As String
    End Structure

    ''' 帳票出力情報
    Public Structure StruPrintData
        Dim Kousyu As String
        Dim Zeikomi As String
        Dim Zeinuki As String
        Dim Uchi1 As String
        Dim Uchi2 As String
        Dim Uchi3 As String
        Dim Table1() As StruTable
        Dim Table2 As StruTableGoukei
        Dim Table3 As StruTableGoukei
    End Structure

    ''' 1ページ分の出力情報
    Public Structure StruPageData
        ''' <summary>
        ''' An Integer here, unlike the String Kousyu in StruPrintData, so moving a page into print
        ''' data needs a conversion.
        ''' </summary>
        Dim KoushuCode As Integer
        Dim KoushuName As String
        Dim Zeikomi As String
        Dim Zeinuki As String
        Dim Uchi1 As String
        Dim Uchi2 As String
        Dim Uchi3 As String
        Dim Table1() As StruTable
        Dim Table2 As StruTableGoukei
        Dim Table3 As StruTableGoukei
    End Structure

    ''' --------------------------------------------------------------------------------
    '''　機能：工事経歴書テーブルデータの初期化
    ''' --------------------------------------------------------------------------------
    Public Function ClearTableData() As StruTable
        ' For a structure, New gives default fields, so each String is still Nothing until
        ' assigned. Setting all twelve to "" lets callers use String members such as Length on any
        ' field of a row that was never filled.
        Dim rtn As New StruTable

        Try
            rtn.ChuumonshaName = ""
            rtn.MotoukeShitauke = ""
            rtn.JV = ""
            rtn.Koujimei = ""
            rtn.Koujigenba = ""
            rtn.HaitiGijutushaName = ""
            rtn.HaitiGijutushaShunin = ""
            rtn.HaitiGijutushaKanri = ""
            rtn.UkeoiKingaku = ""
            rtn.KingakuUtiwake = ""
            rtn.Chakkoubi = ""
            rtn.Kanseibi = ""
        Catch ex As Exception
            ' 何もしない
        End Try
        Return rtn
    End Function

    ''' --------------------------------------------------------------------------------
    '''　機能：工事経歴書テーブルデータの初期化（合計行専用）
    ''' --------------------------------------------------------------------------------
    Public Function ClearGoukeiData() As StruTableGoukei
        ' Same as ClearTableData but for the five totals fields. Use it for Table2 and Table3 so
        ' neither holds Nothing strings.
        Dim rtn As New StruTableGoukei

        Try
            rtn.Kensuu = ""
            rtn.UkeoiKingaku = ""
            rtn.KingakuUtiwake = ""
            rtn.MotoukeKouji1 = ""
            rtn.MotoukeKouji2 = ""
        Catch ex As Exception
            ' 何もしない
        End Try
        Return rtn
    End Function
End Class
