''' <summary>
''' Sets ConnString to a SQL Server Compact file and opens it. The parameterless overload uses the
''' fixed master file under the data directory, and the overload taking a path uses the caller's
''' file. An open failure is recorded in ErrMsg instead of being thrown.
''' </summary>
Public Class DbMaster
    Inherits BsSqlSrvCe

    Overrides Sub SetConn()
        Try

            Me.ConnString = "Data Source=|DataDirectory|\data\ShinsaFormMasterdata.sdf;Password=YOUR_DB_PASSWORD;Persist Security Info=True"
            If OpenConn() = False Then Throw New System.Exception

        Catch ex As Exception
            Me.ErrMsg = ex.Message
        End Try

    End Sub

    Overloads Sub SetConn(ByVal strFilePath As String)
        Try

            Me.ConnString = "Data Source=" & strFilePath & ";Password=YOUR_DB_PASSWORD;Persist Security Info=True"
            If OpenConn() = False Then Throw New System.Exception

        Catch ex As Exception
            Me.ErrMsg = ex.Message
        End Try

    End Sub
End Class
