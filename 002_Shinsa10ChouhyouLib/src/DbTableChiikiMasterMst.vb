''' <summary>
''' Reads and writes the ChiikiMaster table of area codes and names, leaving results in public
''' fields that the caller reads after a call returns True. GetData(code) and GetNameToCode fill
''' DataChiikiMasterData from the first matching row. GetData() fills DataChiikiMasterList in
''' ChiikiCode then ChiikiCDCode order and sets RecCount, while GetDataTable keeps the result set in
''' MyDataTable. Get名称In都道府県 chains a lookup here with one in DbTableDaijinChijiMaster. DeleteData
''' and InsertData write to the table and report failure through ErrMsg.
''' </summary>
Public Class DbTableChiikiMasterMst

    Inherits ShinsaDataMstCls

#Region "テーブル名を定数化"
    ''' <summary>
    ''' Every query and write in this class uses this name, so a table rename only changes here.
    ''' </summary>
    Const TableName As String = "ChiikiMaster"
#End Region

#Region "DataTableクラス"
    ''' <summary>
    ''' One ChiikiMaster row. All four columns are held as strings, so codes keep leading zeros such
    ''' as those added by the padding methods below.
    ''' </summary>
    Structure TableChiikiMasterData
        Dim ChiikiCode As String
        Dim ChiikiCDCode As String
        Dim ChiikiName As String
        Dim ChiikiNameKana As String
    End Structure

    ''' <summary>
    ''' Only GetDataTable sets this, so it stays Nothing until that call succeeds.
    ''' </summary>
    Public MyDataTable As DataTable

#End Region

    ''' <summary>
    ''' Holds the row from the last successful GetData(code) or GetNameToCode. A failed lookup does
    ''' not touch it, so old values remain.
    ''' </summary>
    Public DataChiikiMasterData As TableChiikiMasterData
    Public DataChiikiMasterList() As TableChiikiMasterData

    ''' <summary>
    ''' Looks up one row by exact ChiikiCode. Returns False when no row matches, when GetDataSet
    ''' fails, or when an exception occurs (its message goes to ErrMsg), because the function value
    ''' was preset to False.
    ''' </summary>
    Public Function GetData(ByVal ChiikiCode As String) As Boolean
        GetData = False
        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddWhere("ChiikiCode", "=", ChiikiCode)
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                ' Only row 0 is copied, so if the same code appears more than once the other rows
                ' are ignored.
                If db.TableSet.Rows.Count > 0 Then
                    DataChiikiMasterData.ChiikiCode = cc.bsVal(db.TableSet.Rows(0)("ChiikiCode"), "")
                    DataChiikiMasterData.ChiikiCDCode = cc.bsVal(db.TableSet.Rows(0)("ChiikiCDCode"), "")
                    DataChiikiMasterData.ChiikiName = cc.bsVal(db.TableSet.Rows(0)("ChiikiName"), "")
                    DataChiikiMasterData.ChiikiNameKana = cc.bsVal(db.TableSet.Rows(0)("ChiikiNameKana"), "")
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
    ''' Loads every row, ordered by ChiikiCode then ChiikiCDCode, into DataChiikiMasterList and sets
    ''' RecCount. An empty table returns False and leaves both unchanged.
    ''' </summary>
    Public Function GetData() As Boolean
        GetData = False
        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddOrderBy("ChiikiCode")
            db.AddOrderBy("ChiikiCDCode")

            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    Me.RecCount = db.TableSet.Rows.Count
                    ReDim Me.DataChiikiMasterList(RecCount)

                    Dim IX As Integer
                    ' Result row IX goes to list slot IX, so the list keeps the ORDER BY order.
                    For IX = 0 To RecCount - 1
                        With Me.DataChiikiMasterList(IX)
                            .ChiikiCode = cc.bsVal(db.TableSet.Rows(IX)("ChiikiCode"), "")
                            .ChiikiCDCode = cc.bsVal(db.TableSet.Rows(IX)("ChiikiCDCode"), "")
                            .ChiikiName = cc.bsVal(db.TableSet.Rows(IX)("ChiikiName"), "")
                            .ChiikiNameKana = cc.bsVal(db.TableSet.Rows(IX)("ChiikiNameKana"), "")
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

    Public Function Get名称In都道府県(ByVal ChiikiCode As String) As String
        Dim RetStr As String = ""

        Try
            ' Codes of five or more characters are used as given. A Nothing argument throws on
            ' Length and ends in the outer catch, which gives ''.
            If ChiikiCode.Length < 5 Then
                ChiikiCode = Microsoft.VisualBasic.Right("00000" & ChiikiCode, 5)
            End If
            If GetData(ChiikiCode) = True Then
                Dim tblDaijinChiji As New DbTableDaijinChijiMaster

                Try
                    If tblDaijinChiji.GetData(Microsoft.VisualBasic.Left(ChiikiCode, 2)) = True Then
                        Dim TempStr As String = ""
                        ' The two names are joined with no separator between them.
                        TempStr &= tblDaijinChiji.DataDaijinChijiMasterData.TodofukenName
                        TempStr &= Me.DataChiikiMasterData.ChiikiName
                        RetStr = TempStr
                    Else
                        Return Me.DataChiikiMasterData.ChiikiName
                    End If
                Catch ex As Exception
                Finally
                    tblDaijinChiji = Nothing
                End Try
            End If
        Catch ex As Exception
        End Try
        Return RetStr
    End Function

    ''' <summary>
    ''' Reverse lookup by exact ChiikiName. Because no ORDER BY is added, when two areas share a
    ''' name the row kept is simply the first one returned. Returns False on no match, query failure
    ''' or exception.
    ''' </summary>
    Public Function GetNameToCode(ByVal ChiikiName As String) As Boolean
        GetNameToCode = False
        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddWhere("ChiikiName", "=", ChiikiName)
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    DataChiikiMasterData.ChiikiCode = cc.bsVal(db.TableSet.Rows(0)("ChiikiCode"), "")
                    DataChiikiMasterData.ChiikiCDCode = cc.bsVal(db.TableSet.Rows(0)("ChiikiCDCode"), "")
                    DataChiikiMasterData.ChiikiName = cc.bsVal(db.TableSet.Rows(0)("ChiikiName"), "")
                    DataChiikiMasterData.ChiikiNameKana = cc.bsVal(db.TableSet.Rows(0)("ChiikiNameKana"), "")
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
    ''' 先頭に「0」をつけて戻す
    ''' </summary>
    Public Function GetShiKuChouSonCodeWithMaeZero(ByVal CityCode As String) As String
        Dim RetCityCode As String = ""
        Try
            ' Prepends one '0' per missing character. For example, '123' has KetaSu 3, so two
            ' zeros are added, giving '00123'. Codes of five or more characters come back
            ' unchanged, and Nothing throws on Length and returns ''.
            Dim KetaSu As Integer = CityCode.Length
            If KetaSu < 5 Then
                '5桁になるまで先頭に「0」をつける
                For IX As Integer = 1 To 5 - KetaSu
                    RetCityCode = RetCityCode & "0"
                Next IX
                RetCityCode = RetCityCode & CityCode
            Else
                RetCityCode = CityCode
            End If
        Catch ex As Exception
        End Try
        Return RetCityCode
    End Function


    ''' <summary>
    ''' Keeps the full result set, ordered by ChiikiCode, in MyDataTable. An empty table returns
    ''' False and leaves MyDataTable as it was.
    ''' </summary>
    Public Function GetDataTable() As Boolean
        GetDataTable = False
        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(Me.TableName)
            db.AddOrderBy("ChiikiCode")

            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                If db.TableSet.Rows.Count > 0 Then
                    Me.MyDataTable = db.TableSet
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
    ''' No AddWhere call precedes DeleteFromWhere here, unlike in the lookups. An ExecSQL failure is
    ''' rethrown so db.ErrMsg lands in ErrMsg, and since this is a Sub, callers can only check
    ''' ErrMsg.
    ''' </summary>
    Public Sub DeleteData()
        Try
            db.Clear()
            db.AddFrom(Me.TableName)
            If db.ExecSQL(db.DeleteFromWhere()) = False Then

                Throw New Exception(db.ErrMsg)

            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one row from the four fields of Row. On an ExecSQL failure, the throw carries
    ''' db.ErrMsg into ErrMsg and the function returns its preset False.
    ''' </summary>
    Public Function InsertData(ByVal Row As TableChiikiMasterData) As Boolean
        InsertData = False

        Try

            db.Clear()
            db.AddInsert("ChiikiCode", Row.ChiikiCode)
            db.AddInsert("ChiikiCDCode", Row.ChiikiCDCode)
            db.AddInsert("ChiikiName", Row.ChiikiName)
            db.AddInsert("ChiikiNameKana", Row.ChiikiNameKana)

            db.AddFrom(Me.TableName)
            If (db.ExecSQL(db.InsertFromValue()) = True) Then
                Return True
            Else
                Throw New Exception(db.ErrMsg)
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

End Class
