''' <summary>
''' Reads BunsekikikanMaster rows into string records, either one row by code or all rows sorted by
''' code. Each lookup first clears the inherited db field, then adds the table and criteria, and
''' runs db.GetDataSet on db.SelectFromWhereOrder. A single lookup fills DataBunsekiKikanMasterData,
''' and the full read fills DataBunsekiKikanMasterList and RecCount. Both return False when no rows
''' come back or an exception is caught, and only the exception sets ErrMsg.
''' </summary>
Public Class DbTableBunsekiKikanMaster
    Inherits ShinsaDataCls

    Private Const TableName As String = "BunsekikikanMaster"

    Public Structure TableBunsekiKikanMasterData
        Public BunsekikikanCode As String
        Public BunsekikikanName As String
        Public DaihyoName As String
    End Structure

    Public DataBunsekiKikanMasterData As TableBunsekiKikanMasterData
    Public DataBunsekiKikanMasterList() As TableBunsekiKikanMasterData

    Public Function GetData(ByVal BunsekikikanCode As String) As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("BunsekikikanCode", "=", BunsekikikanCode)
            ' Only the first returned row is copied; with no match the record keeps whatever an
            ' earlier call left in it.
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                DataBunsekiKikanMasterData.BunsekikikanCode = cc.bsVal(db.TableSet.Rows(0).Item("BunsekikikanCode"), "")
                DataBunsekiKikanMasterData.BunsekikikanName = cc.bsVal(db.TableSet.Rows(0).Item("BunsekikikanName"), "")
                DataBunsekiKikanMasterData.DaihyoName = cc.bsVal(db.TableSet.Rows(0).Item("DaihyoName"), "")
                Return True
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    Public Function GetData() As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddOrderBy("BunsekikikanCode")
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                Me.RecCount = db.TableSet.Rows.Count
                ' ReDim takes an upper bound, so the list gets RecCount + 1 slots, e.g. 3 rows
                ' give indexes 0 to 3 with index 3 left empty; loop on RecCount, not on the array
                ' length.
                ReDim DataBunsekiKikanMasterList(Me.RecCount)
                For i As Integer = 0 To Me.RecCount - 1
                    With DataBunsekiKikanMasterList(i)
                        .BunsekikikanCode = cc.bsVal(db.TableSet.Rows(i).Item("BunsekikikanCode"), "")
                        .BunsekikikanName = cc.bsVal(db.TableSet.Rows(i).Item("BunsekikikanName"), "")
                        .DaihyoName = cc.bsVal(db.TableSet.Rows(i).Item("DaihyoName"), "")
                    End With
                Next
                Return True
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

End Class
