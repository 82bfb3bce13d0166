''' <summary>
''' Sets ConnString to the user database file under the data directory and opens it. Failures are
''' recorded in ErrMsg.
''' </summary>
Public Class DbUser
    Inherits BsSqlSrvCe

    Overrides Sub SetConn()
        Try

            Me.ConnString = "Data Source=|DataDirectory|\data\ShinsaFormUserdata.sdf;Password=YOUR_DB_PASSWORD;Persist Security Info=True"
            If OpenConn() = False Then Throw New System.Exception

        Catch ex As Exception
            Me.ErrMsg = ex.Message
        End Try

    End Sub

End Class
