' Writes data into a prepared Excel workbook through late-bound COM automation, then hands the
' workbook to the user to save. execute starts Excel, opens the file, checks that the sheets for
' the corporate or individual layout are present, and calls one Setup routine per sheet with
' shinsaCode while advancing ProgressBar1. It then writes SoftNameVer to the introductory sheet,
' saves, shows Excel and waits on a dialog. Its Finally block closes the workbook, quits Excel and
' releases the COM references held in the fields. Option Strict Off is what allows the member
' calls on Object-typed Excel references.
Option Strict Off
Option Explicit On

Partial Public Class ShinsaFormExcelSetupReports
    Inherits ShinsaFormExeclMainForm

    Dim cc As New Shinsa10ChouhyouLib.CommonUtil

    ''' <summary>
    ''' The Excel objects are kept in fields rather than locals so the Finally block in execute can
    ''' close and release whichever of them were actually created, even when a step part-way through
    ''' throws.
    ''' </summary>
    Dim xlApp As Object
    Dim workbooks As Object
    Dim excelBook As Object
    ''' <summary>
    ''' xlSheet01 and xlSheet02 are reused by both layouts: they hold the corporate sheets in one
    ''' branch and the individual sheets in the other.
    ''' </summary>
    Dim xlSheet01 As Object
    Dim xlSheet02 As Object
    Dim xlSheet03 As Object
    Dim xlSheet04 As Object
    Dim xlSheet05 As Object
    Dim xlSheet00 As Object


    ''' <summary>
    ''' Blocks on three modal dialogs, so it must run on the UI thread. Any exception escapes to the
    ''' caller only after the Finally cleanup has run.
    ''' </summary>
    Public Sub execute(ByVal filePath As String, ByVal shinsaCode As Integer, ByVal isHoujin As Boolean)

        Dim msg As String
        msg = ""
        msg = msg & "これより Microsoft Excel を操作します。" + vbCrLf
        msg = msg & "使用中の Excel がありましたら全て終了させてください。"
        MessageBox.Show(msg, "準備", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' Lets the form repaint after the dialog closes and before Excel automation ties up the
        ' thread.
        System.Windows.Forms.Application.DoEvents()

        Try
            Try
                Try
                    'Excel起動
                    Me.xlApp = CreateObject("Excel.Application")

                    'BooksオブジェクトからBookを開く
                    Me.workbooks = Me.xlApp.Workbooks
                    Me.excelBook = Me.workbooks.Open(filePath)
                Catch ex As Exception
                    Throw ex
                End Try

                Dim ret As Boolean
                ret = True
                ' Each check is combined with And, so every listed sheet must pass. For the
                ' individual layout, the profit-and-loss and equity-change sheets must be absent,
                ' which rejects a corporate workbook opened with isHoujin False.
                If isHoujin = True Then
                    ret = ret And IsExistSheet(Me.excelBook, My.Resources.SheetName01_KeieiJoukyouBunsekiShinseiSho_Houjin)
                    ret = ret And IsExistSheet(Me.excelBook, My.Resources.SheetName02_TaishakuTaishouHyou)
                    ret = ret And IsExistSheet(Me.excelBook, My.Resources.SheetName03_SonekiKeisanSho)
                    ret = ret And IsExistSheet(Me.excelBook, My.Resources.SheetName04_KabunushiShihonTouHendouKeisanSho)
                    ret = ret And IsExistSheet(Me.excelBook, My.Resources.SheetName07_Tyukihyo)
                Else
                    ret = ret And IsExistSheet(Me.excelBook, My.Resources.SheetName05_KeieiJoukyouBunsekiShinseiSho_Kojin)
                    ret = ret And IsExistSheet(Me.excelBook, My.Resources.SheetName06_ZaimuShoHyou)
                    ret = ret And Not IsExistSheet(Me.excelBook, My.Resources.SheetName03_SonekiKeisanSho)
                    ret = ret And Not IsExistSheet(Me.excelBook, My.Resources.SheetName04_KabunushiShihonTouHendouKeisanSho)
                End If
                If ret = False Then
                    MessageBox.Show("ワークシートのフォーマットが正しくありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Saves even on a format mismatch, and Return still passes through the Finally
                    ' block, which closes Excel.
                    Me.excelBook.Save()
                    Return
                End If

                Me.ProgressBar1.Visible = True

                ' Maximum equals the number of sheets written in the branch, 5 or 2, and Value is
                ' set after each Setup call, so the bar reaches full only when the last sheet is
                ' done.
                If isHoujin = True Then
                    Me.ProgressBar1.Maximum = 5

                    Me.xlSheet01 = Me.excelBook.Worksheets(My.Resources.SheetName01_KeieiJoukyouBunsekiShinseiSho_Houjin)
                    Call SetupKeieiJoukyouBunsekiShinseiShoHoujin(shinsaCode, Me.xlSheet01)
                    Me.ProgressBar1.Value = 1

                    Me.xlSheet02 = Me.excelBook.Worksheets(My.Resources.SheetName02_TaishakuTaishouHyou)
                    Call SetupTaishakuTaishouHyou(shinsaCode, Me.xlSheet02)
                    Me.ProgressBar1.Value = 2

                    Me.xlSheet03 = Me.excelBook.Worksheets(My.Resources.SheetName03_SonekiKeisanSho)
                    Call SetupSouekiKeisanSho(shinsaCode, Me.xlSheet03)
                    Me.ProgressBar1.Value = 3

                    Me.xlSheet04 = Me.excelBook.Worksheets(My.Resources.SheetName04_KabunushiShihonTouHendouKeisanSho)
                    Call SetupKabunushiShihonTouHendouKeisanSho(shinsaCode, Me.xlSheet04)
                    Me.ProgressBar1.Value = 4

                    Me.xlSheet05 = Me.excelBook.Worksheets(My.Resources.SheetName07_Tyukihyo)
                    Call SetupTyukiHyo(shinsaCode, Me.xlSheet05)
                    Me.ProgressBar1.Value = 5
                Else
                    Me.ProgressBar1.Maximum = 2

                    Me.xlSheet01 = Me.excelBook.Worksheets(My.Resources.SheetName05_KeieiJoukyouBunsekiShinseiSho_Kojin)
                    Call SetupKeieiJoukyouBunsekiShinseiShoKojin(shinsaCode, Me.xlSheet01)
                    Me.ProgressBar1.Value = 1

                    Me.xlSheet02 = Me.excelBook.Worksheets(My.Resources.SheetName06_ZaimuShoHyou)
                    Call SetupZaimuShoHyou(shinsaCode, Me.xlSheet02)
                    Me.ProgressBar1.Value = 2
                End If

                Dim strSoftNameVer As String
                strSoftNameVer = Me.SoftNameVer & "／(株) サンプル商会"
                ' Runs for both layouts, so the introductory sheet must exist in every workbook.
                ' IsExistSheet does not check for it, and a missing sheet throws here.
                Me.xlSheet00 = Me.excelBook.Worksheets(My.Resources.SheetNameHajimeni)
                Call Me.SetCellValue(Me.xlSheet00, My.Resources.S00_SoftVer, Me.SoftNameVer)

                ' The workbook is saved before Excel is shown, so the data is on disk even if the
                ' user never presses save.
                Me.excelBook.Save()

                Application.DoEvents()
                msg = ""
                msg = msg & "書き込みが完了しました。" + vbCrLf
                msg = msg & "Microsoft Excel の画面を表示しますので、Excel の保存ボタンを押してください。"
                MessageBox.Show(msg, "書き込み完了", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Excel stays hidden until this point. The window is restored from minimized or
                ' maximized (-4143), made visible and placed at 400 by 400 near the top-left
                ' corner.
                With Me.xlApp.Application
                    .WindowState = -4143 'xlNormal
                    .Visible = True
                    .Width = 400
                    .Height = 400
                    .Top = 10
                    .Left = 10
                End With
                Application.DoEvents()
                msg = ""
                msg = msg & "Excel の保存ボタンを押した後、このメッセージを閉じてください。" + vbCrLf
                msg = msg & "Excel のウィンドウはそのまま表示させておいてください。" + vbCrLf
                msg = msg & "このメッセージを閉じる同時に Excel のウィンドウも閉じるようになっています。"
                ' The method waits here. When the user closes this dialog, the Finally block
                ' closes the workbook and quits Excel.
                MessageBox.Show(msg, "保存しましたか？", MessageBoxButtons.OK, MessageBoxIcon.Question)

            Catch ex As Exception
                Throw ex
            End Try
        Finally
            'Excelを保存していなくてもクローズ
            Me.ProgressBar1.Visible = False
            ' Close and Quit run before the references are released, because the calls need live
            ' objects.
            If Me.excelBook IsNot Nothing Then Me.excelBook.Close()
            If Me.xlApp IsNot Nothing Then Me.xlApp.Quit()
            If Me.xlSheet01 IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(Me.xlSheet01) Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.xlSheet01)
            End If
            If Me.xlSheet02 IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(Me.xlSheet02) Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.xlSheet02)
            End If
            If Me.xlSheet03 IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(Me.xlSheet03) Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.xlSheet03)
            End If
            If Me.xlSheet04 IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(Me.xlSheet04) Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.xlSheet04)
            End If
            If Me.xlSheet05 IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(Me.xlSheet05) Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.xlSheet05)
            End If
            If Me.excelBook IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(Me.excelBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.excelBook)
            If Me.workbooks IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(Me.workbooks) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.workbooks)
            If Me.xlApp IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(Me.xlApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.xlApp)
        End Try

    End Sub
    ''' <summary>
    ''' Returns "" only when all three parts are Nothing. Otherwise each part is padded to two
    ''' digits, and a Nothing part adds nothing: ("24","5","9") gives "240509", and
    ''' (Nothing,"5","9") gives "0509".
    ''' </summary>
    Private Function joinYMD(ByVal y As String, ByVal m As String, ByVal d As String) As String
        If Not (y Is Nothing And m Is Nothing And d Is Nothing) Then
            Return Me.leftZero(y, 2) + Me.leftZero(m, 2) + Me.leftZero(d, 2)
        Else
            Return ""
        End If
    End Function
    Private Function leftZero(ByVal val As String, ByVal count As Integer) As String
        If val Is Nothing Then Return ""
        ' PadLeft only pads and never truncates, so "5" becomes "05" while "2024" stays "2024".
        Return val.PadLeft(count, "0"c)
    End Function
    ''' <summary>
    ''' The number's decimal text is padded the same way: 7 gives "07", and -5 stays "-5" because it
    ''' is already two characters long.
    ''' </summary>
    Private Function leftZero(ByVal val As Short, ByVal count As Integer) As String
        Return Me.leftZero(val.ToString, count)
    End Function
    Private Function leftZero(ByVal val As Integer, ByVal count As Integer) As String
        Return Me.leftZero(val.ToString, count)
    End Function

    ''' <summary>
    ''' Matches sheet names exactly and case-sensitively, walking the 1-based Worksheets collection.
    ''' The result comes back as a boxed Boolean.
    ''' </summary>
    Private Function IsExistSheet(ByVal excelBook As Object, ByVal sheetName As String) As Object
        Dim xlSheets As Object
        xlSheets = excelBook.worksheets
        Dim myIndex, xlSheet
        For myIndex = 1 To xlSheets.Count
            xlSheet = excelBook.worksheets(myIndex)
            ' Each sheet object is released before moving on or returning, so the scan does not
            ' leave sheet references alive inside Excel.
            If xlSheet.Name = sheetName Then
                If System.Runtime.InteropServices.Marshal.IsComObject(xlSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheet)
                xlSheet = Nothing
                Return True
            End If
            If System.Runtime.InteropServices.Marshal.IsComObject(xlSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheet)
            xlSheet = Nothing
        Next
        If System.Runtime.InteropServices.Marshal.IsComObject(xlSheets) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheets)
        xlSheets = Nothing

        Return False
    End Function
    Private Sub SetCellValue(ByVal sheet As Object, ByVal rg As String, _
    ByVal val As String)
        Dim Cell As Object

        ' The Range lookup is outside the Try, so an invalid address throws to the caller, while a
        ' failed value assignment is silently ignored.
        Cell = sheet.range(rg)
        Try
            Cell.value = val
        Catch ex As Exception
            'NOP
        End Try
        If System.Runtime.InteropServices.Marshal.IsComObject(Cell) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Cell)
        Cell = Nothing
    End Sub
    Private Sub SetCellValue(ByVal sheet As Object, ByVal rg As String, _
    ByVal val As Long)
        ' Numbers are written as their decimal text through the String overload.
        SetCellValue(sheet, rg, val.ToString())
    End Sub
    Private Sub SetCellValue(ByVal sheet As Object, ByVal rg As String, _
    ByVal val As Short)
        SetCellValue(sheet, rg, val.ToString())
    End Sub
    ''' <summary>
    ''' Returns True only for a non-empty string. An empty string writes nothing and returns False,
    ''' which leaves the cell's existing content in place. A Nothing value or a bad range throws, is
    ''' caught here, and also gives False.
    ''' </summary>
    Private Function SetCellLabelValue(ByVal sheet As Object, ByVal rg As String, _
    ByVal val As String) As Boolean
        Dim result As Boolean
        result = False
        Try
            If val.Length > 0 Then
                SetCellValue(sheet, rg, val)
                result = True
            End If
        Catch ex As Exception
        End Try

        Return result
    End Function
    Private Sub SetCellClear(ByVal sheet As Object, ByVal rg As String)
        Dim Cell As Object

        Cell = sheet.range(rg)
        ' Range.Clear removes both the contents and the formatting. With no Try here, an invalid
        ' address propagates to the caller.
        Cell.Clear()
        If System.Runtime.InteropServices.Marshal.IsComObject(Cell) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Cell)
        Cell = Nothing
    End Sub

End Class
