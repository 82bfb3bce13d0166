Imports System.IO
Imports Mono.Data.Sqlite

' Tests run one at a time: they share the DataDirectory of the AppDomain.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh copy of the data folder that the build makes (schema and master rows), set as the
''' DataDirectory, so that each test fills its own rows.
''' </summary>
Public Module TestDb

    Public Function NewDataFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "shinsa-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "data"))
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"), "*.sdf")
            File.Copy(f, Path.Combine(dir, "data", Path.GetFileName(f)))
        Next
        AppDomain.CurrentDomain.SetData("DataDirectory", dir)
        Return dir
    End Function

    ''' <summary>Runs SQL on one of the data files (name without .sdf) of the current folder.</summary>
    Public Sub Exec(ByVal database As String, ByVal sql As String)
        Dim file As String = Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), "data", database & ".sdf")
        Using conn As New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
            conn.Open()
            Using cmd As New SqliteCommand(sql, conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Module
