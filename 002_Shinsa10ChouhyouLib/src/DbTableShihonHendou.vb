' Reads, caches and builds SQL for rows of the ShihonHendou table, where each row is a set of Long
' amounts keyed by ShinsaCode and Type. GetData loads one row straight into DataShihonHendouData.
' GetDataList loads every row for a ShinsaCode into DataShihonHendouDataList and sets RecCount,
' and GetTypeData then copies one entry of that array back into DataShihonHendouData, so it only
' works after GetDataList. GetSqlInsert and GetSqlDelete only return SQL text built from the
' current state and never run it. Every method that queries or builds SQL first clears the
' inherited db builder, because all of them share it.
Option Strict On

''' <summary>
''' 資本変動計算書（S16以降はなし）
''' </summary>
''' <remarks></remarks>
Public Class DbTableShihonHendou
    Inherits ShinsaDataCls

    ''' <summary>
    ''' Every query and SQL string in this class targets this table name, so changing it moves
    ''' reads, inserts and deletes together.
    ''' </summary>
    Private Const TableName As String = "ShihonHendou"

    ''' <summary>
    ''' データ
    ''' </summary>
    ''' <remarks></remarks>
    Public DataShihonHendouData As TableShihonHendouData

    ''' <summary>
    ''' データ（複数あり）
    ''' </summary>
    ''' <remarks></remarks>
    Public DataShihonHendouDataList() As TableShihonHendouData

    ''' <summary>
    ''' データクリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' The constructor starts from a cleared struct, so the single-slot list below holds zeros
        ' and the construction time rather than default field values.
        ClearData()
        ReDim DataShihonHendouDataList(0)
        ' The structure is a value type, so the slot receives a copy, and later edits to
        ' DataShihonHendouData do not change it.
        DataShihonHendouDataList(0) = DataShihonHendouData
    End Sub

    ''' <summary>
    ''' 構造体の初期化
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearData()
        ' Every amount and both key fields go to zero, but KoushinDate becomes the current time
        ' rather than a fixed value. GetTypeData depends on this reset to leave a zeroed result
        ' when it finds no match.
        DataShihonHendouData.ShinsaCode = 0
        DataShihonHendouData.Type = 0
        DataShihonHendouData.Shihonkin = 0
        DataShihonHendouData.ShinkabuSyouko = 0
        DataShihonHendouData.ShihonJunbikin = 0
        DataShihonHendouData.SonotaJouyokin = 0
        DataShihonHendouData.JouyokinGoukei = 0
        DataShihonHendouData.RiekiJunbikin = 0
        DataShihonHendouData.Junbikin = 0
        DataShihonHendouData.Tumitatekin = 0
        DataShihonHendouData.KurikoshiRiekiJouyo = 0
        DataShihonHendouData.RiekiJouyoGouokei = 0
        DataShihonHendouData.JikoKabushiki = 0
        DataShihonHendouData.JikoKabuSyouko = 0
        DataShihonHendouData.KabunushiGoukei = 0
        DataShihonHendouData.YuukasyoukenSagaku = 0
        DataShihonHendouData.Hedge = 0
        DataShihonHendouData.TotiSagaku = 0
        DataShihonHendouData.HyoukaKansanSagaku = 0
        DataShihonHendouData.ShinkabuYoyaku = 0
        DataShihonHendouData.JunShisanGoukei = 0
        DataShihonHendouData.KoushinDate = Now
    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <returns>取得できた場合True</returns>
    ''' <remarks></remarks>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer, ByVal Type As Integer) As Boolean
        ' The result stays False unless a row is read. DataShihonHendouData is not cleared here,
        ' so on False it keeps whatever an earlier call left in it.
        GetData = False

        Try
            With db
                ' Clear drops clauses left on the shared builder by the previous query; without
                ' it, conditions from another method would pile onto this one.
                .Clear()
                .AddSelect("*")
                .AddFrom(TableName)
                .AddWhere("ShinsaCode", "=", ShinsaCode)
                ' In this table the column name is written in brackets, while the Tate table
                ' passes Type bare.
                .AddWhere("[Type]", "=", Type)

                ' Only the first returned row is read. No ORDER BY is added, so if several rows
                ' share the same ShinsaCode and Type, the database decides which one is used.
                If .GetDataSet(.SelectFromWhereOrder) = True AndAlso .TableSet.Rows.Count > 0 Then
                    ' Each bsVal call gets a fallback typed like its field: 0 for the two Integer
                    ' keys and 0L for the Long amounts, so a NULL column reads as zero.
                    DataShihonHendouData.ShinsaCode = bsVal(.TableSet.Rows(0)("ShinsaCode"), 0)
                    DataShihonHendouData.Type = bsVal(.TableSet.Rows(0)("Type"), 0)
                    DataShihonHendouData.Shihonkin = bsVal(.TableSet.Rows(0)("Shihonkin"), 0L)
                    DataShihonHendouData.ShinkabuSyouko = bsVal(.TableSet.Rows(0)("ShinkabuSyouko"), 0L)
                    DataShihonHendouData.ShihonJunbikin = bsVal(.TableSet.Rows(0)("ShihonJunbikin"), 0L)
                    DataShihonHendouData.SonotaJouyokin = bsVal(.TableSet.Rows(0)("SonotaJouyokin"), 0L)
                    DataShihonHendouData.JouyokinGoukei = bsVal(.TableSet.Rows(0)("JouyokinGoukei"), 0L)
                    DataShihonHendouData.RiekiJunbikin = bsVal(.TableSet.Rows(0)("RiekiJunbikin"), 0L)
                    DataShihonHendouData.Junbikin = bsVal(.TableSet.Rows(0)("Junbikin"), 0L)
                    DataShihonHendouData.Tumitatekin = bsVal(.TableSet.Rows(0)("Tumitatekin"), 0L)
                    DataShihonHendouData.KurikoshiRiekiJouyo = bsVal(.TableSet.Rows(0)("KurikoshiRiekiJouyo"), 0L)
                    DataShihonHendouData.RiekiJouyoGouokei = bsVal(.TableSet.Rows(0)("RiekiJouyoGouokei"), 0L)
                    DataShihonHendouData.JikoKabushiki = bsVal(.TableSet.Rows(0)("JikoKabushiki"), 0L)
                    DataShihonHendouData.JikoKabuSyouko = bsVal(.TableSet.Rows(0)("JikoKabuSyouko"), 0L)
                    DataShihonHendouData.KabunushiGoukei = bsVal(.TableSet.Rows(0)("KabunushiGoukei"), 0L)
                    DataShihonHendouData.YuukasyoukenSagaku = bsVal(.TableSet.Rows(0)("YuukasyoukenSagaku"), 0L)
                    DataShihonHendouData.Hedge = bsVal(.TableSet.Rows(0)("Hedge"), 0L)
                    DataShihonHendouData.TotiSagaku = bsVal(.TableSet.Rows(0)("TotiSagaku"), 0L)
                    DataShihonHendouData.HyoukaKansanSagaku = bsVal(.TableSet.Rows(0)("HyoukaKansanSagaku"), 0L)
                    DataShihonHendouData.ShinkabuYoyaku = bsVal(.TableSet.Rows(0)("ShinkabuYoyaku"), 0L)
                    DataShihonHendouData.JunShisanGoukei = bsVal(.TableSet.Rows(0)("JunShisanGoukei"), 0L)
                    ' A NULL or missing update date reads as 1753/1/1, not as the current time
                    ' that ClearData uses.
                    DataShihonHendouData.KoushinDate = bsVal(.TableSet.Rows(0)("KoushinDate"), #1753/1/1#)
                    Return True
                End If
            End With

        Catch ex As Exception
            ' The exception text is kept in ErrMsg, and the function falls through with its False
            ' result.
            ErrMsg = ex.Message
        End Try

    End Function

    ''' <summary>
    ''' データ取得（全データ）
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <returns>取得できたらTrue</returns>
    ''' <remarks></remarks>
    Public Function GetDataList(ByVal ShinsaCode As Integer) As Boolean
        ' The list and RecCount are reset first, so a failed or empty query leaves no rows from an
        ' earlier ShinsaCode.
        GetDataList = False
        RecCount = 0
        ReDim DataShihonHendouDataList(0)

        Try
            With db
                .Clear()
                .AddSelect("*")
                .AddFrom(TableName)
                .AddWhere("ShinsaCode", "=", ShinsaCode)
                ' Rows arrive in ascending Type order, so the array is sorted by Type, and
                ' GetTypeData meets the earliest of any duplicates first.
                .AddOrderBy("[Type]")

                If .GetDataSet(.SelectFromWhereOrder) = True AndAlso .TableSet.Rows.Count > 0 Then
                    RecCount = .TableSet.Rows.Count
                    ' ReDim takes an upper bound, so this makes RecCount + 1 slots. For example, 3
                    ' rows give indices 0 to 3, and slot 3 stays a default struct. Loops must stop
                    ' at RecCount - 1, not at the array length.
                    ReDim DataShihonHendouDataList(RecCount)

                    For i As Integer = 0 To RecCount - 1
                        ' n is the same index as i. It is used for the array while i is used for
                        ' the rows, and both step together.
                        Dim n As Integer = i
                        DataShihonHendouDataList(n).ShinsaCode = bsVal(.TableSet.Rows(i)("ShinsaCode"), 0)
                        DataShihonHendouDataList(n).Type = bsVal(.TableSet.Rows(i)("Type"), 0)
                        DataShihonHendouDataList(n).Shihonkin = bsVal(.TableSet.Rows(i)("Shihonkin"), 0L)
                        DataShihonHendouDataList(n).ShinkabuSyouko = bsVal(.TableSet.Rows(i)("ShinkabuSyouko"), 0L)
                        DataShihonHendouDataList(n).ShihonJunbikin = bsVal(.TableSet.Rows(i)("ShihonJunbikin"), 0L)
                        DataShihonHendouDataList(n).SonotaJouyokin = bsVal(.TableSet.Rows(i)("SonotaJouyokin"), 0L)
                        DataShihonHendouDataList(n).JouyokinGoukei = bsVal(.TableSet.Rows(i)("JouyokinGoukei"), 0L)
                        DataShihonHendouDataList(n).RiekiJunbikin = bsVal(.TableSet.Rows(i)("RiekiJunbikin"), 0L)
                        DataShihonHendouDataList(n).Junbikin = bsVal(.TableSet.Rows(i)("Junbikin"), 0L)
                        DataShihonHendouDataList(n).Tumitatekin = bsVal(.TableSet.Rows(i)("Tumitatekin"), 0L)
                        DataShihonHendouDataList(n).KurikoshiRiekiJouyo = bsVal(.TableSet.Rows(i)("KurikoshiRiekiJouyo"), 0L)
                        DataShihonHendouDataList(n).RiekiJouyoGouokei = bsVal(.TableSet.Rows(i)("RiekiJouyoGouokei"), 0L)
                        DataShihonHendouDataList(n).JikoKabushiki = bsVal(.TableSet.Rows(i)("JikoKabushiki"), 0L)
                        DataShihonHendouDataList(n).JikoKabuSyouko = bsVal(.TableSet.Rows(i)("JikoKabuSyouko"), 0L)
                        DataShihonHendouDataList(n).KabunushiGoukei = bsVal(.TableSet.Rows(i)("KabunushiGoukei"), 0L)
                        DataShihonHendouDataList(n).YuukasyoukenSagaku = bsVal(.TableSet.Rows(i)("YuukasyoukenSagaku"), 0L)
                        DataShihonHendouDataList(n).Hedge = bsVal(.TableSet.Rows(i)("Hedge"), 0L)
                        DataShihonHendouDataList(n).TotiSagaku = bsVal(.TableSet.Rows(i)("TotiSagaku"), 0L)
                        DataShihonHendouDataList(n).HyoukaKansanSagaku = bsVal(.TableSet.Rows(i)("HyoukaKansanSagaku"), 0L)
                        DataShihonHendouDataList(n).ShinkabuYoyaku = bsVal(.TableSet.Rows(i)("ShinkabuYoyaku"), 0L)
                        DataShihonHendouDataList(n).JunShisanGoukei = bsVal(.TableSet.Rows(i)("JunShisanGoukei"), 0L)
                        DataShihonHendouDataList(n).KoushinDate = bsVal(.TableSet.Rows(i)("KoushinDate"), #1753/1/1#)
                    Next
                    ' True means at least one row was copied; an empty result or a failed query
                    ' leaves the reset list and returns False.
                    Return True
                End If
            End With

        Catch ex As Exception
            ' Reset values from the start of the method remain after a failure. Because the
            ' exception comes partway through the loop, some slots may already be filled while
            ' RecCount already holds the full row count.
            ErrMsg = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' データを取得する（配列より抽出）
    ''' </summary>
    ''' <param name="Type"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTypeData(ByVal Type As Integer) As Boolean
        ' This searches only the array filled by GetDataList and does not touch the database.
        GetTypeData = False

        ' The clear happens first, so a miss leaves DataShihonHendouData zeroed, with KoushinDate
        ' set to now, instead of holding the previous Type's values.
        Call ClearData()

        ' The empty catch returns False without setting ErrMsg, so a failure here looks the same
        ' as a missing Type.
        Try
            ' Only the first RecCount entries are searched, so the spare last slot is never
            ' matched. When RecCount is 0 the loop does not run and the result is False.
            For n = 0 To RecCount - 1
                Dim i As Integer = n
                If DataShihonHendouDataList(i).Type = Type Then
                    ' This is a struct copy, so later edits to DataShihonHendouData leave the list
                    ' entry unchanged.
                    DataShihonHendouData = DataShihonHendouDataList(n)
                    Return True
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' データ削除Sql文作成
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function GetSqlDelete(ByVal ShinsaCode As Integer) As String
        ' This only returns the DELETE text for the caller to run. If building it throws, the
        ' caller gets an empty string.
        GetSqlDelete = ""

        Try
            With db
                .Clear()
                .AddFrom(TableName)
                ' Type is not part of the condition, so the statement removes the rows for every
                ' Type under this ShinsaCode.
                .AddWhere("ShinsaCode", "=", ShinsaCode)
                GetSqlDelete = .DeleteFromWhere
            End With
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' データ追加Sql文作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Function GetSqlInsert() As String
        ' Values come from DataShihonHendouData, so it must be filled first, for example by
        ' GetData, GetTypeData or direct assignment. A failure returns an empty string.
        GetSqlInsert = ""

        Try
            With db
                .Clear()
                .AddFrom(TableName)
                .AddInsert("ShinsaCode", DataShihonHendouData.ShinsaCode)
                .AddInsert("[Type]", DataShihonHendouData.Type)
                .AddInsert("Shihonkin", DataShihonHendouData.Shihonkin)
                .AddInsert("ShinkabuSyouko", DataShihonHendouData.ShinkabuSyouko)
                .AddInsert("ShihonJunbikin", DataShihonHendouData.ShihonJunbikin)
                .AddInsert("SonotaJouyokin", DataShihonHendouData.SonotaJouyokin)
                .AddInsert("JouyokinGoukei", DataShihonHendouData.JouyokinGoukei)
                .AddInsert("RiekiJunbikin", DataShihonHendouData.RiekiJunbikin)
                .AddInsert("Junbikin", DataShihonHendouData.Junbikin)
                .AddInsert("Tumitatekin", DataShihonHendouData.Tumitatekin)
                .AddInsert("KurikoshiRiekiJouyo", DataShihonHendouData.KurikoshiRiekiJouyo)
                .AddInsert("RiekiJouyoGouokei", DataShihonHendouData.RiekiJouyoGouokei)
                .AddInsert("JikoKabushiki", DataShihonHendouData.JikoKabushiki)
                .AddInsert("JikoKabuSyouko", DataShihonHendouData.JikoKabuSyouko)
                .AddInsert("KabunushiGoukei", DataShihonHendouData.KabunushiGoukei)
                .AddInsert("YuukasyoukenSagaku", DataShihonHendouData.YuukasyoukenSagaku)
                .AddInsert("Hedge", DataShihonHendouData.Hedge)
                .AddInsert("TotiSagaku", DataShihonHendouData.TotiSagaku)
                .AddInsert("HyoukaKansanSagaku", DataShihonHendouData.HyoukaKansanSagaku)
                .AddInsert("ShinkabuYoyaku", DataShihonHendouData.ShinkabuYoyaku)
                .AddInsert("JunShisanGoukei", DataShihonHendouData.JunShisanGoukei)
                ' The statement writes the current time, not the struct's KoushinDate, so a loaded
                ' update date is replaced on every insert.
                .AddInsert("KoushinDate", Now)
                GetSqlInsert = .InsertFromValue
            End With
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' ShihonHendouテーブルデータ構造体
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TableShihonHendouData

        ''' <summary>審査コード</summary>
        Dim ShinsaCode As Integer

        ''' <summary>Type</summary>
        Dim Type As Integer

        ''' <summary>資本金</summary>
        Dim Shihonkin As Long

        ''' <summary>新株式申込証拠金</summary>
        Dim ShinkabuSyouko As Long

        ''' <summary>資本準備金</summary>
        Dim ShihonJunbikin As Long

        ''' <summary>その他剰余金</summary>
        Dim SonotaJouyokin As Long

        ''' <summary>剰余金 計</summary>
        Dim JouyokinGoukei As Long

        ''' <summary>利益準備金</summary>
        Dim RiekiJunbikin As Long

        ''' <summary>準備金 計</summary>
        Dim Junbikin As Long

        ''' <summary>積立金</summary>
        Dim Tumitatekin As Long

        ''' <summary>繰越利益剰余金</summary>
        Dim KurikoshiRiekiJouyo As Long

        ''' <summary>利益剰余金 計</summary>
        Dim RiekiJouyoGouokei As Long

        ''' <summary>自己株式</summary>
        Dim JikoKabushiki As Long

        ''' <summary>自己株式申込証拠金</summary>
        Dim JikoKabuSyouko As Long

        ''' <summary>株主資本 計</summary>
        Dim KabunushiGoukei As Long

        ''' <summary>有価証券評価差額金</summary>
        Dim YuukasyoukenSagaku As Long

        ''' <summary>繰延ヘッジ損益</summary>
        Dim Hedge As Long

        ''' <summary>土地再評価差額金</summary>
        Dim TotiSagaku As Long

        ''' <summary>評価換算差額計</summary>
        Dim HyoukaKansanSagaku As Long

        ''' <summary>新株予約権</summary>
        Dim ShinkabuYoyaku As Long

        ''' <summary>純資産 計</summary>
        Dim JunShisanGoukei As Long

        ''' <summary>更新日付</summary>
        Dim KoushinDate As Date

    End Structure

End Class
