' Fills an Excel copy of the construction-history template with the caller-supplied page data,
' writing one sheet per page, and saves it to the desktop. The caller sets AppName, intMaxPageNo
' and PrintData before the form is used, and the load handler puts AppName into the caption.
' Button1 runs Exec, which copies the template and opens the copy in Excel. For each page it
' clones the template sheet and writes the header cells, 13 table rows and two summary blocks,
' then saves. Excel is shut down in the Finally block whether the run succeeds or fails.
Option Strict Off
Option Explicit On

Public Class OutExcelForm

    Dim cc As BsCommon = New BsCommon

    Private _AppName As String = ""
    ''' <summary>
    ''' Number of sheets Exec produces; pages run from 1 to this value, so zero or a negative value
    ''' copies no sheets but the workbook is still saved.
    ''' </summary>
    Public intMaxPageNo As Integer
    ''' <summary>
    ''' Read by page number starting at 1, so it needs at least intMaxPageNo + 1 elements; element 0
    ''' is never read.
    ''' </summary>
    Public PrintData() As ChouhyouStruct.StruPrintOutData

    ''' <summary>
    ''' Becomes the form caption at load, and through Me.Text the title of every message box Exec
    ''' shows.
    ''' </summary>
    Public Property AppName() As String
        Get
            Return _AppName
        End Get
        Set(ByVal value As String)
            _AppName = value
        End Set
    End Property

    Private Sub OutExcelForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.AppName
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub Exec()
        Dim objExcel As ExecLib = New ExecLib
        Dim fs As BsFile
        Dim dirs As ChouhyouStruct

        fs = New BsFile
        dirs = New ChouhyouStruct()

        '工事経歴表座標
        '表の各行での基本開始行位置
        Dim DefRangeStartRow() As Integer = New Integer(13) {0, 9, 11, 13, 15, 17, 19, 21, 23, 25, 27, 29, 31, 33}

        Try

            Dim strSrcPath As String
            ' The template is located next to the executable, under the file name that
            ' ChouhyouStruct maps to the Excel construction-history type.
            strSrcPath = System.Windows.Forms.Application.StartupPath + "\" + dirs.GetChouhyouTypeToReportFileName(ChouhyouStruct.ChouhyouType.C_ExcelKoujiKeirekisho)

            Dim strDestPath As String
            ' The name starts with today's date in yyyyMMdd form, so every run on the same day
            ' targets the same desktop file.
            strDestPath = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\" + Format(Now, "yyyyMMdd") + "工事経歴書.xls"

            ' A failure while copying, starting Excel or opening the book is raised as an
            ' exception carrying the helper's ErrMsg, so it reaches the message box in Catch.
            If fs.CopyFile(strSrcPath, strDestPath) = True Then
                If objExcel.StartExcel() = False Then
                    Throw New Exception(objExcel.ErrMsg)
                End If
                If objExcel.OpenBook(strDestPath) = False Then
                    Throw New Exception(objExcel.ErrMsg)
                End If
            Else
                Throw New Exception(fs.ErrMsg)
            End If

            ' Excel stays visible while the cells are filled and is hidden again after saving.
            objExcel.ExcelVisible = True

            'テンプレートシートをコピー
            Dim intPageNo As Integer
            For intPageNo = 1 To intMaxPageNo

                objExcel.CopySheet("様式第二号", "Page" & intPageNo) '格納シートは最後尾

                Dim koujiKeirekisho As Cls工事経歴書.StruPrintData
                koujiKeirekisho = PrintData(intPageNo).KoujiKeirekisho


                Dim cnt As Integer
                Dim SakuseiNinzuu As String

                ' SetData takes no address and writes into whichever cell was last selected, so
                ' each SelectCell must come directly before its SetData, and this new sheet must
                ' be selected first.
                objExcel.SelectSheet("Page" & intPageNo)

                '「H4」 工種
                objExcel.SelectCell("H4")
                objExcel.SetData(koujiKeirekisho.Kousyu)

                '「R4」 （税込))　（税抜)
                objExcel.SelectCell("R4")

                ' Only whether Zeikomi is empty matters: any text selects the tax-inclusive label,
                ' empty text the tax-exclusive one, and the value itself is never written.
                If koujiKeirekisho.Zeikomi.Length > 0 Then
                    objExcel.SetData("（税込）")
                Else
                    objExcel.SetData("（税抜）")
                End If

                'うち、
                SakuseiNinzuu = "うち、"

                ' Each of the three flags adds a line feed and then a ○ line if the flag is
                ' non-empty or a × line if it is empty. For example, Uchi1 = "1" with the other
                ' two empty gives うち、 followed by ○ＰＣ, ×法面処理 and ×鋼橋上部 on separate lines.
                If koujiKeirekisho.Uchi1.Length > 0 Then
                    SakuseiNinzuu = SakuseiNinzuu + Chr(10) + "　○ＰＣ"
                Else
                    SakuseiNinzuu = SakuseiNinzuu + Chr(10) + "　×ＰＣ"
                End If
                If koujiKeirekisho.Uchi2.Length > 0 Then
                    SakuseiNinzuu = SakuseiNinzuu + Chr(10) + "　○法面処理"
                Else
                    SakuseiNinzuu = SakuseiNinzuu + Chr(10) + "　×法面処理"
                End If
                If koujiKeirekisho.Uchi3.Length > 0 Then
                    SakuseiNinzuu = SakuseiNinzuu + Chr(10) + "　○鋼橋上部"
                Else
                    SakuseiNinzuu = SakuseiNinzuu + Chr(10) + "　×鋼橋上部"
                End If
                objExcel.SelectCell("AA7")
                objExcel.SetData(SakuseiNinzuu)

                ' Table1 rows 1 to 13 map through DefRangeStartRow to sheet rows 9, 11, … 33, two
                ' rows apart, with index 0 unused. For example, cnt = 3 writes on row 13.
                For cnt = 1 To 13
                    Dim rangeStartRow As Integer
                    '実行するRow開始位置  
                    rangeStartRow = DefRangeStartRow(cnt)

                    Dim strArray() As String
                    Dim strYYYY As String
                    Dim strMM As String
                    Dim strDD As String

                    '「C」 注文者
                    objExcel.SelectCell("C" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).ChuumonshaName)

                    '「G」 元請下請
                    objExcel.SelectCell("G" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).MotoukeShitauke)

                    '「I」 JV
                    objExcel.SelectCell("I" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).JV)

                    '「K」 工事名
                    objExcel.SelectCell("K" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).Koujimei)

                    '「P」 工事現場
                    objExcel.SelectCell("P" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).Koujigenba)

                    '「T」 配置技術者名
                    objExcel.SelectCell("T" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).HaitiGijutushaName)

                    '「U」 配置技術者（主任技術者）
                    objExcel.SelectCell("U" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).HaitiGijutushaShunin)

                    '「V」 配置技術者（監理技術者）
                    objExcel.SelectCell("V" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).HaitiGijutushaKanri)

                    '「X」 請負金額
                    objExcel.SelectCell("X" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).UkeoiKingaku)

                    '「AA」 請負金額内訳
                    objExcel.SelectCell("AA" & rangeStartRow)
                    objExcel.SetData(koujiKeirekisho.Table1(cnt).KingakuUtiwake)

                    ' Reset for each row so that no date parts carry over from the previous row.
                    strYYYY = ""
                    strMM = ""
                    strDD = ""
                    '「AD」 着工日 年
                    If InStr(koujiKeirekisho.Table1(cnt).Chakkoubi, "年") > 0 Then
                        strArray = koujiKeirekisho.Table1(cnt).Chakkoubi.Split("年")
                        strYYYY = strArray(0).Substring(0, 2)
                        strMM = strArray(0).Substring(2)
                        strDD = strArray(1).Replace("月", "")
                    Else
                        strYYYY = ""
                        strMM = ""
                        strDD = ""
                    End If
                    objExcel.SelectCell("AD" & rangeStartRow)
                    objExcel.SetData(strYYYY)

                    '「AE」 着工日 月
                    objExcel.SelectCell("AE" & rangeStartRow)
                    objExcel.SetData(strMM)

                    '「AG」 着工日 日
                    objExcel.SelectCell("AG" & rangeStartRow)
                    objExcel.SetData(strDD)

                    '「AI」 完成日 年
                    If InStr(koujiKeirekisho.Table1(cnt).Kanseibi, "年") > 0 Then
                        strArray = koujiKeirekisho.Table1(cnt).Kanseibi.Split("年")
                        strYYYY = strArray(0).Substring(0, 2)
                        strMM = strArray(0).Substring(2)
                        strDD = strArray(1).Replace("月", "")
                    Else
                        strYYYY = ""
                        strMM = ""
                        strDD = ""
                    End If
                    objExcel.SelectCell("AI" & rangeStartRow)
                    objExcel.SetData(strYYYY)

                    '「AJ」 完成日 月
                    objExcel.SelectCell("AJ" & rangeStartRow)
                    objExcel.SetData(strMM)
                    '「AL」 完成日 日
                    objExcel.SelectCell("AL" & rangeStartRow)
                    objExcel.SetData(strDD)

                Next

                '「V」 件数
                objExcel.SelectCell("V36")
                ' The Table2 summary goes on rows 36 and 37, and Table3 uses the same columns on
                ' rows 39 and 40.
                objExcel.SetData(koujiKeirekisho.Table2.Kensuu)

                '「X」 請負金額
                objExcel.SelectCell("X36")
                objExcel.SetData(koujiKeirekisho.Table2.UkeoiKingaku)

                '「AA」 請負金額内訳
                objExcel.SelectCell("AA36")
                objExcel.SetData(koujiKeirekisho.Table2.KingakuUtiwake)

                '「AD」 元請 工事1
                objExcel.SelectCell("AD37")
                objExcel.SetData(koujiKeirekisho.Table2.MotoukeKouji1)

                '「AJ」 元請 工事2
                objExcel.SelectCell("AJ37")
                objExcel.SetData(koujiKeirekisho.Table2.MotoukeKouji2)

                '「V」 件数
                objExcel.SelectCell("V39")
                objExcel.SetData(koujiKeirekisho.Table3.Kensuu)

                '「X」 請負金額
                objExcel.SelectCell("X39")
                objExcel.SetData(koujiKeirekisho.Table3.UkeoiKingaku)

                '「AA」 請負金額内訳
                objExcel.SelectCell("AA39")
                objExcel.SetData(koujiKeirekisho.Table3.KingakuUtiwake)

                '「AD」 元請 工事1
                objExcel.SelectCell("AD40")
                objExcel.SetData(koujiKeirekisho.Table3.MotoukeKouji1)

                '「AJ」 工事2
                objExcel.SelectCell("AJ40")
                objExcel.SetData(koujiKeirekisho.Table3.MotoukeKouji2)

            Next

            ' Saves the desktop copy opened earlier; the template itself is never opened.
            objExcel.SaveBook()
            objExcel.ExcelVisible = False

            ' Shown only when every page was written and the book was saved.
            MsgBox("出力が完了しました。", MsgBoxStyle.OkOnly, Me.Text)


        Catch ex As Exception
            ' Any exception, from the helpers or from parsing, ends the run before SaveBook, so
            ' the copy on the desktop is left unsaved.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Me.Text)
        Finally
            ' Runs on success and on failure, including when StartExcel itself failed, so Excel is
            ' always asked to shut down.
            objExcel.EndExcel()

            objExcel = Nothing
            dirs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without exporting anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The export runs on the UI thread, so the form does not respond until Exec returns.
        Call Exec()

    End Sub
End Class
