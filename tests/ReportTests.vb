Imports System.Reflection
Imports System.Windows.Forms
Imports Shinsa10ChouhyouLib
Imports Page = Shinsa10ChouhyouLib.ChouhyouStruct.StruPrintOutData
Imports T = Shinsa10ChouhyouLib.ChouhyouStruct.ChouhyouType

''' <summary>
''' The print dialog (PrintOutShinseiForm), the documents that its 印刷画面 builds (ChouhyouPrintOut) and the
''' preview window (Sinsa10PreviewForm), driven as the example host opens them, on reviews that each test
''' stores itself. The message boxes that the classes show are closed by a timer and their texts kept.
''' </summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' Passed as the first argument of every TestDb.Exec call in this class, so all the rows a test
    ''' stores go to the same place that the dialog then reads for review 1.
    ''' </summary>
    Private Const User As String = "ShinsaFormUserdata"
    ''' <summary>
    ''' Texts of the message boxes that Closer has closed, in the order found; tests assert it is
    ''' empty, or equal to the one box they expect.
    ''' </summary>
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks only while a message loop runs. A modal message box runs its own
    ''' loop, so the tick fires while the box is up, closes it, and the blocked click in the test
    ''' can return.
    ''' </summary>
    Private WithEvents Closer As New Timer With {.Interval = 100}

    Public Sub New()
        ' Runs before anything is stored. xUnit builds a new instance for each test, so each test
        ' starts on a fresh data folder with its own timer and message list.
        TestDb.NewDataFolder()
        Closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopped first so no tick runs against forms that are being disposed.
        Closer.Stop()
        ' ToList copies the collection because disposing a form removes it from
        ' Application.OpenForms while the loop walks it. This also removes dialogs and preview
        ' windows, which Previews would otherwise count in the next test.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub

    Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        CloseMessageBoxes(Messages)
    End Sub

    ''' <summary>
    ''' Shared and Friend so other test classes can close boxes into their own list; it matches
    ''' forms by the type name MessageBoxForm rather than by type.
    ''' </summary>
    Friend Shared Sub CloseMessageBoxes(messages As List(Of String))
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                ' The text is read from the form's non-public instance field msgbox_text through
                ' reflection, before Close, so it is kept even though the form goes away.
                messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Review 1: the company (法人 0 / 個人 1) with its registration and application rows.</summary>
    Private Sub StoreReview(Optional houjinKojin As Integer = 0)
        ' Review 1's registration row. houjinKojin is concatenated into the SQL as a bare number
        ' for HoujinKojin; CityCode 13101 and Address 千代田1-1 are what the quoted address and the
        ' notice's address are built from.
        TestDb.Exec(User, "INSERT INTO ShinsaTouroku (ShinsaCode, ShinsaName, Syougou, DaihyouSei, DaihyouMei, HoujinKojin, KessanDate, KessankiTo, CityCode, PostCode, Address) " &
                          "VALUES (1, '令和6年審査', '株式会社テスト建設', '山田', '太郎', " & houjinKojin & ", '2024-03-31 00:00:00', '2024-03-31 00:00:00', '13101', '100-0001', '千代田1-1')")
        ' Repeats the same HoujinKojin and company data; KaishiDate to SyuuryouDate gives a
        ' 12-month period that Dates_EraAndBlankDate overwrites.
        TestDb.Exec(User, "INSERT INTO KeieiKiboJoukyou (ShinsaCode, HoujinKojin, Syougou, DaihyouSei, DaihyouMei, CityCode, PostCode, Address, KaishiDate, SyuuryouDate) " &
                          "VALUES (1, " & houjinKojin & ", '株式会社テスト建設', '山田', '太郎', '13101', '100-0001', '千代田1-1', '2023-04-01 00:00:00', '2024-03-31 00:00:00')")
        ' The agent row that 引用 quotes and that the 委任状 prints, with office, name, phone and fax.
        TestDb.Exec(User, "INSERT INTO Ininjou (ShinsaCode, Jimusyo, Shimei, Tel, Fax) VALUES (1, '鈴木行政書士事務所', '鈴木次郎', '03-5555-6666', '03-5555-7777')")
    End Sub

    ''' <summary>The print dialog for review 1, opened as the example host opens it.</summary>
    Private Function OpenDialog(Optional usedFormOption As Boolean = True) As PrintOutShinseiForm
        ' ShinsaCode 1 matches the rows StoreReview writes; UsedFormOption decides whether the
        ' application-form boxes can be ticked (see Dialog_CheckBoxRules).
        Dim frm As New PrintOutShinseiForm With {.ShinsaCode = 1, .UsedFormOption = usedFormOption}
        frm.Show()
        ' Show is modeless, so DoEvents is needed to process what showing posted before the test
        ' reads or clicks the controls.
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function Find(Of C As Control)(frm As Form, name As String) As C
        ' Searches nested containers too and takes the first match; an unknown name fails with an
        ' index error, a control of another type with a cast error.
        Return CType(frm.Controls.Find(name, True)(0), C)
    End Function

    ''' <summary>Ticks the named boxes, presses 印刷画面 and returns the pages of the preview windows it opened.</summary>
    ''' <remarks>Plain arrays: Mono's generic code can't pass a structure this large.</remarks>
    Private Function PrintScreen(frm As Form, ParamArray boxes As String()) As Page()
        For Each name As String In boxes
            ' Setting Checked raises CheckedChanged, so the dialog's tick rules run for each box
            ' in the order given.
            Find(Of CheckBox)(frm, name).Checked = True
        Next
        ' The click blocks while any message box is open, until Closer closes it.
        Find(Of Button)(frm, "btmPrint").PerformClick()
        Application.DoEvents()
        ' Reads every open preview window, so the pages of all previews the click opened come back
        ' as one array.
        Return PreviewPages()
    End Function

    Friend Shared Function PreviewPages() As Page()
        ' Starts empty so that with no preview open, Nothing is never returned.
        Dim pages As Page() = {}
        For Each preview As Sinsa10PreviewForm In Previews()
            Dim n As Integer = pages.Length
            ' Element 0 of each PrintData is skipped. Example: a PrintData with UBound 4 (elements
            ' 0 to 4) on an empty array gives ReDim pages(3), so 4 slots; a second with UBound 2
            ' gives ReDim pages(5), and its 2 pages go to slots 4 and 5.
            ReDim Preserve pages(n + UBound(preview.PrintData) - 1)
            ' Copies elements 1 to UBound of this preview into the slots just added, keeping the
            ' previews' order in OpenForms.
            Array.Copy(preview.PrintData, 1, pages, n, UBound(preview.PrintData))
        Next
        Return pages
    End Function

    Friend Shared Function Types(pages As Page(), Optional only As T = 0) As T()
        Dim list As New List(Of T)
        For i As Integer = 0 To pages.Length - 1
            ' only = 0 means no filter, so every page's type is listed in page order; otherwise
            ' only pages of that type are kept, and callers count them with Length.
            If only = 0 OrElse pages(i).IntChouhyouType = only Then list.Add(pages(i).IntChouhyouType)
        Next
        Return list.ToArray()
    End Function

    Friend Shared Function Previews() As List(Of Sinsa10PreviewForm)
        ' OfType skips dialogs and message boxes; the list is a snapshot of the open previews.
        Return Application.OpenForms.OfType(Of Sinsa10PreviewForm)().ToList()
    End Function

    Friend Shared Function Member(Of M)(obj As Object, name As String) As M
        ' Looks only at non-public instance properties; here it reaches the preview's
        ' PrintDocument1.
        Dim p As PropertyInfo = obj.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance)
        Return CType(p.GetValue(obj), M)
    End Function

    ' ---- R1 the dialog ----

    <Fact>
    Public Sub Dialog_SaveThenLoad_KeepsThePrintSettings()
        StoreReview()
        Dim frm = OpenDialog()
        Find(Of TextBox)(frm, "tbShimei").Text = "佐藤花子"
        Find(Of TextBox)(frm, "TextBoxKeiriShimei").Text = "田中一郎"
        Find(Of CheckBox)(frm, "cbGenka").Checked = True
        Find(Of TextBox)(frm, "tbGenka").Text = "1,234,567"
        ' Saving shows one message box; the assertion below expects exactly its text and nothing
        ' more.
        Find(Of Button)(frm, "btnSave").PerformClick()
        frm.Close()
        Assert.Equal({"保存しました。"}, Messages)

        ' A new dialog instance for the same review must show the values, so they were kept beyond
        ' the first form.
        frm = OpenDialog()
        Assert.Equal("佐藤花子", Find(Of TextBox)(frm, "tbShimei").Text)
        Assert.Equal("田中一郎", Find(Of TextBox)(frm, "TextBoxKeiriShimei").Text)
        Assert.True(Find(Of CheckBox)(frm, "cbGenka").Checked)
        Assert.Equal("1,234,567", Find(Of TextBox)(frm, "tbGenka").Text)
    End Sub

    <Fact>
    Public Sub Dialog_Quote_FillsApplicantAndAgentFromTheReview()
        StoreReview()
        ' NOT EXISTS makes the master rows insert only when missing. The prefecture code 13
        ' matches the leading digits of CityCode 13101, and the expected text carries 東京都千代田区
        ' before the address.
        TestDb.Exec(User, "INSERT INTO ChiikiMaster (ChiikiCode, ChiikiName) SELECT '13101', '千代田区' WHERE NOT EXISTS (SELECT 1 FROM ChiikiMaster WHERE ChiikiCode = '13101')")
        TestDb.Exec(User, "INSERT INTO DaijinChijiMaster (DaijinChijiCode, TodofukenName) SELECT 13, '東京都' WHERE NOT EXISTS (SELECT 1 FROM DaijinChijiMaster WHERE DaijinChijiCode = 13)")
        Dim frm = OpenDialog()
        Find(Of Button)(frm, "ButtonShinseisha").PerformClick()
        ' Layout expected: postal code, a space, prefecture, city and address, then company and
        ' representative on new lines indented with a full-width space, surname and given name
        ' joined by a full-width space.
        Assert.Equal("100-0001 東京都千代田区千代田1-1" & vbCrLf & "　株式会社テスト建設" & vbCrLf & "　山田　太郎", Find(Of TextBox)(frm, "tbShinseisya").Text)
        Assert.Equal("鈴木行政書士事務所" & vbCrLf & "　鈴木次郎" & vbCrLf & "　Tel：03-5555-6666　Fax：03-5555-7777", Find(Of TextBox)(frm, "tbSyoshi").Text)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Dialog_CheckBoxRules()
        ' HoujinKojin 1, the 個人 case that the summary names.
        StoreReview(houjinKojin:=1)
        Dim frm = OpenDialog()
        ' 個人: no cost report, equity statement or notes, even with their group ticked
        Find(Of CheckBox)(frm, "CB経営状況分析申請書枠").Checked = True
        ' Ticking the group box ticks its members, shown here by the balance sheet.
        Assert.True(Find(Of CheckBox)(frm, "CB貸借対照表").Checked)
        For Each name In {"CB完成工事原価報告書", "CB株主資本等変動計算書", "CB注記表"}
            Assert.False(Find(Of CheckBox)(frm, name).Enabled, name)
            Assert.False(Find(Of CheckBox)(frm, name).Checked, name)
        Next
        ' 工事経歴書's options follow it
        Dim keireki = Find(Of CheckBox)(frm, "CB工事経歴書")
        ' Disabled while 工事経歴書 is off; the next steps check that it follows the parent both ways
        ' and loses its tick when the parent is cleared.
        Assert.False(Find(Of CheckBox)(frm, "CB内訳チェック").Enabled)
        keireki.Checked = True
        Assert.True(Find(Of CheckBox)(frm, "CB内訳チェック").Enabled)
        Find(Of CheckBox)(frm, "CB内訳チェック").Checked = True
        keireki.Checked = False
        Assert.False(Find(Of CheckBox)(frm, "CB内訳チェック").Checked)

        ' without the form option the application forms stay off
        frm = OpenDialog(usedFormOption:=False)
        Find(Of CheckBox)(frm, "CB経営規模等評価申請書枠").Checked = True
        Assert.False(Find(Of CheckBox)(frm, "CB経営規模等評価申請書").Checked)
        Assert.False(Find(Of CheckBox)(frm, "CB工事経歴書").Enabled)
        ' The assertions expect the engineer list ticked even while the form and the history stay
        ' off.
        Assert.True(Find(Of CheckBox)(frm, "CB技術者名簿").Checked)
    End Sub

    ' ---- R2 to R5: 印刷画面 builds the chosen documents from the stored review ----

    <Fact>
    Public Sub PrintScreen_FinancialStatements()
        StoreReview()
        ' UketoriTegata 0 is expected as "0" on the balance sheet, unlike the equity statement,
        ' where zero is blank.
        TestDb.Exec(User, "INSERT INTO TaisyakuShisan (ShinsaCode, GenkinYokin, UketoriTegata) VALUES (1, 1234567, 0)")
        TestDb.Exec(User, "INSERT INTO SonekiKeisanSyo (ShinsaCode, KanseiKouji, KengyouUriage, Uriagedaka) VALUES (1, 500000, 20000, 520000)")
        ' 換算後の財務諸表: a 6-month base period after a 6-month prior period (review 2) takes all of the prior
        TestDb.Exec(User, "UPDATE KeieiKiboJoukyou SET KansanZaimuFlag = 1, SyoriKubun1 = 1, KijunKessan = 6, ZenKijunKessan = 6; UPDATE ShinsaTouroku SET Choku2 = 2")
        TestDb.Exec(User, "INSERT INTO SonekiKeisanSyo (ShinsaCode, KanseiKouji) VALUES (2, 300000)")
        ' Eight pages come back: four balance-sheet pages, two profit-and-loss pages, then two
        ' converted pages, so pages 0, 4 and 6 are the first of each.
        Dim pages = PrintScreen(OpenDialog(), "CB貸借対照表", "CB損益計算書", "CB換算後の財務諸表")
        Assert.Equal({T.C_HoujinTaishakuTaishouHyou1, T.C_HoujinTaishakuTaishouHyou2, T.C_HoujinTaishakuTaishouHyou3, T.C_HoujinTaishakuTaishouHyou4,
                      T.C_HoujinSonekiKeisansho1, T.C_HoujinSonekiKeisansho2, T.C_KansangonoZaimuShohyou1, T.C_KansangonoZaimuShohyou2}, Types(pages))
        With pages(6).KansangonoZaimuShohyou1
            Assert.Equal("6", .ZenkiKansanGaku)
            ' Worked: the prior 300,000 is kept whole after conversion, the current period is
            ' 500,000, and the result 800,000 is their sum.
            Assert.Equal({"300,000", "300,000", "500,000", "800,000"}, { .Uriage(1).ZenkiKessan, .Uriage(1).ZenkiKansanKirisute, .Uriage(1).ToukiKessan, .Uriage(1).KansanKekka})
        End With
        Assert.Equal("株式会社テスト建設", pages(0).HoujinTaishakuTaishouHyou1.Kaisyamei)
        Assert.Equal("1,234,567", pages(0).HoujinTaishakuTaishouHyou1.Genkinyokin)
        Assert.Equal("0", pages(0).HoujinTaishakuTaishouHyou1.UketoriTegata)
        ' 520,000 is the stored Uriagedaka, printed with commas.
        Assert.Equal("520,000", pages(4).HoujinSonekiKeisansho1.Uriagedaka)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PrintScreen_ApplicationForms()
        StoreReview()
        ' 12-month periods; 980 takes in 970, which has no 元請 row
        TestDb.Exec(User, "INSERT INTO Kojiseko (ShinsaCode, ToukiFromYMD, ToukiToYMD, Choku2FromYMD, Choku2ToYMD) " &
                          "VALUES (1, '2023-04-01 00:00:00', '2024-03-31 00:00:00', '2022-04-01 00:00:00', '2023-03-31 00:00:00')")
        ' 工事 6000 below is the 5000 and 1000 stored for 980 and 970 together; 元請 4000 matches the
        ' one 元請 row, of 980.
        CalcTests.Kansei(1, "(0,980,1,5000,3000,0),(0,970,1,1000,1000,0),(1,980,1,4000,2000,0)")
        Dim pages = PrintScreen(OpenDialog(), "CB委任状", "CB経営規模等評価申請書", "CB工事種類別完成工事高")
        Assert.Equal({T.C_Ininjou, T.C_KeieikiboHyoukaShinseisho1, T.C_KeieikiboHyoukaShinseisho2, T.C_KoujishuruibetuKanseikoujidaka}, Types(pages))
        ' Slot 5 holds 980. The fields are joined with String.Concat so each is compared as one
        ' string of its cells.
        With pages(3).KoujishuruibetuKanseikoujidaka.KoujiData(5)
            Assert.Equal({"980", "6000", "4000"}, {String.Concat(.GyousyuCode), String.Concat(.Kouji), String.Concat(.MotoukeKouji)})
        End With
        With pages(0).Ininjo
            Assert.Equal("鈴木行政書士事務所", .Jimusyo)
            ' The 委任状 uses half-width TEL and FAX with two spaces, and a half-width space in the
            ' name, unlike the dialog's quoted text.
            Assert.Equal("TEL 03-5555-6666  FAX 03-5555-7777", .TelFax)
            Assert.Equal("株式会社テスト建設", .Syougou)
            Assert.Equal("山田 太郎", .Daihyousya)
        End With
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Engineers: kind 0 or 2 with a qualification are listed, 30 to a page.</summary>
    Private Sub StoreEngineers(listed As Integer, others As Integer)
        ' The first listed rows get qualification 111 and the rest none. NameCode has three digits
        ' and the name two, so row 1 is 技術者01.
        For i As Integer = 1 To listed + others
            TestDb.Exec(User, String.Format("INSERT INTO Gijutusya (ShinsaCode, NameCode, GijutusyaName, Birthday, KousyuCode1, ShikakuCode1, Kousyuu1, GijutusyaKbn) " &
                                            "VALUES (1, '{0:000}', '技術者{0:00}', '1970-04-10 00:00:00', 10, '{1}', 1, '0')", i, If(i <= listed, "111", "")))
        Next
    End Sub

    <Fact>
    Public Sub PrintScreen_EngineerList()
        StoreReview()
        StoreEngineers(2, 0)
        Dim pages = PrintScreen(OpenDialog(), "CB技術者名簿")
        Assert.Equal({T.C_GijutuShokuinMeibo}, Types(pages))
        With pages(0).GijutuShokuinMeibo
            Assert.Equal("技術者01", .Hyou1Shimei(1))
            Assert.Equal("技術者02", .Hyou1Shimei(2))
            ' Slots are 1-based; slot 3 stays empty with two engineers.
            Assert.Equal("", .Hyou1Shimei(3))
        End With
        Assert.Empty(Messages)
    End Sub

    Private Sub StoreWorks(count As Integer)
        For i As Integer = 1 To count
            ' KeirekiNo is i and the amount 100,000 times i, so work 2 costs 200,000; all start on
            ' 2023-05-01.
            TestDb.Exec(User, String.Format("INSERT INTO KoujiKeireki (ShinsaCode, KousyuCode, KanseiMisei, KeirekiNo, Tyuumonsya, MotoShita, KoujiName, UkeoiGaku, TyakkouDate, KanseiDate, IsInsatuTaisho) " &
                                            "VALUES (1, 1, 1, {0}, '注文者{0:00}', 1, '工事{0:00}', {1}, '2023-05-01 00:00:00', '2024-01-31 00:00:00', 1)", i, 100000 * i))
        Next
    End Sub

    <Fact>
    Public Sub PrintScreen_ConstructionHistory()
        StoreReview()
        StoreWorks(2)
        Dim pages = PrintScreen(OpenDialog(), "CB工事経歴書")
        Assert.Equal({T.C_KoujiKeirekisho}, Types(pages))
        Assert.True(pages(0).Landscape)
        With pages(0).KoujiKeirekisho
            Assert.Equal("注文者01", .Table1(1).ChuumonshaName)
            Assert.Equal("工事02", .Table1(2).Koujimei)
            Assert.Equal("200,000", .Table1(2).UkeoiKingaku)
            ' 2023-05-01 prints as 令和05年05月, with a zero-padded year and month and no day.
            Assert.Equal("令和05年05月", .Table1(1).Chakkoubi)
            ' The total 300,000 is 100,000 plus 200,000.
            Assert.Equal("300,000", .Table2.UkeoiKingaku)
        End With
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PrintScreen_ScoreNotice()
        StoreReview()
        ' For kind 10, the MotoukeFlag 0 row averages (400,000 + 500,000) / 2 = 450,000, the
        ' figure expected below.
        TestDb.Exec(User, "INSERT INTO KanseiKoujidaka (ShinsaCode, MotoukeFlag, KousyuCode, ShinseiFlg, Tyokuzen3, KijunMae, Kijun) " &
                          "VALUES (1, 0, 10, 1, 0, 400000, 500000), (1, 1, 10, 1, 0, 200000, 300000)")
        Dim pages = PrintScreen(OpenDialog(), "CB総合評定値通知書")
        Assert.Equal({T.C_SougouHyouteitiTuutisho}, Types(pages))
        Dim calc = New Shinsa10CalcLib.KeisanFactory().GetKeisanClass(1)
        ' The score is computed independently for review 1 and formatted with #,##0, so the notice
        ' must carry the same X1, P, X2 and W.
        calc.CalcALL()
        ' A positive P means the comparison is not between two empty scores.
        Assert.True(calc.P(10) > 0)
        With pages(0).SougouHyouteitiTuutisho
            Assert.Equal("450,000", .Hyou1KanseikoujidakaNnenHeikin(0))
            Assert.Equal(Format(calc.X1(10), "#,##0"), .Hyou1KanseikoujidakaHyoutenValX1(0))
            Assert.Equal(Format(calc.P(10), "#,##0"), .Hyou1SougouHyouteitiValP(0))
            Assert.Equal(Format(calc.X2, "#,##0"), .Hyou2HyoutenX2)
            Assert.Equal(Format(calc.W, "#,##0"), .Hyou3HyoutenW)
            ' Only one kind of work is stored, so the second row stays blank.
            Assert.Equal("", .Hyou1SougouHyouteitiValP(1))
            ' the whole address, as the dialog's 引用 gives it: prefecture and city from CityCode, then Address
            Assert.Equal("〒 100-0001" & vbCrLf & "東京都千代田区千代田1-1" & vbCrLf & "株式会社テスト建設" & vbCrLf, .TextAtenaJyuusho)
        End With
        Assert.Empty(Messages)
    End Sub

    ' ---- R9 the preview window ----

    <Fact>
    Public Sub Preview_PagesRangeAndRendering()
        StoreReview()
        TestDb.Exec(User, "INSERT INTO TaisyakuShisan (ShinsaCode, GenkinYokin) VALUES (1, 1234567)")
        PrintScreen(OpenDialog(), "CB貸借対照表")
        Dim preview = Previews().Single()
        Find(Of Button)(preview, "ButtonNextPage").PerformClick()
        Find(Of Button)(preview, "ButtonNextPage").PerformClick()
        Find(Of Button)(preview, "ButtonPrevPage").PerformClick()
        ' Next, Next, Prev from page 1 gives page 2; StartPage is zero-based, so 1.
        Assert.Equal("2", Find(Of TextBox)(preview, "TextBoxPageNo").Text)
        Assert.Equal(1, Find(Of PrintPreviewControl)(preview, "PrintPreviewControl1").StartPage)

        ' the pages rendered through the preview's PrintDocument to pictures
        Dim doc = Member(Of Drawing.Printing.PrintDocument)(preview, "PrintDocument1")
        Dim controller As New Drawing.Printing.PreviewPrintController
        ' PreviewPrintController renders each page to an image in memory instead of a printer.
        doc.PrintController = controller
        doc.Print()
        Dim rendered = controller.GetPreviewPageInfo()
        ' Four pages, as the balance sheet gave in PrintScreen_FinancialStatements.
        Assert.Equal(4, rendered.Length)
        Dim page = CType(rendered(0).Image, Drawing.Bitmap)
        Dim dark As Integer = 0
        ' Samples every fourth pixel each way; any pixel darker than half brightness counts as
        ' drawn text.
        For y As Integer = 0 To page.Height - 1 Step 4
            For x As Integer = 0 To page.Width - 1 Step 4
                If page.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1
            Next
        Next
        Assert.True(dark > 0, "the page shows its texts")

        ' 印刷 pages 2 to 3 to the default printer
        Dim printed As New List(Of String)
        ' One entry per printed page, holding the printer that page went to.
        AddHandler doc.PrintPage, Sub(s, e) printed.Add(doc.PrinterSettings.PrinterName)
        Find(Of NumericUpDown)(preview, "NumericUpDownFromPage").Value = 2
        Find(Of NumericUpDown)(preview, "NumericUpDownToPage").Value = 3
        Find(Of Button)(preview, "ButtonPrint").PerformClick()
        Dim defaultPrinter = New Drawing.Printing.PrinterSettings().PrinterName
        ' Pages 2 to 3 give two entries, both the default printer read from a new PrinterSettings.
        Assert.Equal({defaultPrinter, defaultPrinter}, printed)
        ' Printing from the preview is expected to swap the PreviewPrintController set above for a
        ' StandardPrintController.
        Assert.IsType(Of Drawing.Printing.StandardPrintController)(doc.PrintController)
        Assert.Empty(Messages)
    End Sub

    ' ---- the rules the documents rest on ----

    <Fact>
    Public Sub PageSplitting_RowsPerPage()
        StoreReview()
        StoreEngineers(30, 5)   ' 30 listed fill one page; those without a qualification aren't listed
        StoreWorks(14)          ' 13 works a page
        Dim pages = PrintScreen(OpenDialog(), "CB技術者名簿", "CB工事経歴書")
        Assert.Equal(1, Types(pages, T.C_GijutuShokuinMeibo).Length)
        Assert.Equal(2, Types(pages, T.C_KoujiKeirekisho).Length)
        ' Page 0 is the engineer list; works 1 to 13 fill page 1, and work 14 starts page 2.
        Assert.Equal("工事13", pages(1).KoujiKeirekisho.Table1(13).Koujimei)
        Assert.Equal("工事14", pages(2).KoujiKeirekisho.Table1(1).Koujimei)
    End Sub

    <Fact>
    Public Sub PageSplitting_ListedEngineersPastAPage()
        StoreReview()
        StoreEngineers(31, 29)
        Dim pages = PrintScreen(OpenDialog(), "CB技術者名簿")
        ' 31 qualified engineers need two pages of 30; the 29 others add none.
        Assert.Equal(2, pages.Length)
        Assert.Equal("技術者31", pages(1).GijutuShokuinMeibo.Hyou1Shimei(1))
    End Sub

    <Fact>
    Public Sub PageSplitting_CPDAndContinuedEmploymentRosters()
        StoreReview()
        ' 1-20 without a qualification (1 point each) fill the CPD roster's one page; 21-32 are qualified, 21-23 with 5 points.
        ' 1-17 and 31-32 are in continued employment: 17 rows a page, numbered by position in groups of 30.
        For i As Integer = 1 To 32
            ' CPD: 20 unqualified at 1 point make 20, 21 to 23 at 5 make 15, 35 in all. Continued
            ' employment covers 19 engineers, so a page of 17 and a page of 2.
            TestDb.Exec(User, String.Format("INSERT INTO Gijutusya (ShinsaCode, NameCode, GijutusyaName, Birthday, ShikakuCode1, GijutusyaKbn, CPDPoints, KeizokuKoyou) " &
                                            "VALUES (1, '{0:000}', '技術者{0:00}', '1970-04-10 00:00:00', '{1}', '0', {2}, {3})",
                                            i, If(i <= 20, "", "111"), If(i <= 20, 1, If(i <= 23, 5, 0)), If(i <= 17 OrElse i >= 31, 1, 0)))
        Next
        Dim pages = PrintScreen(OpenDialog(), "CB継続雇用制度の適用を受けている技術職員名簿", "CB通番にページ挿入", "CBCPD単位を取得した取得技術者名簿")
        Dim kinds = Types(pages)
        With pages(Array.IndexOf(kinds, T.C_CPDsyutokuGijutuShaMeibo)).CPDsyutokuGijutuShaMeibo
            Assert.Equal("20", .totalCPD_NoLicense)
            Assert.Equal("15", .totalCPD_OnLicense)
            Assert.Equal("35", .totalCPD)
        End With
        Dim first = Array.IndexOf(kinds, T.C_KeizokukoyouGijutusha)
        Assert.Equal(2, Types(pages, T.C_KeizokukoyouGijutusha).Length)
        Assert.Equal(17, pages(first).KeizokuGijutushaMeibo.lstTsuuban.Count)
        Assert.Equal("1-17", pages(first).KeizokuGijutushaMeibo.lstTsuuban(16))
        ' Engineer 31 is the first of the second group of 30, so it is numbered 2-1.
        Assert.Equal("2-1", pages(first + 1).KeizokuGijutushaMeibo.lstTsuuban(0))
        Assert.Equal("2-2", pages(first + 1).KeizokuGijutushaMeibo.lstTsuuban(1))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub HoujinKojin_SoleProprietorGetsItsOwnStatements()
        StoreReview(houjinKojin:=1)
        TestDb.Exec(User, "INSERT INTO KojinTaisyakuShisan (ShinsaCode, GenkinYokin) VALUES (1, 7654321)")
        Dim pages = PrintScreen(OpenDialog(), "CB貸借対照表", "CB損益計算書")
        Assert.Equal({T.C_KojinTaishakuTaishouHyou1, T.C_KojinTaishakuTaishouHyou2, T.C_KojinSonekiKeisansho1, T.C_KojinSonekiKeisansho2},
                     Types(pages))
        ' The individual's balance sheet reads KojinTaisyakuShisan and prints 7,654,321.
        Assert.Equal("7,654,321", pages(0).KojinTaishakuTaishouHyou1.Genkinyokin)
    End Sub

    <Fact>
    Public Sub Amounts_CommasAndZeros()
        StoreReview()
        ' the equity statement's row 1 (Type 4): a zero stays blank there, a loss keeps its sign
        TestDb.Exec(User, "INSERT INTO ShihonHendou (ShinsaCode, Type, Shihonkin, ShinkabuSyouko, KurikoshiRiekiJouyo) VALUES (1, 4, 10000000, 0, -5000)")
        Dim pages = PrintScreen(OpenDialog(), "CB株主資本等変動計算書")
        With pages(0).KabunusiShihonHendouKeisansho
            Assert.Equal("10,000,000", .Hyou1Shihonkin(1))
            Assert.Equal("", .Hyou1SinKabusikiMousikomiShoukokin(1))
            Assert.Equal("-5,000", .Hyou1KurikosiRiekiJouyokin(1))
            ' Row 2 stays blank, since only a Type 4 row is stored.
            Assert.Equal("", .Hyou1Shihonkin(2))
        End With
    End Sub

    <Fact>
    Public Sub Dates_EraAndBlankDate()
        StoreReview()
        ' 2019-04-30 falls before the Reiwa era began on 2019-05-01, so it prints as 平成31;
        ' 2018-05-01 gives 平成30.
        TestDb.Exec(User, "UPDATE ShinsaTouroku SET KessanDate = '2019-04-30 00:00:00'")
        TestDb.Exec(User, "UPDATE KeieiKiboJoukyou SET SyuuryouDate = '2019-04-30 00:00:00', KaishiDate = '2018-05-01 00:00:00'")
        Dim frm = OpenDialog()
        Find(Of CheckBox)(frm, "CBDateNon").Checked = True   ' 日付空白: the print date is left for the hand
        Dim pages = PrintScreen(frm, "CB委任状", "CB損益計算書")
        ' The 委任状 follows the two profit-and-loss pages here, at index 2, with its date left as
        ' blanks after the era.
        Assert.Equal("令和  年  月  日", pages(2).Ininjo.TextDate)
        Assert.Equal("平成30年05月01日", pages(0).HoujinSonekiKeisansho1.KaishiDate)
        Assert.Equal("平成31年04月30日", pages(0).HoujinSonekiKeisansho1.SyuuryouDate)
    End Sub

End Class
