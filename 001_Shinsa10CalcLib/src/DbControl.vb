''' <summary>
''' 計算ライブラリのデータベース読み出し。002 の DbUser / DbPosition と同じ接続先を開き、
''' 結果を返すたびに閉じる。
''' </summary>
Public Class DbControl

    Private Const UserConnString As String = "Data Source=|DataDirectory|\data\ShinsaFormUserdata.sdf;Password=YOUR_DB_PASSWORD;Persist Security Info=True"
    Private Const PositioningConnString As String = "Data Source=|DataDirectory|\data\ShinsaFormPositioningdata.sdf;Password=YOUR_DB_PASSWORD;Persist Security Info=True"

    ''' <summary>ユーザーデータの SELECT 結果の行</summary>
    Public Function SelectSQLRows(ByVal sql As String) As DataRowCollection
        Return SelectSQLTable(sql).Rows
    End Function

    ''' <summary>ユーザーデータの SELECT 結果（行がなくても列は揃う）</summary>
    Public Function SelectSQLTable(ByVal sql As String) As DataTable
        Return Fill(UserConnString, sql).Tables(0)
    End Function

    ''' <summary>ポジショニングデータの SELECT 結果（Tables(0)）</summary>
    Public Function SelectSQLtoPositioning(ByVal sql As String) As DataSet
        Return Fill(PositioningConnString, sql)
    End Function

    Private Shared Function Fill(ByVal connString As String, ByVal sql As String) As DataSet
        Dim ds As New DataSet
        Using conn As New SqlServerCe.SqlCeConnection(connString)
            conn.Open()
            Using da As New SqlServerCe.SqlCeDataAdapter(sql, conn)
                da.Fill(ds)
            End Using
        End Using
        Return ds
    End Function

End Class
