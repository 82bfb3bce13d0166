''' <summary>
''' Maps the KoujiKeirekiGoukei table, which holds one set of four Long totals per KousyuCode, to
''' and from TableKoujiKeirekiGoukeiData records. GetDataList reads the rows for one ShinsaCode,
''' leaving out KousyuCode 990 and 99, into DataKoujiKeirekiGoukeiDataList ordered by KousyuCode and
''' sets RecCount. GetSqlInsert builds an insert string from the single DataKoujiKeirekiGoukeiData
''' record.
''' </summary>
Public Class DbTableKoujiKeirekiGoukei

    Inherits ShinsaDataCls

    Private Const TableName As String = "KoujiKeirekiGoukei"
    ''' <summary>
    ''' Its field names must match the table's column names, because both methods refer to columns
    ''' by these exact strings.
    ''' </summary>
    Public Structure TableKoujiKeirekiGoukeiData
        Public ShinsaCode As Integer '審査コード
        Public KousyuCode As Integer '工種コード
        Public GoukeiUkeoi As Long '合計工事請負金額
        Public GoukeiUtiwake As Long '合計内訳金額(請負金額内訳)
        Public GoukeiMotouke As Long '合計元請工事請負金額
        Public GoukeiMotoUtiwake As Long '合計元請内訳金額
    End Structure
    Public DataKoujiKeirekiGoukeiData As TableKoujiKeirekiGoukeiData
    ''' <summary>
    ''' Starts with one element holding the constructor's zeros. GetDataList replaces it only when
    ''' rows are found.
    ''' </summary>
    Public DataKoujiKeirekiGoukeiDataList(0) As TableKoujiKeirekiGoukeiData

    Public Sub New()
        With DataKoujiKeirekiGoukeiData
            .ShinsaCode = 0
            .KousyuCode = 0
            .GoukeiUkeoi = 0
            .GoukeiUtiwake = 0
            .GoukeiMotouke = 0
            .GoukeiMotoUtiwake = 0
        End With
        With DataKoujiKeirekiGoukeiDataList(0)
            .ShinsaCode = DataKoujiKeirekiGoukeiData.ShinsaCode
            .KousyuCode = DataKoujiKeirekiGoukeiData.KousyuCode
            .GoukeiUkeoi = DataKoujiKeirekiGoukeiData.GoukeiUkeoi
            .GoukeiUtiwake = DataKoujiKeirekiGoukeiData.GoukeiUtiwake
            .GoukeiMotouke = DataKoujiKeirekiGoukeiData.GoukeiMotouke
            .GoukeiMotoUtiwake = DataKoujiKeirekiGoukeiData.GoukeiMotoUtiwake
        End With

    End Sub

    ''' <summary>
    ''' DataGridView表示用
    ''' </summary>
    Public Function GetDataList(ByVal ShinsaCode As Integer) As Boolean
        ' Becomes True only with at least one row. With zero rows or an exception, the list and
        ' RecCount are left as they were.
        Dim RtnSts As Boolean = False
        Try
            db.Clear()
            Call db.AddSelect("*")
            Call db.AddFrom(TableName)
            Call db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' Two conditions drop KousyuCode 990 and 99, both passed as strings.
            Call db.AddWhere("KousyuCode", "<>", "990")
            Call db.AddWhere("KousyuCode", "<>", "99")
            Call db.AddOrderBy("KousyuCode")
            If db.GetDataSet(db.SelectFromWhereOrder) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    Me.RecCount = db.TableSet.Rows.Count
                    ' The upper bound is RecCount, so the last element is never filled by the
                    ' loop. Use RecCount as the count.
                    ReDim DataKoujiKeirekiGoukeiDataList(Me.RecCount)
                    For ii As Integer = 0 To Me.RecCount - 1
                        With DataKoujiKeirekiGoukeiDataList(ii)
                            .ShinsaCode = cc.bsVal(db.TableSet.Rows(ii).Item("ShinsaCode"), 0)
                            .KousyuCode = cc.bsVal(db.TableSet.Rows(ii).Item("KousyuCode"), 0)
                            .GoukeiUkeoi = cc.bsVal(db.TableSet.Rows(ii).Item("GoukeiUkeoi"), 0L)
                            .GoukeiUtiwake = cc.bsVal(db.TableSet.Rows(ii).Item("GoukeiUtiwake"), 0L)
                            .GoukeiMotouke = cc.bsVal(db.TableSet.Rows(ii).Item("GoukeiMotouke"), 0L)
                            .GoukeiMotoUtiwake = cc.bsVal(db.TableSet.Rows(ii).Item("GoukeiMotoUtiwake"), 0L)

                        End With
                    Next
                    RtnSts = True
                End If
            End If
        Catch ex As Exception
            ' The message is stored and False is returned without rethrowing.
            Me.ErrMsg = ex.Message
        End Try
        GetDataList = RtnSts
    End Function

    ''' <summary>
    ''' Shadows hides the base GetSqlInsert, so this version runs only when called through this
    ''' class's type.
    ''' </summary>
    Public Shadows Function GetSqlInsert() As String

        Dim sql As String = ""
        Try
            db.Clear()
            db.AddFrom(TableName)

            With DataKoujiKeirekiGoukeiData
                db.AddInsert("ShinsaCode", .ShinsaCode)
                db.AddInsert("KousyuCode", .KousyuCode)
                db.AddInsert("GoukeiUkeoi", .GoukeiUkeoi)
                db.AddInsert("GoukeiUtiwake", .GoukeiUtiwake)
                db.AddInsert("GoukeiMotouke", .GoukeiMotouke)
                db.AddInsert("GoukeiMotoUtiwake", .GoukeiMotoUtiwake)
            End With


            ' An exception here leaves sql empty, and that is what gets returned.
            sql = db.InsertFromValue
        Catch ex As Exception
        End Try
        GetSqlInsert = sql

    End Function


End Class
