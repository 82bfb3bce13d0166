''' <summary>
''' Reads the CodeItem table, whose rows are numbered items grouped under a CKID, into public fields
''' on this object. The two-key GetData fills DataCodeItemData from the first row matching both CKID
''' and ItemNo. Its string overload converts the item number and delegates to it. GetData(CKID)
''' fills DataCodeItemList with the group's items in ItemNo order and sets RecCount. Each lookup
''' returns False on no rows, query failure or exception, with an exception message left in ErrMsg.
''' </summary>
Public Class DbTableCodeItem

    Inherits ShinsaDataCls

#Region "テーブル名を定数化"
    Const TableName As String = "CodeItem"
#End Region

#Region "DataTableクラス"
    ''' <summary>
    ''' ItemNo is read with -1 as the second argument to cc.bsVal, while CIID and CKID use 0.
    ''' </summary>
    Structure TableCodeItemData
        Dim CIID As Integer
        Dim CKID As Integer
        Dim ItemNo As Integer
        Dim ItemName As String
    End Structure

#End Region

    ''' <summary>
    ''' Set by the two-key GetData. When a lookup fails it is left untouched and still holds the
    ''' previous row.
    ''' </summary>
    Public DataCodeItemData As TableCodeItemData
    Public DataCodeItemList() As TableCodeItemData

    Public Function GetData(ByVal CKID As Integer, ByVal ItemNo As Integer) As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddWhere("CKID", "=", CKID)
            db.AddWhere("ItemNo", "=", ItemNo)
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    DataCodeItemData.CIID = cc.bsVal(db.TableSet.Rows(0)("CIID"), 0)
                    DataCodeItemData.CKID = cc.bsVal(db.TableSet.Rows(0)("CKID"), 0)
                    DataCodeItemData.ItemNo = cc.bsVal(db.TableSet.Rows(0)("ItemNo"), -1)
                    DataCodeItemData.ItemName = cc.bsVal(db.TableSet.Rows(0)("ItemName"), "")
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        Catch ex As Exception

            ErrMsg = ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Accepts the item number as text and passes cc.bsVal -1 as its second argument. The integer
    ''' result goes to the two-key overload, whose return value is passed straight back.
    ''' </summary>
    Public Function GetData(ByVal CKID As Integer, ByVal strItemNo As String) As Boolean
        Dim ItemNo As Integer
        ItemNo = cc.bsVal(CObj(strItemNo), -1)
        Return GetData(CKID, ItemNo)
    End Function

    ''' <summary>
    ''' Loads every item of one CKID, ordered by ItemNo, into DataCodeItemList and sets RecCount. A
    ''' CKID with no items returns False and leaves both unchanged.
    ''' </summary>
    Public Function GetData(ByVal CKID As Integer) As Boolean
        GetData = False
        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddWhere("CKID", "=", CKID)
            db.AddOrderBy("ItemNo")
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    Me.RecCount = db.TableSet.Rows.Count
                    ReDim Me.DataCodeItemList(RecCount)

                    Dim IX As Integer
                    ' Result row IX fills list slot IX, so list order follows ItemNo.
                    For IX = 0 To RecCount - 1
                        With Me.DataCodeItemList(IX)
                            .CIID = cc.bsVal(db.TableSet.Rows(IX)("CIID"), 0)
                            .CKID = cc.bsVal(db.TableSet.Rows(IX)("CKID"), 0)
                            .ItemNo = cc.bsVal(db.TableSet.Rows(IX)("ItemNo"), -1)
                            .ItemName = cc.bsVal(db.TableSet.Rows(IX)("ItemName"), "")
                        End With
                    Next IX
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        Catch ex As Exception

            ErrMsg = ex.Message

        End Try
    End Function
End Class
