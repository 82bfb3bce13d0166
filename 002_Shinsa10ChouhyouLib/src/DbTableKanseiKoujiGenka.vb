''' <summary>
''' Holds one completed-construction cost record per ShinsaCode in DataKanseiKoujiGenkaData and
''' moves it between that structure and the KanseiKoujiGenka table. The constructor zeroes the
''' structure. Either GetData overload fills it from a select on ShinsaCode, and GetSqlInsert turns
''' it back into INSERT text. GetSqlDelete builds DELETE text for a given ShinsaCode. The readers
''' report failure by returning False and setting ErrMsg; the GetSql methods return statement text
''' from the db builder, and that text is empty when an exception occurs.
''' </summary>
Public Class DbTableKanseiKoujiGenka
    Inherits ShinsaDataCls

    ''' <summary>
    ''' Besides naming the table, this constant is also the column name of the total cost field in
    ''' both GetData overloads and in GetSqlInsert, so changing it renames that column as well.
    ''' </summary>
    Private Const TableName As String = "KanseiKoujiGenka"

    ''' <summary>
    ''' Cost fields are Integer. KoushinDate is only ever read back, because GetSqlInsert writes the
    ''' current time instead of this field.
    ''' </summary>
    Public Structure TableKanseiKoujiGenkaData
        Dim ShinsaCode As Integer
        Dim Zairyouhi As Integer
        Dim Roumuhi As Integer
        Dim RoumuGaityuuhi As Integer
        Dim Gaityuuhi As Integer
        Dim Keihi As Integer
        Dim Jinkenhi As Integer
        Dim KanseiKoujiGenka As Integer
        Dim KoushinDate As DateTime
    End Structure
    Public DataKanseiKoujiGenkaData As TableKanseiKoujiGenkaData

    ''' <summary>
    ''' Gives every field a known starting value so GetSqlInsert can build valid text before any
    ''' GetData call. 1753-01-01 is the same date fallback the readers pass to bsVal.
    ''' </summary>
    Public Sub New()
        'Where句デフォルト値設定
        DataKanseiKoujiGenkaData.ShinsaCode = 0                                        '審査コード
        DataKanseiKoujiGenkaData.Zairyouhi = 0                                        '材料費
        DataKanseiKoujiGenkaData.Roumuhi = 0                                        '労務費
        DataKanseiKoujiGenkaData.RoumuGaityuuhi = 0                                        '労務外注費
        DataKanseiKoujiGenkaData.Gaityuuhi = 0                                        '外注費
        DataKanseiKoujiGenkaData.Keihi = 0                                        '経費
        DataKanseiKoujiGenkaData.Jinkenhi = 0         ' ----- #1649
        DataKanseiKoujiGenkaData.KanseiKoujiGenka = 0                                        '完成工事原価
        DataKanseiKoujiGenkaData.KoushinDate = #1/1/1753#                                '更新日
    End Sub

    ''' <summary>
    ''' Loads the record for ShinsaCode into DataKanseiKoujiGenkaData. Returns True only when the
    ''' select succeeds with at least one row. With no rows or an exception, the structure keeps its
    ''' previous values, False is returned, and the exception text goes to ErrMsg.
    ''' </summary>
    Public Function GetData(ByVal ShinsaCode As Integer) As Boolean
        Dim Ans As Boolean = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                ' Takes the last returned row: with three matches, RecCount is 2. No ORDER BY is
                ' added, so which row that is depends on the order the data set comes back in.
                Dim RecCount = db.TableSet.Rows.Count - 1

                ' Every column here uses 0 as its bsVal fallback, unlike the other overload, which
                ' passes defVal for the cost columns.
                DataKanseiKoujiGenkaData.ShinsaCode = bsVal(db.TableSet.Rows(RecCount).Item("ShinsaCode"), 0)                                        '審査コード
                DataKanseiKoujiGenkaData.Zairyouhi = bsVal(db.TableSet.Rows(RecCount).Item("Zairyouhi"), 0)                                        '材料費
                DataKanseiKoujiGenkaData.Roumuhi = bsVal(db.TableSet.Rows(RecCount).Item("Roumuhi"), 0)                                        '労務費
                DataKanseiKoujiGenkaData.RoumuGaityuuhi = bsVal(db.TableSet.Rows(RecCount).Item("RoumuGaityuuhi"), 0)                                        '労務外注費
                DataKanseiKoujiGenkaData.Gaityuuhi = bsVal(db.TableSet.Rows(RecCount).Item("Gaityuuhi"), 0)                                        '外注費
                DataKanseiKoujiGenkaData.Keihi = bsVal(db.TableSet.Rows(RecCount).Item("Keihi"), 0)                                        '経費
                DataKanseiKoujiGenkaData.Jinkenhi = bsVal(db.TableSet.Rows(RecCount).Item("Jinkenhi"), 0)       ' --- #1649
                DataKanseiKoujiGenkaData.KanseiKoujiGenka = bsVal(db.TableSet.Rows(RecCount).Item(TableName), 0)                                        '完成工事原価
                DataKanseiKoujiGenkaData.KoushinDate = bsVal(db.TableSet.Rows(RecCount).Item("KoushinDate"), #1/1/1753#)                                '更新日
                Ans = True
            End If

        Catch ex As Exception
            'エラー時の応答
            ErrMsg = ex.Message
        End Try

        Return Ans
    End Function
    ''' <summary>
    ''' Same lookup, but this overload reads the first row (index 0) rather than the last. It passes
    ''' defVal as the bsVal fallback for the seven cost columns, while ShinsaCode keeps 0 and
    ''' KoushinDate keeps 1753-01-01.
    ''' </summary>
    Public Function GetData(ByVal ShinsaCode As Integer, ByVal defVal As Integer) As Boolean
        Dim Ans As Boolean = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then

                DataKanseiKoujiGenkaData.ShinsaCode = bsVal(db.TableSet.Rows(0).Item("ShinsaCode"), 0)                                        '審査コード
                DataKanseiKoujiGenkaData.Zairyouhi = bsVal(db.TableSet.Rows(0).Item("Zairyouhi"), defVal)                                        '材料費
                DataKanseiKoujiGenkaData.Roumuhi = bsVal(db.TableSet.Rows(0).Item("Roumuhi"), defVal)                                        '労務費
                DataKanseiKoujiGenkaData.RoumuGaityuuhi = bsVal(db.TableSet.Rows(0).Item("RoumuGaityuuhi"), defVal)                                        '労務外注費
                DataKanseiKoujiGenkaData.Gaityuuhi = bsVal(db.TableSet.Rows(0).Item("Gaityuuhi"), defVal)                                        '外注費
                DataKanseiKoujiGenkaData.Keihi = bsVal(db.TableSet.Rows(0).Item("Keihi"), defVal)                                        '経費
                DataKanseiKoujiGenkaData.Jinkenhi = bsVal(db.TableSet.Rows(0).Item("Jinkenhi"), defVal)    ' --- #1649
                DataKanseiKoujiGenkaData.KanseiKoujiGenka = bsVal(db.TableSet.Rows(0).Item(TableName), defVal)                                        '完成工事原価
                DataKanseiKoujiGenkaData.KoushinDate = bsVal(db.TableSet.Rows(0).Item("KoushinDate"), #1/1/1753#)                                '更新日
                Ans = True
            End If

        Catch ex As Exception
            'エラー時の応答
            ErrMsg = ex.Message
        End Try

        Return Ans
    End Function
    '外部から条件(ShinsaCode,)を与えて削除する。
    Public Function GetSqlDelete(ByVal ShinsaCode As Integer) As String
        ' Builds DELETE text for every row with this ShinsaCode. Any exception is swallowed and
        ' the initial empty string is returned, so an empty result is how failure shows.
        Dim Ans As String = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)           '審査コード
            Ans = db.DeleteFromWhere
        Catch ex As Exception

        End Try
        Return Ans
    End Function

    Public Function GetSqlInsert() As String
        'Insert文の生成
        '  戻り値....Insert文

        Dim Ans As String = ""
        Try

            db.Clear()
            db.AddFrom(TableName)
            ' Values come from DataKanseiKoujiGenkaData as it stands, so the structure has to be
            ' filled, by GetData or by setting its fields, before this call.
            db.AddInsert("ShinsaCode", DataKanseiKoujiGenkaData.ShinsaCode)                                        '審査コード
            db.AddInsert("Zairyouhi", DataKanseiKoujiGenkaData.Zairyouhi)                                        '材料費
            db.AddInsert("Roumuhi", DataKanseiKoujiGenkaData.Roumuhi)                                        '労務費
            db.AddInsert("RoumuGaityuuhi", DataKanseiKoujiGenkaData.RoumuGaityuuhi)                                        '労務外注費
            db.AddInsert("Gaityuuhi", DataKanseiKoujiGenkaData.Gaityuuhi)                                        '外注費
            db.AddInsert("Keihi", DataKanseiKoujiGenkaData.Keihi)                                        '経費
            db.AddInsert("Jinkenhi", DataKanseiKoujiGenkaData.Jinkenhi)    ' --- #1649
            db.AddInsert(TableName, DataKanseiKoujiGenkaData.KanseiKoujiGenka)                                        '完成工事原価
            ' KoushinDate is always the time the text is built, not the structure's KoushinDate.
            db.AddInsert("KoushinDate", Now)                                '更新日

            ' An exception leaves Ans as the empty string it started with.
            Ans = db.InsertFromValue

        Catch ex As Exception

        End Try
        Return Ans

    End Function

End Class
