' Starts external programs in one of two ways: fire-and-forget through the shell, or modally,
' disabling a parent form and pumping its messages until the child process exits. Either way, a
' failure shows a critical message box titled with the product name and returns False.
Imports System.Windows.Forms

Public Module ShellTools

    ''' <summary>
    ''' プログラムを実行する。
    ''' 戻り値には正常に実行されたかの成否が返される。
    ''' </summary>
    ''' <param name="task"></param>
    ''' <returns>trueは正常に実行。falseは実行に失敗したことを表す</returns>
    Public Function ShellExecute(ByVal task As String) As Boolean
        Dim ret As Boolean = False
        Try
            ' Process.Start with a single string goes through the shell, so documents and URLs
            ' open as well; disposing releases only the handle, and the started program keeps
            ' running.
            Using started As Process = System.Diagnostics.Process.Start(task)
            End Using
            ret = True

        Catch ex As Exception
            MsgBox(task & "の処理に失敗しました", MsgBoxStyle.Critical, Application.ProductName)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' 外部プログラムをモーダルに実行する
    ''' </summary>
    ''' <param name="task"></param>
    ''' <param name="oya">このプログラムがモーダルに起動されている事を示す親のフォーム</param>
    ''' <param name="hikisu">起動するプログラムに渡す引数</param>
    ''' <returns>trueは正常に実行。falseは実行に失敗したことを表す</returns>
    Public Function ShellExecuteModal(ByVal task As String, ByVal oya As Form, Optional ByVal hikisu As String = "") As Boolean
        Dim ret As Boolean = False

        Dim proc As New Process()
        Dim runExited As Boolean = False
        Try
            With proc
                ' The lambda captures the local runExited, so the event flips the flag that the
                ' wait loop reads.
                AddHandler .Exited, Sub(s, e) runExited = True
                .EnableRaisingEvents = True
                ' Exited is raised on the form's thread, so the handler runs only inside
                ' Application.DoEvents below.
                .SynchronizingObject = oya
                .StartInfo.FileName = task
                .StartInfo.Arguments = hikisu

                .Start()
            End With

            ' The parent is disabled only after Start succeeds; if Start throws, Finally still
            ' re-enables it.
            oya.Enabled = False

            runExited = False
            While Not runExited
                ' Checks every 500 ms, so the method returns up to about half a second after the
                ' child exits, while DoEvents keeps the parent repainting.
                Threading.Thread.Sleep(500)
                Application.DoEvents()
            End While

            ret = True

        Catch ex As Exception
            MsgBox(task & "の処理に失敗しました", MsgBoxStyle.Critical, Application.ProductName)
        Finally
            proc.Dispose()
            ' Runs whether the launch succeeded or failed, so the parent is never left disabled.
            oya.Enabled = True
            oya.Activate()
        End Try

        Return ret
    End Function
End Module
