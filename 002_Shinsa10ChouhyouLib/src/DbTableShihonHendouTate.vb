' Reads, caches and builds SQL for rows of the ShihonHendouTate table, where each row holds a
' NewName text under a ShinsaCode and a Type. The flow matches the ShihonHendou class: GetData
' reads one row into DataShihonHendouTateData, GetDataList fills DataShihonHendouTateDataList and
' RecCount, and GetTypeData copies a matching entry out of that array. GetDataList keeps only
' Types 10 and 11, so GetTypeData can find no other Type. The SQL methods return text built on the
' shared db builder without running it.
Option Strict On

''' <summary>
''' 資本変動計算書・縦テーブル（S16～）
''' </summary>
''' <remarks></remarks>
Public Class DbTableShihonHendouTate
    Inherits ShinsaDataCls

    ''' <summary>
    ''' All queries and generated statements in this class use this table.
    ''' </summary>
    Private Const TableName As String = "ShihonHendouTate"

    ''' <summary>
    ''' データ
    ''' </summary>
    ''' <remarks></remarks>
    Public DataShihonHendouTateData As TableShihonHendouTateData

    ''' <summary>
    ''' データ（複数あり）
    ''' </summary>
    ''' <remarks></remarks>
    Public DataShihonHendouTateDataList() As TableShihonHendouTateData

    ''' <summary>
    ''' データクリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ClearData()
        ReDim DataShihonHendouTateDataList(0)
        ' The slot is a copy of the cleared struct, with NewName set to an empty string and
        ' KoushinDate set to the construction time.
        DataShihonHendouTateDataList(0) = DataShihonHendouTateData
    End Sub

    ''' <summary>
    ''' 構造体の初期化
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearData()
        ' NewName is reset to an empty string, so after a GetTypeData miss it is empty rather than
        ' Nothing.
        DataShihonHendouTateData.ShinsaCode = 0
        DataShihonHendouTateData.Type = 0
        DataShihonHendouTateData.NewName = ""
        DataShihonHendouTateData.KoushinDate = Now
    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <returns>取得できた場合True</returns>
    ''' <remarks></remarks>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer, ByVal Type As Integer) As Boolean
        ' The result stays False unless a row is read, and the fields are not cleared beforehand,
        ' so a miss keeps earlier values.
        GetData = False

        Try
            With db
                .Clear()
                .AddSelect("*")
                .AddFrom(TableName)
                .AddWhere("ShinsaCode", "=", ShinsaCode)
                .AddWhere("Type", "=", Type)
                ' Every row that passes the filter has the same Type, so this ordering does not
                ' decide which row is used below.
                .AddOrderBy("Type")

                If .GetDataSet(.SelectFromWhereOrder) = True AndAlso .TableSet.Rows.Count > 0 Then
                    ' The last returned row is taken. For example, 2 matching rows give n = 1.
                    Dim n As Integer = .TableSet.Rows.Count - 1

                    DataShihonHendouTateData.ShinsaCode = bsVal(.TableSet.Rows(n)("ShinsaCode"), 0)
                    DataShihonHendouTateData.Type = bsVal(.TableSet.Rows(n)("Type"), 0)
                    ' A NULL NewName reads as an empty string.
                    DataShihonHendouTateData.NewName = bsVal(.TableSet.Rows(n)("NewName"), "")
                    DataShihonHendouTateData.KoushinDate = bsVal(.TableSet.Rows(n)("KoushinDate"), #1753/1/1#)
                    Return True
                End If
            End With

        Catch ex As Exception
            ' The error text goes to ErrMsg, and False is returned.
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
        GetDataList = False
        RecCount = 0
        ReDim DataShihonHendouTateDataList(0)

        Try
            With db
                .Clear()
                .AddSelect("*")
                .AddFrom(TableName)
                .AddWhere("ShinsaCode", "=", ShinsaCode)

                ' This condition is passed as raw text. The fetched list, and so every later
                ' GetTypeData call, contains only Types 10 and 11; other Types need GetData.
                .AddWhere("Type In (10,11)")    'ShihonHendoulistしか使わない
                .AddOrderBy("Type")

                If .GetDataSet(.SelectFromWhereOrder) = True AndAlso .TableSet.Rows.Count > 0 Then
                    RecCount = .TableSet.Rows.Count
                    ' As in the ShihonHendou class, this makes RecCount + 1 slots, with the last
                    ' one left default; for a default struct, NewName is Nothing.
                    ReDim DataShihonHendouTateDataList(RecCount)

                    For i As Integer = 0 To RecCount - 1
                        Dim n As Integer = i
                        DataShihonHendouTateDataList(n).ShinsaCode = bsVal(.TableSet.Rows(i)("ShinsaCode"), 0)
                        DataShihonHendouTateDataList(n).Type = bsVal(.TableSet.Rows(i)("Type"), 0)
                        DataShihonHendouTateDataList(n).NewName = bsVal(.TableSet.Rows(i)("NewName"), "")
                        DataShihonHendouTateDataList(n).KoushinDate = bsVal(.TableSet.Rows(i)("KoushinDate"), #1753/1/1#)
                    Next
                    Return True
                End If
            End With

        Catch ex As Exception
            ' Slots already copied before the failure stay filled, and RecCount keeps the full row
            ' count.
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
        GetTypeData = False

        ' The clear comes first, so a Type not in the list leaves zero keys, an empty NewName and
        ' the current time.
        Call ClearData()

        Try
            ' The search covers entries 0 to RecCount - 1 only and returns the first entry whose
            ' Type matches.
            For n = 0 To RecCount - 1
                Dim i As Integer = n
                If DataShihonHendouTateDataList(i).Type = Type Then
                    DataShihonHendouTateData = DataShihonHendouTateDataList(n)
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
        GetSqlDelete = ""

        Try
            With db
                .Clear()
                .AddFrom(TableName)
                ' Type is not in the condition, so the statement deletes every Type for this
                ' ShinsaCode, including Types that GetDataList never loads.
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
        ' The values come from DataShihonHendouTateData; a build failure returns an empty string.
        GetSqlInsert = ""

        Try
            With db
                .Clear()
                .AddFrom(TableName)
                .AddInsert("ShinsaCode", DataShihonHendouTateData.ShinsaCode)
                .AddInsert("Type", DataShihonHendouTateData.Type)
                .AddInsert("NewName", DataShihonHendouTateData.NewName)
                ' The current time is written, not the struct's KoushinDate.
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
    Public Structure TableShihonHendouTateData

        ''' <summary>審査コード</summary>
        Dim ShinsaCode As Integer

        ''' <summary>Type</summary>
        Dim Type As Integer

        ''' <summary>項目名</summary>
        Dim NewName As String


        ''' <summary>更新日付</summary>
        Dim KoushinDate As Date

    End Structure

End Class
