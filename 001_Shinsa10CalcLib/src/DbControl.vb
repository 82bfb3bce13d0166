''' <summary>
''' 計算ライブラリのデータベース読み出し。002 の DbUser / DbPosition と同じ接続先を開き、
''' 結果を返すたびに閉じる。
''' </summary>
Public Class DbControl

    ''' <summary>
    ''' Both constants point at database files under the data directory, and each public method uses
    ''' one of them; Fill opens a new connection for every call and closes it before returning.
    ''' </summary>
    Private Const UserConnString As String = "Data Source=|DataDirectory|\data\ShinsaFormUserdata.sdf;Password=YOUR_DB_PASSWORD;Persist Security Info=True"
    Private Const PositioningConnString As String = "Data Source=|DataDirectory|\data\ShinsaFormPositioningdata.sdf;Password=YOUR_DB_PASSWORD;Persist Security Info=True"

    ''' <summary>ユーザーデータの SELECT 結果の行</summary>
    Public Function SelectSQLRows(ByVal sql As String) As DataRowCollection
        ' No parameter values go with the SQL, so the statement must carry its own values; each
        ' call returns the rows of a newly filled table.
        Return SelectSQLTable(sql).Rows
    End Function

    ''' <summary>ユーザーデータの SELECT 結果（行がなくても列は揃う）。値は名前と値の組で渡す（"@ShinsaCode", 1, …）</summary>
    Public Function SelectSQLTable(ByVal sql As String, ByVal ParamArray parameters() As Object) As DataTable
        Return Fill(UserConnString, sql, parameters).Tables(0)
    End Function

    ''' <summary>ポジショニングデータの SELECT 結果（Tables(0)）</summary>
    Public Function SelectSQLtoPositioning(ByVal sql As String) As DataSet
        Return Fill(PositioningConnString, sql)
    End Function

    Private Shared Function Fill(ByVal connString As String, ByVal sql As String, ByVal ParamArray parameters() As Object) As DataSet
        Dim ds As New DataSet
        Using conn As New SqlServerCe.SqlCeConnection(connString)
            conn.Open()
            Using cmd As New SqlServerCe.SqlCeCommand(sql, conn), da As New SqlServerCe.SqlCeDataAdapter(cmd)
                For i As Integer = 0 To parameters.Length - 2 Step 2
                    cmd.Parameters.Add(CStr(parameters(i)), parameters(i + 1))
                Next
                ' The adapter fills while the connection is open, and the Using blocks dispose the
                ' command, the adapter and the connection before the data set is returned.
                da.Fill(ds)
            End Using
        End Using
        Return ds
    End Function

End Class
