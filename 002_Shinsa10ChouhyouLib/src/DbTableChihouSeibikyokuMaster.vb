''' <summary>
''' Reads ChihoseibikyokuMaster rows keyed by ChiikiCode into records of the structure
''' TableBunsekiKikanMasterData, following the same pattern as the other master readers. A lookup by
''' code fills DataChihouSeibikyokuMasterData from the first matching row. The full read, ordered by
''' ChiikiCode, fills DataChihouSeibikyokuMasterList and sets RecCount. Both return False when
''' nothing comes back or an exception is caught, and only the exception path writes ErrMsg.
''' </summary>
Public Class DbTableChihouSeibikyokuMaster
    Inherits ShinsaDataCls

    Private Const TableName As String = "ChihoseibikyokuMaster"
    Public Structure TableBunsekiKikanMasterData
        Public ChiikiCode As String
        Public KyokuCode As Integer
        Public KyokuName As String
    End Structure

    Public DataChihouSeibikyokuMasterData As TableBunsekiKikanMasterData
    Public DataChihouSeibikyokuMasterList() As TableBunsekiKikanMasterData

    Public Function GetData(ByVal ChiikiCode As String) As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ChiikiCode", "=", ChiikiCode)
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                DataChihouSeibikyokuMasterData.ChiikiCode = cc.bsVal(db.TableSet.Rows(0).Item("ChiikiCode"), "")
                ' KyokuCode is an Integer, so the default passed to cc.bsVal is 0I rather than "".
                DataChihouSeibikyokuMasterData.KyokuCode = cc.bsVal(db.TableSet.Rows(0).Item("KyokuCode"), 0I)
                DataChihouSeibikyokuMasterData.KyokuName = cc.bsVal(db.TableSet.Rows(0).Item("KyokuName"), "")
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
            db.AddOrderBy("ChiikiCode")
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                Me.RecCount = db.TableSet.Rows.Count
                ' The bound is RecCount, which gives one more slot than there are rows; the loop
                ' fills 0 through RecCount - 1 and leaves the last slot empty.
                ReDim DataChihouSeibikyokuMasterList(Me.RecCount)
                For i As Integer = 0 To Me.RecCount - 1
                    With DataChihouSeibikyokuMasterList(i)
                        .ChiikiCode = cc.bsVal(db.TableSet.Rows(i).Item("ChiikiCode"), "")
                        .KyokuCode = cc.bsVal(db.TableSet.Rows(i).Item("KyokuCode"), 0I)
                        .KyokuName = cc.bsVal(db.TableSet.Rows(i).Item("KyokuName"), "")
                    End With
                Next
                Return True
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

End Class
