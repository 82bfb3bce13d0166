''' <summary>
''' Maps the ShihonHendouKanjou table, one record of two names plus an update date, for a
''' ShinsaCode. GetData loads a row into DataShihonHendouKanjouData, GetSqlDelete builds a delete
''' string for every row with that code, and GetSqlInsert builds an insert string from the record.
''' Unlike the list-based classes, there is no array and RecCount is not set.
''' </summary>
Public Class DbTableShihonHendouKanjou

    Inherits ShinsaDataCls

    Private Const TableName As String = "ShihonHendouKanjou"
    Public Structure TableShihonHendouKanjouData
        Public ShinsaCode As Integer '審査コード
        Public JunbikinName As String '準備金として計上する工事名称
        Public TumitatekinName As String '積立金として計上する工事
        Public KoushinDate As Date '更新日
    End Structure

    ''' <summary>
    ''' Only one record is kept, so GetData overwrites it and GetSqlInsert reads it.
    ''' </summary>
    Public DataShihonHendouKanjouData As TableShihonHendouKanjouData
    Public Sub New()
        With DataShihonHendouKanjouData
            .ShinsaCode = 0
            .JunbikinName = ""
            .TumitatekinName = ""
            .KoushinDate = #1/1/1753#
        End With

    End Sub

    ''' <summary>
    ''' DataGridView表示用
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        ' Becomes True only when at least one row is found. Otherwise the record keeps its
        ' previous values.
        Dim RtnSts As Boolean = False
        Try
            db.Clear()
            Call db.AddSelect("*")
            Call db.AddFrom(TableName)
            Call db.AddWhere("ShinsaCode", "=", ShinsaCode)

            If db.GetDataSet(db.SelectFromWhereOrder) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    With DataShihonHendouKanjouData
                        ' With several rows, the last one returned is used. No ORDER BY is added,
                        ' so which row that is depends on the order the query returns.
                        Dim ii = db.TableSet.Rows.Count - 1
                        .ShinsaCode = cc.bsVal(db.TableSet.Rows(ii).Item("ShinsaCode"), 0)
                        .JunbikinName = cc.bsVal(db.TableSet.Rows(ii).Item("JunbikinName"), "")
                        .TumitatekinName = cc.bsVal(db.TableSet.Rows(ii).Item("TumitatekinName"), "")
                        .KoushinDate = cc.bsVal(db.TableSet.Rows(ii).Item("KoushinDate"), #1/1/1753#)

                    End With
                    RtnSts = True
                End If
            End If
        Catch ex As Exception
            Me.ErrMsg = ex.Message
        End Try
        GetData = RtnSts
    End Function
    ''' <summary>
    ''' The only condition is ShinsaCode, so the statement covers every row for that code. An
    ''' exception leaves the returned string empty.
    ''' </summary>
    Public Overloads Function GetSqlDelete(ByVal ShinsaCode As Integer) As String
        Dim sql As String = ""
        Try
            db.Clear()
            db.AddFrom(TableName)

            Call db.AddWhere("ShinsaCode", "=", ShinsaCode)
            sql = db.DeleteFromWhere
        Catch ex As Exception
        End Try
        GetSqlDelete = sql

    End Function

    Public Shadows Function GetSqlInsert() As String

        Dim sql As String = ""
        Try
            db.Clear()
            db.AddFrom(TableName)

            With DataShihonHendouKanjouData
                db.AddInsert("ShinsaCode", .ShinsaCode)
                db.AddInsert("JunbikinName", .JunbikinName)
                db.AddInsert("TumitatekinName", .TumitatekinName)
                ' Writes the current time and ignores the record's KoushinDate.
                db.AddInsert("KoushinDate", Now)
            End With


            ' An exception leaves sql at its empty starting value, and that is what gets returned.
            sql = db.InsertFromValue
        Catch ex As Exception
        End Try
        GetSqlInsert = sql

    End Function


End Class
