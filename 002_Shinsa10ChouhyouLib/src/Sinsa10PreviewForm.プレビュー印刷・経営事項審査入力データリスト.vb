' A print preview form that lays out each page of the PrintData array through PrintControl1 onto
' PrintDocument1, for the preview control and for the printer. The Load handler sizes the page
' range controls from UBound(PrintData) and attaches the document to the preview control and the
' print dialog. Each PrintPage event advances the shared counter intPageNumber, opens that page's
' layout file and picks a SetRep filler by the page's chouhyou type. The filler then fills the
' fields that PrintControl1 draws. Because preview and printing both move the same counter, every
' print path resets it to 0 before calling Print. Simulation mode swaps in forecast layout files
' and forecast fillers for four report types.
Imports Shinsa10ChouhyouLib.ChouhyouStruct

Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

    '印刷データを保持する変数

#Region " プロパティ "

    ''' <summary>
    ''' When true, PrintPage rewrites each drawn page's ReportFileName through
    ''' ConvertChouhyouTypeToReportFileName. It also picks the forecast filler for the
    ''' evaluation-score list, the input data lists and the overall rating notice.
    ''' </summary>
    Public Property IsSimulationMode() As Boolean
        Get
            Return _IsSimulatonMode
        End Get
        Set(ByVal value As Boolean)
            _IsSimulatonMode = value
        End Set
    End Property

    Public Property IsFiscarYearCheck() As Boolean
        Get
            Return _IsFscalYearCheck
        End Get
        Set(ByVal value As Boolean)
            _IsFscalYearCheck = value
        End Set
    End Property

    Public Property AppName() As String
        Get
            Return _AppName
        End Get
        Set(ByVal value As String)
            _AppName = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' ロード処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub Sinsa10PreviewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Landscape is applied to the default page settings before the document is attached below,
        ' so every preview and printed page gets that orientation.
        PrintDocument1.DefaultPageSettings.Landscape = Landscape

        ' PrintPage increments before it reads, so starting at 0 makes the first rendered page at
        ' least page 1.
        intPageNumber = 0

        ' Pages are numbered 1 to UBound, so element 0 of PrintData is never printed. For example,
        ' an array with elements 0 to 5 gives five pages.
        intMaxPageNumber = UBound(PrintData)
        PageNo = 1

        ' Capping both spinners at the last page keeps the From/To range within PrintData. This
        ' needs UBound to be at least 1, since Value is set to 1 just below and must not exceed
        ' Maximum.
        Me.NumericUpDownFromPage.Maximum = intMaxPageNumber
        Me.NumericUpDownToPage.Maximum = intMaxPageNumber

        Me.NumericUpDownFromPage.Value = 1
        Me.NumericUpDownToPage.Value = intMaxPageNumber

        ' Attaching the document makes the preview control render it by raising PrintPage, which
        ' runs off the counter prepared above.
        PrintPreviewControl1.Document = PrintDocument1

        ' The dialog shares the same PrintDocument, so printing from it goes through the same
        ' PrintPage handler. The From/To values copied here only prefill the dialog.
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.PrinterSettings.FromPage = Me.NumericUpDownFromPage.Value
        PrintDialog1.PrinterSettings.ToPage = Me.NumericUpDownToPage.Value

        ' Processes pending window messages so the preview can start rendering before Load
        ' returns.
        Application.DoEvents()

    End Sub

#Region "ボタン動作処理"

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' PageNo counts from 1, while StartPage is a zero-based index into the pages the preview
    ''' rendered, which begin at the From page, hence the minus one. PageNo never drops below 1.
    ''' </summary>
    Private Sub ButtonPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevPage.Click
        If PageNo > 1 Then
            PageNo -= 1
        End If
        PrintPreviewControl1.StartPage = PageNo - 1
    End Sub

    ''' <summary>
    ''' Stops at intMaxPageNumber. As in the previous-page button, PageNo minus one becomes the
    ''' zero-based StartPage.
    ''' </summary>
    Private Sub ButtonNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextPage.Click
        If PageNo < intMaxPageNumber Then
            PageNo += 1
        End If
        PrintPreviewControl1.StartPage = PageNo - 1
    End Sub

    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ' The preview pass has already moved the shared counter forward. Resetting it makes the
        ' print pass start again from the From page.
        intPageNumber = 0
        ' Mono's PrintPreviewControl leaves its preview controller on the document: print through the printer's.
        PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController()
        ' Print raises PrintPage once per page until HasMorePages comes back false. The form
        ' closes as soon as that run returns.
        PrintDocument1.Print()
        Me.Close()
    End Sub


    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' The track bar value is read as a percentage: 100 gives a zoom of 1.0 and 50 gives 0.5.
        PrintPreviewControl1.Zoom = TrackBar1.Value * 0.01
    End Sub

    ''' <summary>
    ''' ページ設定処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub ButtonPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPageSetting.Click

        Dim res As DialogResult

        ' Same reset as the print button, and the page count is read again from PrintData, so this
        ' print pass also starts at the From page.
        intPageNumber = 0
        intMaxPageNumber = UBound(PrintData)

        ' These values only prefill the dialog. PrintPage reads the range from the NumericUpDown
        ' controls, so a range changed inside the dialog does not change which pages print.
        PrintDialog1.PrinterSettings.FromPage = Me.NumericUpDownFromPage.Value
        PrintDialog1.PrinterSettings.ToPage = Me.NumericUpDownToPage.Value

        res = PrintDialog1.ShowDialog()
        ' Only OK prints; Cancel does nothing. Unlike the print button, the form stays open after
        ' printing.
        If res = System.Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき
            'PrintDocument1を印刷する
            PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController()
            PrintDocument1.Print()
        End If

    End Sub

#End Region



    ''' <summary>
    ''' Maps four input-list and notice layout paths to their forecast layouts and returns any other
    ''' path unchanged. For example, "report\2011激変緩和評点一覧.rpr" becomes "report\2011激変緩和評点予想表.rpr".
    ''' The forecast paths are not case labels themselves, so applying the mapping twice gives the
    ''' same result as applying it once.
    ''' </summary>
    Public Function ConvertChouhyouTypeToReportFileName(ByVal path As String) As String

        Dim retStr As String = path


        Select Case path

            Case "report\2012経営事項審査入力データリスト.rpr"
                retStr = "report\2012経営事項審査予想データリスト.rpr"

            Case "report\2012連結経営事項審査入力データリスト.rpr"
                retStr = "report\2012連結経営事項審査予想データリスト.rpr"

            Case "report\2011激変緩和評点一覧.rpr"
                retStr = "report\2011激変緩和評点予想表.rpr"


            Case "report\2021総合評定値通知書.rpr"
                retStr = "report\2021総合評定値予想通知書.rpr"
        End Select

        Return retStr

    End Function


#Region "プレビュー印刷"

    ''' <summary>
    ''' プレビュー画面に印刷を行うイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        '① 印刷帳票設定の１ページ分を取得する。

        Dim g1 As System.Drawing.Graphics
        ' All four Graphics variables end up holding the same page Graphics from e. The fillers
        ' that take several of them therefore draw on one surface.
        Dim g2 As System.Drawing.Graphics
        Dim g3 As System.Drawing.Graphics
        Dim g4 As System.Drawing.Graphics

        Try

            g1 = e.Graphics()

            g2 = e.Graphics()
            g3 = e.Graphics()
            g4 = e.Graphics()

            ' Always advances at least once, then keeps going until the From page is reached. For
            ' example, with the counter at 0 and From at 3, it steps to 1, 2, then 3. On later
            ' pages the counter is already at or past From, so it moves by exactly one.
            Do
                intPageNumber += 1
                If intPageNumber >= CInt(NumericUpDownFromPage.Value) Then Exit Do
            Loop

            ' Past the last page the counter wraps to 1. For example, with 5 pages and the counter
            ' at 6 it becomes 1, which is then skipped by the range test below when From is above
            ' 1.
            If intPageNumber > intMaxPageNumber Then
                intPageNumber = 1
            End If

            ' Only pages inside From..To are laid out and drawn. A page outside the range leaves
            ' the sheet blank but still advances the counter.
            If (intPageNumber >= NumericUpDownFromPage.Value) And (intPageNumber <= NumericUpDownToPage.Value) Then


                ' The rewrite is stored back into PrintData, so later passes see the forecast
                ' path. Because the mapping leaves forecast paths as they are, rendering again for
                ' print changes nothing further.
                If IsSimulationMode Then
                    PrintData(intPageNumber).ReportFileName = ConvertChouhyouTypeToReportFileName(PrintData(intPageNumber).ReportFileName)
                End If


                ' The layout is loaded from a path relative to the program's startup folder. It
                ' must be opened before the filler runs, because the filler writes into the opened
                ' layout's fields.
                PrintControl1.OpenFile(System.Windows.Forms.Application.StartupPath & "\" & PrintData(intPageNumber).ReportFileName)

                ' Each SetRep filler reads PrintData at the current counter and sets fields on the
                ' loaded layout. The chart types also receive the page Graphics. A type with no
                ' case here is drawn as the layout file alone.
                Select Case PrintData(intPageNumber).IntChouhyouType

                    Case ChouhyouType.C_GekihenKanwaHyoutenItiran
                        If IsSimulationMode Then
                            SetRep激変緩和評点予想()
                        Else

                            SetRep激変緩和評点一覧()
                        End If

                    Case ChouhyouType.C_GijutuShokuinMeibo
                        SetRep技術職員名簿()
                    Case ChouhyouType.C_GijutuShokuinMeiboShiga
                        SetRep滋賀県版_技術職員名簿()
                    Case ChouhyouType.C_GijutuShokuinMeiboShousai
                        SetRep技術職員名簿詳細()
                    Case ChouhyouType.C_HoujinSonekiKeisansho1
                        SetRep法人_損益計算書1()
                    Case ChouhyouType.C_HoujinSonekiKeisansho2
                        SetRep法人_損益計算書2()
                    Case ChouhyouType.C_HoujinTaishakuTaishouHyou1
                        SetRep法人_貸借対照表1()
                    Case ChouhyouType.C_HoujinTaishakuTaishouHyou2
                        SetRep法人_貸借対照表2()
                    Case ChouhyouType.C_HoujinTaishakuTaishouHyou3
                        SetRep法人_貸借対照表3()
                    Case ChouhyouType.C_HoujinTaishakuTaishouHyou4
                        SetRep法人_貸借対照表4()
                    Case ChouhyouType.C_KabunusiShihonHendouKeisansho
                        SetRep株主資本等変動計算書()
                    Case ChouhyouType.C_KansangonoZaimuShohyou1
                        SetRep換算後の財務諸表1()
                    Case ChouhyouType.C_KansangonoZaimuShohyou2
                        SetRep換算後の財務諸表2()
                    Case ChouhyouType.C_KanseiKoujiGenkaHoukoku
                        SetRep完成工事原価報告書()
                    Case ChouhyouType.C_RenketuKeieijikouShinsaNyuuryokuDataList
                        If IsSimulationMode Then
                            SetRep連結経営事項審査予想データリスト()
                        Else
                            SetRep連結経営事項審査入力データリスト()
                        End If
                    Case ChouhyouType.C_KeieijikouShinsaNyuuryokuDataList
                        If IsSimulationMode Then
                            SetRep経営事項審査予想データリスト()
                        Else

                            SetRep経営事項審査入力データリスト()
                        End If
                    Case ChouhyouType.C_KengyouJigyouUriageGenkaHoukokusho
                        SetRep兼業事業売上原価報告書()
                    Case ChouhyouType.C_KojinSonekiKeisansho1
                        SetRep個人_損益計算書1()
                    Case ChouhyouType.C_KojinSonekiKeisansho2
                        SetRep個人_損益計算書2()
                    Case ChouhyouType.C_KojinTaishakuTaishouHyou1
                        SetRep個人_貸借対照表1()
                    Case ChouhyouType.C_KojinTaishakuTaishouHyou2
                        SetRep個人_貸借対照表2()
                    Case ChouhyouType.C_SougouHyouteitiTuutisho
                        If IsSimulationMode Then
                            SetRep総合評定値予想通知書()
                        Else
                            SetRep総合評定値通知書()
                        End If

                    ' This notice variant always uses the standard notice filler, whatever the
                    ' simulation mode.
                    Case ChouhyouType.C_SougouHyouteitiTuutishoHakase10
                        SetRep総合評定値通知書()

                    Case ChouhyouType.C_SonotaShinsaKoumoku
                        SetRepその他の審査項目()
                    Case ChouhyouType.C_TyuukiHyou0
                        SetRep注記表0()
                    Case ChouhyouType.C_TyuukiHyou1
                        SetRep注記表1()
                    Case ChouhyouType.C_TyuukiHyou2
                        SetRep注記表2()
                    Case ChouhyouType.C_TyuukiHyou3
                        SetRep注記表3()
                    Case ChouhyouType.C_Ininjou
                        SetRep委任状()
                    Case ChouhyouType.C_JV
                        SetRepＪＶ評点計算結果()
                    Case ChouhyouType.C_KeizokukoyouGijutusha
                        SetRep継続雇用制度の適用を受けている技術職員名簿()
                    Case ChouhyouType.C_KeirishorinoTekisei1
                        SetRep経理処理の適正を確認した旨の書類1()
                    Case ChouhyouType.C_KeirishorinoTekisei2
                        SetRep経理処理の適正を確認した旨の書類2()
                    Case ChouhyouType.C_KeirishorinoTekisei3
                        SetRep経理処理の適正を確認した旨の書類3()
                    Case ChouhyouType.C_KeirishorinoTekisei4
                        SetRep経理処理の適正を確認した旨の書類4()
                    Case ChouhyouType.C_KeirishorinoTekisei5
                        SetRep経理処理の適正を確認した旨の書類5()
                    Case ChouhyouType.C_KeieijyoukyouBunsekiShinseisho
                        SetRep経営状況分析申請書()
                    Case ChouhyouType.C_KeieikiboHyoukaShinseisho1
                        SetRep経営規模等評価申請書1()
                    Case ChouhyouType.C_KeieikiboHyoukaShinseisho2
                        SetRep経営規模等評価申請書2()
                    Case ChouhyouType.C_KoujishuruibetuKanseikoujidaka
                        SetRep工事種類別完成工事高()
                    Case ChouhyouType.C_KoujisekoKingaku
                        SetRep工事施工金額()
                    Case ChouhyouType.C_KoujiKeirekisho
                        SetRep工事経歴書()
                    Case ChouhyouType.C_HenkouTodokedesho
                        SetRep変更届出書()

                    Case ChouhyouType.C_KeieiJoukyouChart

                        SetRep経営状況チャート(g1)

                    Case ChouhyouType.C_KeieiJoukyouShindanHyou

                        SetRep経営状況診断表(g1)

                    Case ChouhyouType.C_KeisinNoSougouShindan

                        SetRep経審の総合診断(g1)

                    Case ChouhyouType.C_KoumokubetuSimuKanseikoujidakaHyou

                        SetRep項目別グラフシミュレーション_完成工事高_表()

                    Case ChouhyouType.C_KoumokubetuSimuGijutushaShikakuSuuHyou

                        SetRep項目別グラフシミュレーション_技術者資格_表()

                    Case ChouhyouType.C_KoumokubetuSimuJikoShihonGakuHyou

                        SetRep項目別グラフシミュレーション_自己資本額_表()

                    Case ChouhyouType.C_KoumokubetuSimuKanseikoujidakaGraph
                        ' The three simulation graph types share one filler and all pass the same
                        ' page Graphics.
                        SetRep項目別グラフシミュレーショングラフ(g1)

                    Case ChouhyouType.C_KoumokubetuSimuGijutushaShikakuSuuGraph
                        SetRep項目別グラフシミュレーショングラフ(g1)
                    Case ChouhyouType.C_KoumokubetuSimuJikoShihonGakuGraph
                        SetRep項目別グラフシミュレーショングラフ(g1)

                    Case ChouhyouType.C_HyoutenPositioningGraph

                        SetRep評点ポジショニンググラフ(g1)

                    Case ChouhyouType.C_NenjiHyoutenSuiiGraph

                        SetRep年次評点推移グラフ(g1)

                    Case ChouhyouType.C_KeieiJyoukyouSuiiGraph

                        SetRep経営状況推移グラフ(g1)

                    Case ChouhyouType.C_KeieiJyoukyouSuiiHyou

                        SetRep経営状況推移表()

                    Case ChouhyouType.C_ShainNenreiKouseiGraph

                        ' The four arguments are the same Graphics object, as set at the top of
                        ' this handler.
                        SetRep社員年齢構成グラフ(g1, g2, g3, g4)

                    Case ChouhyouType.C_CPDsyutokuGijutuShaMeibo
                        SetRepCPD取得技術者名簿()


                    Case ChouhyouType.C_GinouShaMeibo
                        SetRep技能者名簿()
                End Select

                ' Each of the four calls passes PrintControl1 the page Graphics, fetched again
                ' from e.
                g1 = e.Graphics()
                PrintControl1.PrintPage(g1)
                g2 = e.Graphics()
                PrintControl1.PrintPage(g2)
                g3 = e.Graphics()
                PrintControl1.PrintPage(g3)
                g4 = e.Graphics()
                PrintControl1.PrintPage(g4)

            End If
            ' Stops at the last array page or at the To page, whichever comes first. For example,
            ' with 5 pages, From 2 and To 3, pages 2 and 3 are drawn and then the run ends. For
            ' any other page another page is requested.
            If intPageNumber = intMaxPageNumber Then
                e.HasMorePages = False
                Exit Sub
            ElseIf intPageNumber = NumericUpDownToPage.Value Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If


        Catch ex As Exception

            ' Errors from opening the layout or from a filler, which rethrows, are shown here.
            ' HasMorePages is not set on this path, so it keeps its default of false and the run
            ' ends after this page.
            MessageBox.Show(ex.Message)

        End Try


    End Sub


    ''' <summary>
    ''' Returns the text when it fits within intLen characters and an empty string otherwise. For
    ''' example, ("ABCDE", 3) gives "" and ("ABC", 3) gives "ABC". A Nothing argument throws on
    ''' Length, the exception is swallowed and Nothing is returned.
    ''' </summary>
    Private Function KetaOkPut(ByVal strText As String, ByVal intLen As Integer) As String

        Dim strOut As String = strText

        Try

            If strText.Length > intLen Then
                strOut = ""
            End If

        Catch ex As Exception

        End Try

        Return strOut

    End Function

    ''' <summary>
    ''' The mirror of KetaOkPut: returns the text only when it is longer than intLen. For example,
    ''' ("ABCDE", 3) gives "ABCDE" and ("AB", 3) gives "". For any non-Nothing text and limit,
    ''' exactly one of the two functions returns the text.
    ''' </summary>
    Private Function KetaOkNon(ByVal strText As String, ByVal intLen As Integer) As String

        Dim strOut As String = strText

        Try

            If strText.Length <= intLen Then
                strOut = ""
            End If

        Catch ex As Exception

        End Try

        Return strOut

    End Function

#Region "経営事項審査入力データリスト"

    ''' <summary>
    ''' Fills the input data list layout from the KeieijikouShinsaNyuuryokuDataList of the current
    ''' page's PrintData entry. It sets header text fields first, then table cells, some by row and
    ''' column and others by named cell.
    ''' </summary>
    Private Sub SetRep経営事項審査入力データリスト()

        Dim indexto As Integer = 0

        Try


            ' The page is fixed from the shared counter, which PrintPage has already advanced to
            ' the page being drawn.
            Dim iReportNum As Integer = intPageNumber

            PrintControl1.SetText("TextTitle", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.TextTitle) 'タイトル
            PrintControl1.SetText("TextAppName", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.TextAppName)
            PrintControl1.SetText("TextKigyoumei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.TextKigyoumei)
            PrintControl1.SetText("TextKyokabangou", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.TextKyokabangou)

            PrintControl1.SetText("TextKessanki", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.TextKessanki) ' 決算月数
            PrintControl1.SetText("TextDate", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.TextDate)


            PrintControl1.SetText("TextW1_10Tekiyou", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.TextW1_10Tekiyou)

            '各工事の完成工事高 cellRow　= index + 3
            For index = 0 To 32

                indexto = index

                ' Row is index plus 3, so entries 0 to 32 fill rows 3 to 35. Columns 2 to 5 take
                ' the four period amounts in order. Each of these arrays needs at least 33
                ' elements.
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 2, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 3, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 4, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 5, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(indexto))

            Next


            ' Column totals go to named cells rather than a row and column, so they do not depend
            ' on the row offset used above.
            PrintControl1.SetTableCellText("TableHyou1", "KanseiKoujidataChokuzen4kiGoukei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukei)
            PrintControl1.SetTableCellText("TableHyou1", "KanseiKoujidataChokuzen3kiGoukei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukei)
            PrintControl1.SetTableCellText("TableHyou1", "KanseiKoujidataChokuzen2kiGoukei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukei)
            PrintControl1.SetTableCellText("TableHyou1", "KanseiKoujidataKijunKessanGoukei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukei)


            '工事毎の技術者数

            For index = 0 To 31

                indexto = index

                ' This loop stops at index 31, so the technician counts fill rows 3 to 34 in
                ' columns 6 to 11. Row 35 gets amounts but no counts.
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 6, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 7, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 8, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 9, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 10, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 11, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(indexto))

            Next


            ' 元請分

            For index = 0 To 32

                indexto = index
                ' Prime-contract amounts use the same 33 rows as the amounts above, in columns 12
                ' to 15. Their totals follow as named cells.
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 12, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 13, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 14, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(indexto))
                PrintControl1.SetTableCellText("TableHyou1", index + 3, 15, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(indexto))
            Next

            PrintControl1.SetTableCellText("TableHyou1", "MotoukeKanseiKoujidataChokuzen4kiGoukei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4kiGoukei)
            PrintControl1.SetTableCellText("TableHyou1", "MotoukeKanseiKoujidataChokuzen3kiGoukei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3kiGoukei)
            PrintControl1.SetTableCellText("TableHyou1", "MotoukeKanseiKoujidataChokuzen2kiGoukei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2kiGoukei)
            PrintControl1.SetTableCellText("TableHyou1", "MotoukeKanseiKoujidataKijunKessanGoukei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessanGoukei)


            '費目別発注者数、費目別発注者数
            For index = 1 To 15

                ' These arrays are read from index 1, and the row equals the index, so element 0
                ' is skipped and each array needs at least 16 elements. Columns 2 to 4 hold the
                ' three periods.
                PrintControl1.SetTableCellText("TableHyou2", index, 2, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(index))
                PrintControl1.SetTableCellText("TableHyou2", index, 3, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(index))
                PrintControl1.SetTableCellText("TableHyou2", index, 4, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(index))
            Next

            For index = 1 To 9

                ' Same layout as the table above, with rows 1 to 9 taken from array indexes 1 to
                ' 9.
                PrintControl1.SetTableCellText("TableHyou3", index, 2, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(index))
                PrintControl1.SetTableCellText("TableHyou3", index, 3, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(index))
                PrintControl1.SetTableCellText("TableHyou3", index, 4, PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(index))
            Next


            'W1_点数に反映しないもの

            PrintControl1.SetTableCellText("TableHyou4", "W1HouteigaiRoudouSaigaiUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1HouteigaiRoudouSaigaiUmu)
            ' The W1 flags are written by cell name into TableHyou4. The W2 to W7 items below go
            ' to TableHyou5 and the W8 items to TableHyou6.
            PrintControl1.SetTableCellText("TableHyou4", "W1KenkouhokenKouseinennkinhokenUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu)
            PrintControl1.SetTableCellText("TableHyou4", "W1KenkouhokenKouseinennkinhokenUmu2", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu2)
            PrintControl1.SetTableCellText("TableHyou4", "W1KensetugyouTaishokukinUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1KensetugyouTaishokukinUmu)
            PrintControl1.SetTableCellText("TableHyou4", "W1KoyouhokenUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1KoyouhokenUmu)
            PrintControl1.SetTableCellText("TableHyou4", "W1TaishokukinKigyounenkinUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1TaishokukinKigyounenkinUmu)


            'W2
            PrintControl1.SetTableCellText("TableHyou5", "W2EigyouNensuu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W2EigyouNensuu)
            PrintControl1.SetTableCellText("TableHyou5", "W2MinjiSaiseiKaishakouseiUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W2MinjiSaiseiKaishakouseiUmu)

            'W3

            PrintControl1.SetTableCellText("TableHyou5", "W3BousaikyouteiUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W3BousaikyouteiUmu)


            'W4
            PrintControl1.SetTableCellText("TableHyou5", "W4EigyouTeisiShobunUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W4EigyouTeisiShobunUmu)
            PrintControl1.SetTableCellText("TableHyou5", "W4ShijiShobunUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W4ShijiShobunUmu)


            'W5
            PrintControl1.SetTableCellText("TableHyou5", "W5KansaJusin", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W5KansaJusin)
            PrintControl1.SetTableCellText("TableHyou5", "W5KeiriSikenGoukakushaNinzuu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W5KeiriSikenGoukakushaNinzuu)
            PrintControl1.SetTableCellText("TableHyou5", "W5KouninKaikeisiNinzuu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W5KouninKaikeisiNinzuu)


            'W6
            PrintControl1.SetTableCellText("TableHyou5", "W6KenkyuuKaihatuHi", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W6KenkyuuKaihatuHi)

            'W7
            PrintControl1.SetTableCellText("TableHyou5", "W7KensetuKikaiHoyuuSuu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W7KensetuKikaiHoyuuSuu)



            PrintControl1.SetTableCellText("TableHyou6", "W8Iso14001Umu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso14001Umu)
            PrintControl1.SetTableCellText("TableHyou6", "W8Iso9001Umu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso9001Umu)
            PrintControl1.SetTableCellText("TableHyou6", "W8EcoActionUmu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W8EcoActionUmu)



            ' The W9 staff counts and W10 items come from fields prefixed Hyou5 and Hyou7 but are
            ' written into TableHyou4 by cell name.
            PrintControl1.SetTableCellText("TableHyou4", "W9StaffSu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou5W9StaffSu)
            PrintControl1.SetTableCellText("TableHyou4", "W9YouthStaffSu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou5W9YouthStaffSu)
            PrintControl1.SetTableCellText("TableHyou4", "W9NewYouthStaffSu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou5W9NewYouthStaffSu)

            PrintControl1.SetTableCellText("TableHyou4", "W10CPDPoint", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou7W10CPDPoint)
            PrintControl1.SetTableCellText("TableHyou4", "W10GijutsuSu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou7W10GijutsuSu)
            PrintControl1.SetTableCellText("TableHyou4", "W10LevelUpSu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou7W10LevelUpSu)
            PrintControl1.SetTableCellText("TableHyou4", "W10GinouSu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou7W10GinouSu)
            PrintControl1.SetTableCellText("TableHyou4", "W10KoujoSu", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou7W10KoujoSu)

            PrintControl1.SetTableCellText("TableHyou4", "W1_9JoseiNintei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JoseiNintei)
            PrintControl1.SetTableCellText("TableHyou4", "W1_9JisedaiNintei", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JisedaiNintei)
            PrintControl1.SetTableCellText("TableHyou4", "W1_9WakamonoKoyou", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1_9WakamonoKoyou)

            PrintControl1.SetTableCellText("TableHyou4", "W1_10SyuugyouRireki", PrintData(iReportNum).KeieijikouShinsaNyuuryokuDataList.Hyou4W1_10SyuugyouRireki)


        Catch ex As Exception
            ' Rethrows to the PrintPage handler, whose catch shows the message and ends the run
            ' after this page.
            Throw ex
        End Try

    End Sub

#End Region


#End Region



End Class
