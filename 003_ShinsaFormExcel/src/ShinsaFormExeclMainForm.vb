' Form that exports one examination record's data into an Excel file chosen by the user. It gets
' the examination code from a host that sets ShinsaCode before showing the form, or else from the
' command line, and loads the registration record to decide between the corporate and individual
' paths. ShinsaCode, isHoujin and SoftNameVer are filled during load and read later by the export
' button. Export first runs an input check for the matching path, then hands the file path, code
' and path flag to ShinsaFormExcelSetupReports.
Imports Shinsa10ChouhyouLib
Imports System.Threading

Public Class ShinsaFormExeclMainForm

    ''' <summary>
    ''' Stays False (individual path) unless the loaded record's HoujinKojin is Houjin; it picks the
    ''' check class and is passed to execute.
    ''' </summary>
    Private isHoujin As Boolean = False

    '審査コード
    Public ShinsaCode As Integer
    'ソフト名&バージョン
    Public SoftNameVer As String = ""

    ''' <summary>
    ''' Command-line fallback: it blocks a second instance, reads and validates the code, and builds
    ''' SoftNameVer. Application.Exit followed by Exit Sub only returns to MainForm_Load, which
    ''' carries on afterwards.
    ''' </summary>
    Private Sub OldMainForm_Loadf()

        Dim mymutex As System.Threading.Mutex

        Dim Obj As New DbTableShinsaTouroku

        Dim Command As String() = System.Environment.GetCommandLineArgs()

        Try
            ' The named mutex is shared across processes, so WaitOne(0, False) returns False at
            ' once if another instance already holds it.
            mymutex = New System.Threading.Mutex(False, "ShinsaFormExcel")
            '多重起動をチェック
            If mymutex.WaitOne(0, False) = False Then
                MessageBox.Show("多重起動はできません。")
                System.Windows.Forms.Application.Exit()
                Exit Sub
            End If

            'コマンドライン引数が三つない場合は終了
            If Command.Length <> 4 Then
                ' GetCommandLineArgs puts the executable path at index 0, so a length of 4 means
                ' three arguments: index 1 is the code, index 2 the version text, and index 3 is
                ' not read here.
                System.Windows.Forms.Application.Exit()
                Exit Sub
            End If

            '審査コード
            ShinsaCode = CInt(Command(1)) '審査コード
            If Not Obj.GetData(ShinsaCode) Then
                System.Windows.Forms.Application.Exit()
                Exit Sub
            End If

            ' The version from the second argument sits between fixed text joined with ／; the
            ' export passes this string to the report object.
            SoftNameVer = "経審博士／" + Command(2) + "／(株) cymedor"

            If Obj.DataShinsaTourokuData.HoujinKojin = DbTableShinsaTouroku.eHoujinKojin.Houjin Then
                isHoujin = True
            End If

            ' Centers the form in the working area with integer division, e.g. width 1920 and form
            ' 800 give x = (1920 - 800) \ 2 = 560.
            Me.Location = New Point( _
            (System.Windows.Forms.SystemInformation.WorkingArea.Width - Me.Width) \ 2, _
            (System.Windows.Forms.SystemInformation.WorkingArea.Height - Me.Height) \ 2)


        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
            System.Windows.Forms.Application.Exit()
        Finally
            Obj = Nothing
            mymutex = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' A ShinsaCode of 0 means no host set it, so the command-line path runs first; the record is
    ''' then loaded again either way.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ホスト（ExecFormLoad）から審査コードが渡されていなければ、コマンドライン引数で起動
        If ShinsaCode = 0 Then OldMainForm_Loadf()

        Dim Obj As New DbTableShinsaTouroku

        Try
            If Obj.GetData(ShinsaCode) = False Then
                Me.Close()
            End If

            If Obj.DataShinsaTourokuData.HoujinKojin = DbTableShinsaTouroku.eHoujinKojin.Houjin Then
                isHoujin = True
            End If


            Me.Location = New Point( _
            (System.Windows.Forms.SystemInformation.WorkingArea.Width - Me.Width) \ 2, _
            (System.Windows.Forms.SystemInformation.WorkingArea.Height - Me.Height) \ 2)


        Catch excpt As Exception
            MessageBox.Show(excpt.Message)
            Me.Close()
        Finally
            Obj = Nothing
        End Try
    End Sub

    Private Sub FileOpenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOpenButton.Click

        Dim ofd As New OpenFileDialog()

        Try
            '最初に表示されるディレクトリを指定する
            ofd.InitialDirectory = "c:\"
            'Microsoft Excelファイル(*.xls)を表示する
            ofd.Filter = "Excelファイル|*.xls"
            '最初に選択されるファイルの種類のインデックスを指定する
            'インデックスは1から始まる
            'デフォルトでは1
            ofd.FilterIndex = 0
            'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
            ofd.RestoreDirectory = True

            ' The path is copied and export enabled only on OK; cancelling keeps any earlier path.
            If ofd.ShowDialog() = DialogResult.OK Then
                '選択されたファイル名を表示する
                Me.FilePathTextBox.Text = ofd.FileName
                Me.ExportExecuteButton.Enabled = True
            End If



        Catch excpt As Exception
            Throw (excpt)
        Finally
            ofd.Dispose()
            ofd = Nothing
        End Try

    End Sub

    Private Sub ExportExecuteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportExecuteButton.Click

        Dim Errflg As Boolean = False

        '●● 入力チェック

        If isHoujin Then
            Dim Obj As New CiicExcelOutCheck
            ' CheckSum returns True when an input error is found, which stops the export below.
            Errflg = Obj.CheckSum(ShinsaCode, False, False)
        Else
            Dim ObjKojin As New CiicExcelOutCheckKojin
            Errflg = ObjKojin.CheckSum(ShinsaCode, False, False)
        End If

        If Errflg Then
            MessageBox.Show("入力エラーが見つかりました。「財務諸表入力」にて修正してください。")
            Exit Sub
        End If

        Dim objReports As New ShinsaFormExcelSetupReports

        ' Keeps the original caption so Finally can restore it after the temporary progress text.
        Dim execcookie As String = Me.ExportExecuteButton.Text

        Me.ExportExecuteButton.Text = "処理中です。しばらくお待ち下さい..."

        ' execute runs on the UI thread, so disabling the form blocks repeat clicks until Finally
        ' re-enables it, even after an exception.
        Me.Enabled = False 'フォーム操作を無効にする



        Try

            objReports.SoftNameVer = SoftNameVer
            objReports.execute(Me.FilePathTextBox.Text, ShinsaCode, isHoujin)


        Catch excpt As Exception
            ' Export failures are shown to the user here instead of being thrown further.
            MessageBox.Show(excpt.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            objReports = Nothing
            Me.Enabled = True
            Me.ExportExecuteButton.Text = execcookie
            execcookie = Nothing

        End Try

    End Sub

    Private Sub CloseMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseMe.Click
        Me.Close()
    End Sub
End Class
