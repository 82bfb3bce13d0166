''' <summary>
''' Reads the CodeKanri table, which pairs a CKID with a CodeName, into public fields. GetData(CKID)
''' fills DataCodeKanriData from the first matching row, and GetData() fills DataCodeKanriList with
''' every row in CKID order and sets RecCount. Both return False on no rows, query failure or
''' exception, keep any exception message in ErrMsg, and write nothing to their fields when they
''' fail.
''' </summary>
Public Class DbTableCodeKanri

    Inherits ShinsaDataCls

#Region "テーブル名を定数化"
    Const TableName As String = "CodeKanri"
#End Region

#Region "DataTableクラス"
    Structure TableCodeKanriData
        Dim CKID As Integer
        Dim CodeName As String
    End Structure
#End Region

    Public DataCodeKanriData As TableCodeKanriData
    Public DataCodeKanriList() As TableCodeKanriData

    ''' <summary>
    ''' Only the first row for the CKID is copied. A failed lookup leaves DataCodeKanriData holding
    ''' the previous result, so check the return value before reading it.
    ''' </summary>
    Public Function GetData(ByVal CKID As Integer) As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddWhere("CKID", "=", CKID)
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    DataCodeKanriData.CKID = cc.bsVal(db.TableSet.Rows(0)("CKID"), 0)
                    DataCodeKanriData.CodeName = cc.bsVal(db.TableSet.Rows(0)("CodeName"), "")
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
    ''' An empty table returns False and leaves DataCodeKanriList and RecCount as they were.
    ''' </summary>
    Public Function GetData() As Boolean
        GetData = False
        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddOrderBy("CKID")
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    Me.RecCount = db.TableSet.Rows.Count
                    ReDim Me.DataCodeKanriList(RecCount)

                    Dim IX As Integer
                    ' Result row IX, ordered by CKID, goes to slot IX of DataCodeKanriList.
                    For IX = 0 To RecCount - 1
                        With Me.DataCodeKanriList(IX)
                            .CKID = cc.bsVal(db.TableSet.Rows(IX)("CKID"), 0)
                            .CodeName = cc.bsVal(db.TableSet.Rows(IX)("CodeName"), "")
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
