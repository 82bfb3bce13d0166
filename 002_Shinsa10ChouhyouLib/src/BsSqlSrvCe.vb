Option Strict Off
Imports RprtCtrl.vbLib

''' <summary>
''' SQL Server Compact implementation of DBCommon. Each public method that reaches the database gets
''' a newly opened connection from SqlCeConn, runs one command or batch, and closes it in its
''' Finally. Failures are reported through ErrMsg instead of being thrown.
''' </summary>
Public Class BsSqlSrvCe
    Inherits DBCommon

    ''' <summary>
    ''' Reassigned on every OpenConn, so it only refers to the most recently opened connection,
    ''' which CloseConn then closes.
    ''' </summary>
    Protected _conn As System.Data.SqlServerCe.SqlCeConnection

    Sub New()
        Clear()
    End Sub

    ' DBオープン
    Protected Function OpenConn() As Boolean
        ' Returns True only when Open succeeds. An empty ConnString throws, and the outer handler
        ' rethrows it to the caller. An Open failure is caught by the inner handler, its message
        ' goes to ErrMsg, and the result stays False.
        OpenConn = False
        Try
            If ConnString = "" Then Throw New Exception("データベースへの接続定義を指定してください。")
            Try
                _conn = New System.Data.SqlServerCe.SqlCeConnection(ConnString)
                _conn.Open()
                OpenConn = True
            Catch ex As Exception
                ErrMsg = ex.Message
            End Try
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ' DBクローズ
    Protected Sub CloseConn()
        ' Exceptions from Close or Dispose are discarded, including when _conn is Nothing, so the
        ' Finally blocks that call this cannot raise from here.
        Try
            _conn.Close()
            _conn.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ' DBオープン
    Protected Function SqlCeConn() As System.Data.SqlServerCe.SqlCeConnection
        Try
            ' Turns a False from OpenConn into an exception carrying ErrMsg, so the caller
            ' receives either an open connection or a throw. Every call opens a new connection.
            If OpenConn() Then
                SqlCeConn = _conn
            Else
                Throw New Exception(ErrMsg)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#Region " WHERE文用"
    Protected Function ToDateString(ByVal myDate As Date) As String
        ToDateString = ""
        Dim strDate As String
        Try
            ' HH is the 24-hour clock, so 2:05:09 PM is written 14:05:09 inside single quotes. If
            ' Format throws, the empty string assigned above is returned.
            strDate = Format(myDate, "yyyy-MM-dd HH:mm:ss")
            ToDateString = "'" & strDate & "'"
        Catch ex As Exception
            Exit Function
        End Try
    End Function

    Public Overloads Sub AddWhere(ByVal colName As String, ByVal strFugou As String, ByVal dateVal As Date)
        Dim andStr As String = ""
        Dim strDate As String
        Try
            ' The operator is placed between the name and the literal as given. A first call with
            ' ("a", ">=", d) appends " a>='…'", and each later call is prefixed with " and ".
            If Me.WhereString.Length > 0 Then andStr = " and "
            strDate = Format(dateVal, "yyyy/MM/dd HH:mm:ss")
            Me.WhereString = Me.WhereString & andStr & " " & colName & strFugou & ToDateString(dateVal)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " UPDATE文用 "
    Public Overloads Sub AddUpdate(ByVal colName As String, ByVal dateVal As Date)
        Dim commaStr As String = ""
        Try
            If Me.ValueString.Length > 0 Then commaStr = ","
            ' Adds one SET item such as " col='…'", with a comma only when ValueString already has
            ' content. ValueString is the same buffer that AddInsert appends values to.
            Me.ValueString = Me.ValueString & commaStr & " " & colName & "=" & ToDateString(dateVal)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Insert文用 "
    Public Overloads Sub AddInsert(ByVal colName As String, ByVal dateVal As Date)
        Dim commaStr As String
        Try
            If Me.ValueString.Length > 0 Then
                commaStr = ","
            Else
                commaStr = ""
            End If
            ' Each call adds one entry to the value list and one to the column list, with the same
            ' comma rule, so the nth value stays paired with the nth column.
            Me.ValueString = Me.ValueString & commaStr & ToDateString(dateVal)
            If Me.InsertColString.Length > 0 Then
                commaStr = ","
            Else
                commaStr = ""
            End If
            Me.InsertColString = Me.InsertColString & commaStr & colName
        Catch ex As Exception
        End Try
    End Sub
#End Region

    '// 指定されたSELECT文を実行し、
    '// 結果の１行１列目の値を文字列で返します。
    Public Overrides Function GetValueString(ByVal strSQL As String) As String
        GetValueString = ""
        Try
            ' The length must exceed 8, so an 8-character query such as "SELECT 1" is rejected. A
            ' Nothing argument fails on .Length. In either case ErrMsg is set and the empty string
            ' is returned.
            If strSQL.Length > 8 Then
                ' SqlCeConn opens a new connection here, and the Finally closes it even if
                ' execution or the conversion throws.
                Dim com As New SqlServerCe.SqlCeCommand(strSQL, SqlCeConn)
                GetValueString = CStr(com.ExecuteScalar)
                com.Dispose()
            Else
                Throw New System.Exception("SQL文が不正です：" & strSQL)
            End If
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":GetValueString"
        Finally
            CloseConn()
        End Try
    End Function

    '// 指定されたSELECT文を実行し、
    '// 結果の１行１列目の値を整数で返します。
    Public Overrides Function GetValueInt(ByVal strSQL As String) As Integer
        ' Stays -1 if validation, opening, execution or CInt fails. ErrMsg then holds the reason
        ' with ":GetValueInt" appended.
        GetValueInt = -1
        Try
            If strSQL.Length > 8 Then
                Dim com As New SqlServerCe.SqlCeCommand(strSQL, SqlCeConn)
                GetValueInt = CInt(com.ExecuteScalar)
                com.Dispose()
            Else
                Throw New System.Exception("SQL文が不正です：" & strSQL)
            End If
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":GetValueInt"
        Finally
            CloseConn()
        End Try
    End Function

    '// 指定されたSELECT文を実行し、
    '// 結果の１行１列目の値を数値で返します。
    Public Overrides Function GetValueDbl(ByVal strSQL As String) As Double
        ' Stays -1.0 on any failure, with the reason in ErrMsg.
        GetValueDbl = -1.0#
        Try
            If strSQL.Length > 8 Then
                Dim com As New SqlServerCe.SqlCeCommand(strSQL, SqlCeConn)
                GetValueDbl = CDbl(com.ExecuteScalar)
                com.Dispose()
            Else
                Throw New System.Exception("SQL文が不正です：" & strSQL)
            End If
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":GetValueDbl"
        Finally
            CloseConn()
        End Try
    End Function

    '// 指定されたSELECT文を実行し、
    '// 結果の１行１列目の値を日付で返します。
    Public Overrides Function GetValueDate(ByVal strSQL As String) As DateTime
        ' The date assigned here is what callers receive on any failure.
        GetValueDate = #1/1/1753#
        Try
            If strSQL.Length > 8 Then
                Dim com As New SqlServerCe.SqlCeCommand(strSQL, SqlCeConn)
                GetValueDate = CDate(com.ExecuteScalar)
                com.Dispose()
            Else
                Throw New System.Exception("SQL文が不正です：" & strSQL)
            End If
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":GetValueDate"
        Finally
            CloseConn()
        End Try
    End Function

#Region "Select文の場合に結果を DataSetに返す"
    Public Overridable Overloads Function GetDataSet() As Boolean
        ' FromString must be set. The statement comes from SelectFromWhereOrder and is stored in
        ' SQL first, so an error message can include it. Results are filled into ds under
        ' TableSetName, exposed as TableSet, and counted into ColCount and RecCount.
        GetDataSet = False
        Dim da As SqlServerCe.SqlCeDataAdapter
        Try
            If Me.FromString = "" Then Throw New System.Exception("対象テーブルを指定してください。")
            Me.SQL = SelectFromWhereOrder()
            da = New SqlServerCe.SqlCeDataAdapter(Me.SQL, SqlCeConn)
            da.Fill(Me.ds, Me.TableSetName)
            Me.TableSet = ds.Tables(Me.TableSetName)
            Me.ColCount = Me.TableSet.Columns.Count
            Me.RecCount = Me.TableSet.Rows.Count
            ds.Dispose()
            da.Dispose()
            GetDataSet = True
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":GetDataSet:" & Me.SQL
        Finally
            CloseConn()
        End Try
    End Function

    Public Overridable Overloads Function GetDataSet(ByVal stRow As Integer, ByVal RowCount As Integer) As Boolean
        GetDataSet = False
        Dim da As SqlServerCe.SqlCeDataAdapter
        Try
            If Me.FromString = "" Then Throw New System.Exception("対象テーブルを指定してください。")
            Me.SQL = SelectFromWhereOrder()
            da = New SqlServerCe.SqlCeDataAdapter(Me.SQL, SqlCeConn)
            ' stRow is 1-based, and Fill's start record is 0-based. For example, stRow 11 with
            ' RowCount 10 skips 10 records and loads rows 11 to 20.
            da.Fill(Me.ds, stRow - 1, RowCount, Me.TableSetName)
            Me.TableSet = ds.Tables(Me.TableSetName)
            Me.ColCount = Me.TableSet.Columns.Count
            Me.RecCount = Me.TableSet.Rows.Count
            ds.Dispose()
            da.Dispose()
            GetDataSet = True
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":GetDataSet:" & Me.SQL
        Finally
            CloseConn()
        End Try
    End Function

    Public Overridable Overloads Function GetDataSet(ByVal strSQL As String) As Boolean
        ' Runs a caller-supplied SELECT instead of the built one. Only an empty string is
        ' rejected.
        GetDataSet = False
        Dim da As SqlServerCe.SqlCeDataAdapter
        Try
            If strSQL = "" Then Throw New System.Exception("SELECT文を指定してください。")
            Me.SQL = strSQL
            da = New SqlServerCe.SqlCeDataAdapter(Me.SQL, SqlCeConn)
            da.Fill(Me.ds, Me.TableSetName)
            Me.TableSet = ds.Tables(Me.TableSetName)
            Me.ColCount = Me.TableSet.Columns.Count
            Me.RecCount = Me.TableSet.Rows.Count
            ds.Dispose()
            da.Dispose()
            GetDataSet = True
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":GetDataSet:" & Me.SQL
        Finally
            CloseConn()
        End Try
    End Function
#End Region

#Region "Update , Insert , Delete 処理の実行"
    Public Overridable Overloads Function ExecSQL() As Boolean
        ' The check reads SQL while the command text comes from _SQL. The number of affected rows
        ' goes into RecCount.
        ExecSQL = False
        Try
            If Me.SQL.Length > 0 Then
                Dim com As SqlServerCe.SqlCeCommand = SqlCeConn.CreateCommand
                com.CommandText = _SQL
                Me.RecCount = com.ExecuteNonQuery()
                com.Dispose()
                ExecSQL = True
            Else
                Throw New System.Exception("処理するSQL文を指定してください。(Update,Delete,Insert ..)")
            End If
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":ExecSQL:" & Me.SQL
        Finally
            CloseConn()
        End Try
    End Function

    Public Overridable Overloads Function ExecSQL(ByVal strExecSQL As String) As Boolean
        ExecSQL = False
        Try
            If Len(strExecSQL) > 0 Then
                Dim com As SqlServerCe.SqlCeCommand = SqlCeConn.CreateCommand
                com.CommandText = strExecSQL
                Me.RecCount = com.ExecuteNonQuery()
                com.Dispose()
                ExecSQL = True
                ' SQL is updated only after success, so a failure message shows whatever SQL held
                ' before this call.
                Me.SQL = strExecSQL
            Else
                Throw New System.Exception("処理するSQL文を指定してください。(Update,Delete,Insert ..)")
            End If
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":ExecSQL:" & Me.SQL
        Finally
            CloseConn()
        End Try
    End Function

    Public Overridable Overloads Function ExecSQL(ByVal strExecSQL As String()) As Boolean
        Dim i As Integer
        ' Runs the whole array on one connection in one transaction. It commits only after every
        ' statement succeeds. Otherwise it rolls back and records the failing statement's text in
        ' ErrMsg. RecCount is not updated.
        ExecSQL = False
        Try
            Dim con As SqlServerCe.SqlCeConnection
            Dim com As SqlServerCe.SqlCeCommand
            Dim tran As SqlServerCe.SqlCeTransaction
            Try
                con = SqlCeConn()
                tran = con.BeginTransaction()
                com = con.CreateCommand()
                com.Transaction = tran
                Try
                    ' Starts at index 1, so element 0 is never executed, and empty entries are
                    ' skipped.
                    For i = 1 To UBound(strExecSQL)
                        If strExecSQL(i).Length > 0 Then
                            com.CommandText = strExecSQL(i)
                            com.ExecuteNonQuery()
                        End If
                    Next
                    tran.Commit()
                    ExecSQL = True
                Catch ex As Exception
                    Me.ErrMsg = ex.Message & ":ExecSQL｜" & com.CommandText
                    ' データエラーでロールバック
                    tran.Rollback()
                Finally
                    com.Dispose()
                    tran.Dispose()
                    con.Dispose()
                End Try
            Catch ex As Exception
                ' Catches failures from opening the connection or starting the transaction, before
                ' any statement has run.
                Me.ErrMsg = ex.Message & ":ExecSQL"
            End Try
        Finally
            CloseConn()
        End Try
    End Function

    'strSQLで処理しdtの内容をパラメータでバインドする
    Public Function ExecParamSQL(ByVal strSQL As String, ByVal dt As System.Data.DataTable) As Boolean
        Dim myColumn As DataColumn
        Dim i, j As Integer
        Dim myErrorMessage As String = ""
        Dim com As SqlServerCe.SqlCeCommand
        Dim con As SqlServerCe.SqlCeConnection
        Dim tran As SqlServerCe.SqlCeTransaction
        ' Executes strSQL once per row of dt, all inside one transaction. The transaction commits
        ' only if every execution affected at least one row.
        ExecParamSQL = False
        Try
            con = SqlCeConn()
            tran = con.BeginTransaction()
            'パラメーターのテスト
            com = New SqlServerCe.SqlCeCommand(strSQL, con)
            com.Transaction = tran
            com.CommandTimeout = Me._CommandTimeout
            For i = 0 To dt.Rows.Count - 1
                ' The same command object is reused for every row, so the previous row's
                ' parameters must be cleared first.
                com.Parameters.Clear()
                For j = 0 To dt.Columns.Count - 1
                    myColumn = dt.Columns.Item(j)
                    ' AutoIncrement columns get no parameter. Every other column binds as "@" plus
                    ' its name, so a column named Code must appear as @Code in strSQL.
                    If myColumn.AutoIncrement = False Then
                        com.Parameters.Add("@" & myColumn.ColumnName, dt.Rows(i)(j))
                    End If
                Next
                ' The row number in the message is 1-based, so the row at index 2 is reported as
                ' "3行目". Messages for several rows are concatenated with no separator.
                If com.ExecuteNonQuery < 1 Then
                    myErrorMessage = myErrorMessage & "反映失敗：" & CStr(i + 1) & "行目"
                End If
            Next
            ' An empty dt runs nothing, leaves the message empty, commits and returns True.
            If myErrorMessage.Length = 0 Then
                tran.Commit()
                ExecParamSQL = True
            Else
                tran.Rollback()
                Me.ErrMsg = myErrorMessage
            End If
            com.Dispose()
            tran.Dispose()
            con.Dispose()
        Catch ex As Exception
            Me.ErrMsg = ex.Message & ":ExecParamSQL"
        Finally
            CloseConn()
        End Try
    End Function
#End Region

End Class
