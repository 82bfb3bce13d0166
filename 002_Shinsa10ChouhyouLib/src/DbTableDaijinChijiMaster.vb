Public Class DbTableDaijinChijiMaster

    Inherits ShinsaDataCls

#Region "テーブル名を定数化"
    Const TableName As String = "DaijinChijiMaster"
#End Region

#Region "DataTableクラス"
    Structure TableDaijinChijiMasterData
        Dim DaijinChijiCode As String
        Dim DaijinChijiName As String
        Dim TodofukenName As String
    End Structure
#End Region

    ''' <summary>
    ''' Both GetData(code) and GetNameToCode write here, so it holds the row from whichever of them
    ''' succeeded last.
    ''' </summary>
    Public DataDaijinChijiMasterData As TableDaijinChijiMasterData
    Public DataDaijinChijiMasterList() As TableDaijinChijiMasterData

    ''' <summary>
    ''' Exact match on DaijinChijiCode. Get名称In都道府県 passes a two-character key such as '01', so
    ''' stored codes must have that same form to match that caller.
    ''' </summary>
    Public Function GetData(ByVal DaijinChijiCode As String) As Boolean
        GetData = False
        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddWhere("DaijinChijiCode", "=", DaijinChijiCode)
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    DataDaijinChijiMasterData.DaijinChijiCode = cc.bsVal(db.TableSet.Rows(0)("DaijinChijiCode"), "")
                    DataDaijinChijiMasterData.DaijinChijiName = cc.bsVal(db.TableSet.Rows(0)("DaijinChijiName"), "")
                    DataDaijinChijiMasterData.TodofukenName = cc.bsVal(db.TableSet.Rows(0)("TodofukenName"), "")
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
    ''' Loads every row, ordered by DaijinChijiCode, into DataDaijinChijiMasterList and sets
    ''' RecCount. An empty table returns False with both left unchanged.
    ''' </summary>
    Public Function GetData() As Boolean
        GetData = False
        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddOrderBy("DaijinChijiCode")
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    Me.RecCount = db.TableSet.Rows.Count
                    ReDim Me.DataDaijinChijiMasterList(RecCount)

                    Dim IX As Integer
                    ' Result row IX goes to slot IX, so the list follows code order.
                    For IX = 0 To RecCount - 1
                        With Me.DataDaijinChijiMasterList(IX)
                            .DaijinChijiCode = cc.bsVal(db.TableSet.Rows(IX)("DaijinChijiCode"), "")
                            .DaijinChijiName = cc.bsVal(db.TableSet.Rows(IX)("DaijinChijiName"), "")
                            .TodofukenName = cc.bsVal(db.TableSet.Rows(IX)("TodofukenName"), "")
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

    Public Function GetNameToCode(ByVal TodofukenName As String) As Boolean
        GetNameToCode = False
        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddWhere("TodofukenName", "=", TodofukenName)
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    DataDaijinChijiMasterData.DaijinChijiCode = cc.bsVal(db.TableSet.Rows(0)("DaijinChijiCode"), "")
                    DataDaijinChijiMasterData.DaijinChijiName = cc.bsVal(db.TableSet.Rows(0)("DaijinChijiName"), "")
                    DataDaijinChijiMasterData.TodofukenName = cc.bsVal(db.TableSet.Rows(0)("TodofukenName"), "")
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
