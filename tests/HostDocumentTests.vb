Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Windows.Forms
Imports Shinsa10CalcLib
Imports Shinsa10ChouhyouLib
Imports Page = Shinsa10ChouhyouLib.ChouhyouStruct.StruPrintOutData
Imports T = Shinsa10ChouhyouLib.ChouhyouStruct.ChouhyouType

''' <summary>
''' The documents that only the host selects (score lists, JV result, analyses, simulations and graphs):
''' ChouhyouPrintOut driven as the example host drives it, on the reviews of CalcTests (審査1: 法人, 土木と建築).
''' </summary>
Public Class HostDocumentTests
    Implements IDisposable

    Private Const User As String = "ShinsaFormUserdata"
    Private Const Position As String = "ShinsaFormPositioningdata"
    Private ReadOnly Messages As New List(Of String)
    Private WithEvents Closer As New Timer With {.Interval = 100}
    ''' <summary>The host's chart: a blank placeholder picture.</summary>
    Private ReadOnly Chart As New IO.MemoryStream

    Public Sub New()
        TestDb.NewDataFolder()
        Using bmp As New Drawing.Bitmap(60, 40)
            bmp.Save(Chart, Drawing.Imaging.ImageFormat.Png)
        End Using
        Closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub

    Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        ReportTests.CloseMessageBoxes(Messages)
    End Sub

    ''' <summary>
    ''' The host's part: the review's data, its calculator, one calculator a year for the trend graphs (newest
    ''' first), the work type and the chart pictures; setup sets the documents' flags; then PrintOut.
    ''' </summary>
    Private Function PrintOut(code As Integer, setup As Action(Of ChouhyouPrintOut), ParamArray years As Integer()) As Page()
        Dim db As New DbTableShinsa10
        db.GetDataShinsaTouroku(code)
        db.GetDataGijutusyaData(code)
        Dim out As New ChouhyouPrintOut With {.ShinsaCode = code, .ShinsaData = db.DataShinsa10, .KoushuCode = 10, .Keisan = CalcTests.Calculated(code)}
        For Each year As Integer In If(years.Length = 0, {code}, years)
            out.AddChartParamCalc(New KeisanFactory().GetKeisanClass(year))
        Next
        out.ChartParam.ChartImage = Chart : out.ChartParam.ChartImage2 = Chart
        out.ChartParam.ChartImage3 = Chart : out.ChartParam.ChartImage4 = Chart
        setup(out)
        out.PrintOut()
        Application.DoEvents()
        Return ReportTests.PreviewPages()
    End Function

    ''' <summary>Renders the open previews and returns, page by page, the layout and the texts put on the report control.</summary>
    Private Shared Function Rendered() As List(Of Dictionary(Of String, String))
        Dim pages As New List(Of Dictionary(Of String, String))
        For Each preview As Sinsa10PreviewForm In ReportTests.Previews()
            Dim control As Object = ReportTests.Member(Of Object)(preview, "PrintControl1")
            Dim field = Function(name As String) control.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(control)
            Dim doc = ReportTests.Member(Of PrintDocument)(preview, "PrintDocument1")
            AddHandler doc.PrintPage, Sub(s, e)
                                          Dim texts = CType(field("_items"), List(Of KeyValuePair(Of String, String))).ToDictionary(Function(p) p.Key, Function(p) p.Value)
                                          texts("layout") = CStr(field("_layout"))
                                          pages.Add(texts)
                                      End Sub
            doc.PrintController = New PreviewPrintController
            doc.Print()
        Next
        Return pages
    End Function

    Private Shared Function N(value As Long) As String
        Return Format(value, "#,##0")
    End Function

    ''' <summary>Prefecture 13's positioning statistics replaced by rank rows (JUNI, Y, Y1..Y8 thresholds).</summary>
    Private Shared Sub StoreRanks(rows As String)
        TestDb.Exec(Position, "DELETE FROM tblKjkHeikin WHERE CKUCOD = 13; DELETE FROM TBLKJKJUNI WHERE CKUCOD = 13")
        TestDb.Exec(Position, "INSERT INTO tblKjkHeikin VALUES (13, 3, 1.1, 5.2, 20.1, 2.2, 150.5, 40.4, 0.3, 0.9)")
        TestDb.Exec(Position, "INSERT INTO TBLKJKJUNI VALUES " & rows.Replace("(", "(13, "))
    End Sub

    ' ---- R7 score lists ----

    <Fact>
    Public Sub InputDataList_AndWithFiscalPeriodChange()
        CalcTests.InsertReview(1, 0)
        ' a 6-month current period: the change list adds 6/12 of the period before
        TestDb.Exec(User, "INSERT INTO Kojiseko (ShinsaCode, ToukiFromYMD, ToukiToYMD, Choku2FromYMD, Choku2ToYMD) " &
                          "VALUES (1, '2023-10-01 00:00:00', '2024-03-31 00:00:00', '2022-10-01 00:00:00', '2023-09-30 00:00:00')")
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool経営事項審査入力データリスト = True
                                    o.Bool経営事項審査入力データリスト決算期変更 = True
                                End Sub)
        Assert.Equal({T.C_KeieijikouShinsaNyuuryokuDataList, T.C_KeieijikouShinsaNyuuryokuDataList}, ReportTests.Types(pages))
        With pages(0).KeieijikouShinsaNyuuryokuDataList
            Assert.Equal("【経営事項審査入力データリスト】", .TextTitle)
            Assert.Equal("株式会社テスト建設", .TextKigyoumei)
            Assert.Equal("012345号", .TextKyokabangou)
            Assert.Equal({"80,000", "100,000", "120,000"}, {.Hyou1KanseiKoujidataChokuzen3ki(0), .Hyou1KanseiKoujidataChokuzen2ki(0), .Hyou1KanseiKoujidataKijunKessan(0)})
            Assert.Equal("", .Hyou1KanseiKoujidataKijunKessan(3))      ' 30 not applied
            Assert.Equal({"2", "3", "4"}, {.Hyou1GijutuShokuinsuu1kyuu(0), .Hyou1GijutuShokuinsuu2Kyuu(0), .Hyou1GijutuShokuinsuuSonota(0)})
            Assert.Equal("170,000", .Hyou1KanseiKoujidataKijunKessanGoukei)
            Assert.Equal({"0", "80,000", "100,000"}, {.Hyou2Chokuzen3ki(15), .Hyou2Chokuzen2ki(15), .Hyou2KijunKessan(15)})
            Assert.Equal("20年", .Hyou4W2EigyouNensuu)
        End With
        With pages(1).KeieijikouShinsaNyuuryokuDataList
            Assert.Equal("【経営事項審査入力データリスト(決算期変更)】", .TextTitle)
            Assert.Equal("170,000", .Hyou1KanseiKoujidataKijunKessan(0))
        End With
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ConsolidatedInputDataList_AndWithFiscalPeriodChange()
        TestDb.Exec(User, "INSERT INTO ShinsaTouroku (ShinsaCode, Syougou, HoujinKojin, DaijinChijiCode, Keisankijun) VALUES (4, '連結建設', 2, 13, 1)")
        CalcTests.Lite(4, "(15,90000,85000,0),(25,50000,0,0),(26,250000,230000,0),(27,70000,0,0),(28,50000,0,0),(29,80000,0,0)," &
                          "(30,10000,0,0),(31,130000,0,0),(32,240000,0,0),(33,36000,0,0),(34,600,0,0),(35,1800,0,0),(36,9000,0,0),(37,12000,8000,0)")
        CalcTests.Kansei(4, "(0,10,1,240000,220000,200000)")
        Dim pages = PrintOut(4, Sub(o)
                                    o.Bool連結経営事項審査入力データリスト = True
                                    o.Bool連結経営事項審査入力データリスト決算期変更 = True
                                End Sub)
        Assert.Equal({T.C_RenketuKeieijikouShinsaNyuuryokuDataList, T.C_RenketuKeieijikouShinsaNyuuryokuDataList}, ReportTests.Types(pages))
        Assert.Equal("連結【経営事項審査入力データリスト(決算期変更)】", pages(1).RenketuKeieijikouShinsaNyuuryokuDataList.TextTitle)
        With pages(0).RenketuKeieijikouShinsaNyuuryokuDataList
            Assert.Equal("連結【経営事項審査入力データリスト】", .TextTitle)
            Assert.Equal("連結建設", .TextKigyoumei)
            Assert.Equal("240,000", .Hyou1KanseiKoujidataKijunKessan(0))
            Assert.Equal({"230,000", "250,000"}, {.Hyou2Chokuzen2ki(2), .Hyou2KijunKessan(2)})    ' 総資本（連結）
            Assert.Equal({"85,000", "90,000"}, {.Hyou3Chokuzen2ki(7), .Hyou3KijunKessan(7)})      ' 単独の純資産
            Assert.Equal({"8,000", "12,000"}, {.Hyou3Chokuzen2ki(6), .Hyou3KijunKessan(6)})       ' 営業キャッシュフロー
        End With
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub GekihenList_TheFourChoicesSideBySide()
        CalcTests.InsertReview(1, 0)
        Dim pages = PrintOut(1, Sub(o) o.Bool激変緩和評点一覧 = True)
        Assert.Equal({T.C_GekihenKanwaHyoutenItiran}, ReportTests.Types(pages))
        Dim calc = New KeisanFactory().GetKeisanClass(1)
        With pages(0).GekihenKanwaHyoutenItiran
            Assert.Equal("株式会社テスト建設", .HyouLeftKigyoumei)
            Assert.Equal("719", .Hyou3HyoutenY)
            Assert.Equal({"010", "020", ""}, {.Hyou4Code(1), .Hyou4Code(2), .Hyou4Code(3)})
            Dim columns = { .Hyou4P1, .Hyou4P2, .Hyou4P3, .Hyou4P4}
            Dim x21 = { .Hyou2JikoShihongakuTensuu.P1, .Hyou2JikoShihongakuTensuu.P2, .Hyou2JikoShihongakuTensuu.P3, .Hyou2JikoShihongakuTensuu.P4}
            Dim p10 As New List(Of Long)
            For g As Integer = 1 To 4
                calc.Gekihen = g
                calc.CalcALL()
                p10.Add(calc.P(10))
                Assert.Equal(N(calc.X1(10)), columns(g - 1)(1).X1)
                Assert.Equal(N(calc.Z2(20)), columns(g - 1)(2).Z2)
                Assert.Equal(N(calc.X21), x21(g - 1))
            Next
            ' 完成工事高 2年平均 (P1, P3) が 3年平均 (P2, P4) より高い: 最高点の欄に * が付く
            For g As Integer = 0 To 3
                Assert.Equal(If(p10(g) = p10.Max(), "*", "") & N(p10(g)), columns(g)(1).P1)
            Next
            Assert.Equal({"2年", "3年", "1年", "2年"}, { .Hyou1NenkanHeukinKankoudaka.P1, .Hyou1NenkanHeukinKankoudaka.P2, .Hyou1JikoShihongaku.P1, .Hyou1JikoShihongaku.P4})
        End With
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub JointVentureResult_FromTheMembersCalculator()
        CalcTests.InsertReview(1, 0)
        CalcTests.InsertReview(2, 1)
        Dim jv As New KeisanJV(1, 2) With {.warimashi = 10}
        jv.CalcALL()
        Dim pages = PrintOut(1, Sub(o)
                                    o.BoolＪＶ評点計算結果 = True
                                    o.Keisan = jv
                                End Sub)
        Assert.Equal({T.C_JV}, ReportTests.Types(pages))
        Dim page = Rendered().Single()
        Assert.Equal("2012JV評点計算結果.rpr", page("layout"))
        Assert.Equal({"審査1", "審査2"}, {page("TableKigyo.KigyoName1"), page("TableKigyo.KigyoName2")})
        ' 土木 (row 4): P 838, P' 922, 完成工事高 220,000 → X1 801; 建築 (row 6)
        Assert.Equal({"838", "922", "220,000", "801"}, {page("TableHyou1(4,2)"), page("TableHyou1(4,3)"), page("TableHyou1(4,6)"), page("TableHyou1(4,7)")})
        Assert.Equal(N(jv.P(20)), page("TableHyou1(6,2)"))
        Assert.Equal({"720", "704", "1,067"}, {page("TableY.Y"), page("TableX2.X2"), page("TableW10.W")})
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SimulationMode_ForecastVersionsFromTheHostsCalculator()
        CalcTests.InsertReview(1, 0)
        Dim simulated As KeisanHoujin = Nothing
        Dim gekihen As Integer, simulatedP As Long
        Dim pages = PrintOut(1, Sub(o)
                                    ' the host's simulation: 土木 completed work 200,000 in the base period
                                    simulated = o.Keisan
                                    For Each r As DataRow In simulated.KankodakaCache.Select("KousyuCode = 10")
                                        r("KIJUN") = 200000
                                    Next
                                    simulated.CalcALL()
                                    gekihen = simulated.Gekihen
                                    simulatedP = simulated.P(10)
                                    o.IsSimulationMode = True
                                    o.Bool経営事項審査入力データリスト = True
                                    o.Bool博士10総合評定値通知書 = True
                                    o.Bool激変緩和評点一覧 = True
                                    o.Bool項目別シミュレーション完工高表 = True
                                End Sub)
        Assert.Equal({T.C_KeieijikouShinsaNyuuryokuDataList, T.C_SougouHyouteitiTuutisho, T.C_GekihenKanwaHyoutenItiran, T.C_KoumokubetuSimuKanseikoujidakaHyou}, ReportTests.Types(pages))
        ' 項目別シミュレーション scales a calculator of its own from the host's 200,000; the host's is left as it was
        With pages(3).SimuKoumokubetuKanseikoujidataHyou
            Assert.Equal({"200,000", "0", "0", "300,000", "100,000"}, { .TableRow(0).Kankoudaka, .TableRow(0).ZougenTi, .TableRow(0).Sai, .TableRow(100).Kankoudaka, .TableRow(100).ZougenTi})
        End With
        Assert.Equal(200000L, CLng(simulated.KankodakaCache.Select("KousyuCode = 10")(0)("KIJUN")))
        Dim rendered = HostDocumentTests.Rendered()
        Assert.Equal({"2012経営事項審査予想データリスト.rpr", "2021総合評定値予想通知書.rpr", "2011激変緩和評点予想表.rpr", "2011項目別グラフシミュレーション_完成工事高_表.rpr"}, rendered.Select(Function(p) p("layout")))
        Assert.Equal("【経営事項審査予想データリスト】", rendered(0)("TextTitle"))
        Assert.Equal("200,000", rendered(0)("TableHyou1(3,5)"))
        ' the notice: 2年平均 (200,000 + 100,000) / 2 and the simulated P
        Assert.Equal({"150,000", N(simulatedP)}, {rendered(1)("TableHyou1(3,4)"), rendered(1)("TableHyou1(3,3)")})
        Assert.NotEqual(CalcTests.Calculated(1).P(10), simulatedP)
        ' the forecast relief list runs the host's calculator under P1..P4 and puts its choice back
        Assert.Equal(gekihen, simulated.Gekihen)
        simulated.Gekihen = 1
        simulated.CalcALL()
        Assert.Equal("*" & N(simulated.P(10)), rendered(2)("Table4(2,2)"))
        Assert.Empty(Messages)
    End Sub

    ' ---- R8 analyses ----

    <Fact>
    Public Sub ManagementChartAndDiagnosis_FromKeisanY()
        CalcTests.InsertReview(1, 0)
        StoreRanks("(50, 720, 0.6, 6, 20, 2, 150, 40, 0.2, 1), (100, 300, 3, 15, 7, -5, -50, -30, -5, -2)")
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool経営状況チャート = True
                                    o.Bool経営状況診断表 = True
                                End Sub)
        Assert.Equal({T.C_KeieiJoukyouChart, T.C_KeieiJoukyouShindanHyou}, ReportTests.Types(pages))
        With pages(0).KeieiJoukyouChart
            Assert.Equal("東京都", .Tiku)
            Assert.Equal("１億円以上、５億円未満", .UriagedakaKubun)
            Assert.Equal({"0.500", "1.10", "166.667", "150.50"}, { .Jissuti(1), .Heikinti(1), .Jissuti(5), .Heikinti(5)})
            ' the polygon's points (0 … 60, the average on 30): Y1 0.5 is better than its average 1.1
            Assert.InRange(.Wariai(1), 30.01, 60)
            Assert.InRange(.Wariai(3), 0, 29.99)
        End With
        With pages(1).KeieiJoukyouShindanHyou
            Assert.Equal({"719", "100.0％", "5"}, { .Hyouten.Jisuuti, .Hyouten.Kiyodo, .Hyouten.Hantei})
            ' the bars drawn by the preview: rank 50 → 160 × 51%
            Assert.Equal(82, .Hyouten.LineSize)
            Assert.Equal({"0.500", "29.9％", "5.1％(低)", "-0.3％(高)"}, { .JyunShiharaiRisokuHiritu.Jisuuti, .JyunShiharaiRisokuHiritu.Kiyodo, .JyunShiharaiRisokuHiritu.Min, .JyunShiharaiRisokuHiritu.Max})
        End With
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub OverallDiagnosis_OnePagePerAppliedWorkType()
        CalcTests.InsertReview(1, 0)
        CalcTests.Kansei(1, "(0,11,1,1000,1000,0),(0,30,0,5000,5000,0)")
        ' a skilled worker, listed by the document built after the diagnosis
        TestDb.Exec(User, "INSERT INTO Gijutusya (ShinsaCode, NameCode, GijutusyaName, Birthday, GijutusyaKbn) VALUES (1, '001', '技能者一郎', '1980-01-01 00:00:00', '1')")
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool経審の総合診断 = True
                                    o.Bool技能者名簿 = True
                                End Sub)
        ' 11 (applied, but not its own page) and 30 (not applied) get none
        Assert.Equal({T.C_GinouShaMeibo, T.C_KeisinNoSougouShindan, T.C_KeisinNoSougouShindan}, ReportTests.Types(pages))
        Assert.Equal("技能者一郎", pages(0).GinouShaMeibo.Hyou1Shimei(1))
        Assert.Equal({"(対象工種：土木一式 工事)", "(対象工種：建築一式 工事)"}, {pages(1).KeisinNoSougouShindan.TextKoushuName, pages(2).KeisinNoSougouShindan.TextKoushuName})
        Dim calc = CalcTests.Calculated(1)
        Assert.Equal({calc.P(10) & " 点", calc.P(20) & " 点"}, {pages(1).KeisinNoSougouShindan.SougouHyouten, pages(2).KeisinNoSougouShindan.SougouHyouten})
        Assert.StartsWith(calc.X1(10) & "点", pages(1).KeisinNoSougouShindan.T4X1.Hyouten)
        Assert.Empty(Application.OpenForms.OfType(Of WaitForm)())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ItemSimulations_TablesAndGraphs()
        CalcTests.InsertReview(1, 0)
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool項目別シミュレーション完工高表 = True
                                    o.Bool項目別シミュレーション技術者表 = True
                                    o.Bool項目別シミュレーション自己資本表 = True
                                    o.Bool項目別シミュレーション完工高グラフ = True
                                    o.Bool項目別シミュレーション技術者グラフ = True
                                    o.Bool項目別シミュレーション自己資本グラフ = True
                                End Sub)
        Assert.Equal({T.C_KoumokubetuSimuKanseikoujidakaHyou, T.C_KoumokubetuSimuGijutushaShikakuSuuHyou, T.C_KoumokubetuSimuJikoShihonGakuHyou,
                      T.C_KoumokubetuSimuKanseikoujidakaGraph, T.C_KoumokubetuSimuGijutushaShikakuSuuGraph, T.C_KoumokubetuSimuJikoShihonGakuGraph}, ReportTests.Types(pages))
        ' the same edits made by hand on a calculator of the review, each followed by CalcALL
        Dim calc = CalcTests.Calculated(1)
        Dim realP As Long = calc.P(10)
        For Each r As DataRow In calc.KankodakaCache.Select("KousyuCode = 10")
            r("KIJUN") = 180000
        Next
        calc.CalcALL()
        With pages(0).SimuKoumokubetuKanseikoujidataHyou
            Assert.Equal("土木一式", .KoushuName)
            Assert.Equal({"0％", "0", N(realP), "0"}, { .TableRow(0).ZougenRitu, .TableRow(0).ZougenTi, .TableRow(0).P, .TableRow(0).Sai})
            Assert.Equal({"+50％", "60,000", "180,000", "140,000"}, { .TableRow(100).ZougenRitu, .TableRow(100).ZougenTi, .TableRow(100).Kankoudaka, .TableRow(100).Heikin})
            Assert.Equal({N(calc.X1(10)), N(calc.P(10)), CStr(calc.P(10) - realP)}, { .TableRow(100).X1, .TableRow(100).P, .TableRow(100).Sai})
            Assert.Equal({"-50％", "60,000"}, { .TableRow(1).ZougenRitu, .TableRow(1).Kankoudaka})
        End With
        calc = CalcTests.Calculated(1)
        calc.Z1GijtsushaTotal(10) = 36       ' 24 × 1.5
        For Each r As DataRow In calc.GijutushaCache.Select("KousyuCode = 10")
            r("IKKYU") = 0 : r("KOUSHUUKE") = 0 : r("KIKAN") = 0 : r("NIKYU") = 0 : r("KANRIHOSA") = 0 : r("SONOTA") = 36
        Next
        calc.CalcALL()
        With pages(1).SimuGijutushaShikakuSuuHyou
            Assert.Equal({"+50％", "12", "36", N(calc.Z1(10)), N(calc.P(10))}, { .TableRow(100).ZougenRitu, .TableRow(100).ZougenTi, .TableRow(100).GijutushaShikakuSuu, .TableRow(100).Z1, .TableRow(100).P})
        End With
        calc = CalcTests.Calculated(1)
        For Each r As DataRow In calc.KeieijokyoCache.Select("KANJOKAMOKU = 15")
            r("ATAITOUKI") = 50000
        Next
        calc.CalcALL()
        With pages(2).SimuKoumokubetuJikoShihonHyou
            Assert.Equal({"-50％", "-50,000", "50,000", N(calc.X21), N(calc.X2), N(calc.P(10))}, { .TableRow(1).ZougenRitu, .TableRow(1).ZougenTi, .TableRow(1).JikoShihinGaku, .TableRow(1).X21, .TableRow(1).X2, .TableRow(1).P})
        End With
        Assert.Equal({"【　項目別グラフシミュレーション（完成工事高）　】", "【　項目別グラフシミュレーション（技術者資格）　】", "【　項目別グラフシミュレーション（自己資本額）　】"},
                     {pages(3).SimuKoumokubetuGraph.TextTitle, pages(4).SimuKoumokubetuGraph.TextTitle, pages(5).SimuKoumokubetuGraph.TextTitle})
        Assert.Same(Chart, pages(4).SimuKoumokubetuGraph.ChartImage)
        Assert.Equal("土木一式", pages(5).SimuKoumokubetuGraph.KoushuName)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PositioningGraph_TitledWithTheHostsAreaAndWorkType()
        CalcTests.InsertReview(1, 0)
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool評点ポジショニンググラフ = True
                                    o.ChartParam.TaishouChiku = "東京都"
                                    o.ChartParam.KoushuName = "土木一式"
                                End Sub)
        With pages.Single().HyoutenPositioningGraph
            Assert.Equal("【　評点ポジショニンググラフ（東京都・土木一式）　】", .TextTitle)
            Assert.Equal({"株式会社テスト建設", "012345号"}, { .Kigyoumei, .KyokaBangou})
            Assert.Same(Chart, .ChartImage)
        End With
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub AnnualScoreTrend_OneRowPerYearsCalculator()
        CalcTests.InsertReview(1, 0)
        CalcTests.InsertReview(2, 0)
        TestDb.Exec(User, "UPDATE ShinsaTouroku SET ShinsaName = '令和5年', KessanDate = '2023-03-31 00:00:00' WHERE ShinsaCode = 2")
        TestDb.Exec(User, "UPDATE KanseiKoujidaka SET Kijun = 90000 WHERE ShinsaCode = 2 AND KousyuCode = 10 AND MotoukeFlag = 0")
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool年次評点推移グラフ = True
                                End Sub, 1, 2)
        Dim older = CalcTests.Calculated(2)
        With pages.Single().NenjiHyoutenSuiiGraph
            Assert.Equal("対象工種：土木一式", .TextKoushuName)
            Assert.Equal({"審査1", "令和06年03月期", "777", "720", "664", "719", "776", "1,067"},
                         { .HyouData(1).TextTourokumei, .HyouData(1).TextKessanki, .HyouData(1).TextP, .HyouData(1).TextX1, .HyouData(1).TextX2, .HyouData(1).TextY, .HyouData(1).TextZ, .HyouData(1).TextW})
            Assert.Equal({"令和5年", "令和05年03月期", N(older.P(10)), N(older.X1(10))}, { .HyouData(2).TextTourokumei, .HyouData(2).TextKessanki, .HyouData(2).TextP, .HyouData(2).TextX1})
            Assert.Same(Chart, .ChartImage)
        End With
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ManagementTrendGraphAndTable()
        CalcTests.InsertReview(1, 0)
        CalcTests.InsertReview(2, 0)
        TestDb.Exec(User, "UPDATE ShinsaTouroku SET KessanDate = '2023-03-31 00:00:00' WHERE ShinsaCode = 2")
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool経営状況推移グラフ = True
                                    o.Bool経営状況推移グラフ表 = True
                                End Sub, 1, 2)
        Assert.Equal({T.C_KeieiJyoukyouSuiiHyou, T.C_KeieiJyoukyouSuiiGraph}, ReportTests.Types(pages))
        Assert.Equal({"令和06年03月期", "令和05年03月期"}, pages(1).KeieiJyoukyouSuiiGraph.Kessannki.Skip(1))
        Assert.Same(Chart, pages(1).KeieiJyoukyouSuiiGraph.ChartImage)
        With pages(0).KeieiJyoukyouSuiiHyou.HyouDataSuuti(1)
            Assert.Equal({"株式会社テスト建設", "令和06年03月期", "0.500", "15.789", "719"}, { .KigyouMei, .KessanKi, .Y純支払利息率, .Y総資本売上総利益率, .Y})
            ' 千円単位: 固定資産 60,000、利益剰余金 70,000、自己資本 100,000、総資本 200,000 / 180,000、売上高 200,000
            Assert.Equal({"60", "70", "100", "200", "180", "200"}, { .BS固定資産, .BS利益剰余金, .BS自己資本, .BS総資本当期, .BS総資本前期, .PL売上高})
        End With
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub StaffAgeGraph_TheHostsTableAndRatios()
        CalcTests.InsertReview(1, 0)
        ' the host's age table: rows 2-5 are the young, row 13 the total; column 9 all staff, 20 technical staff
        Dim table(13, 21) As String
        For r As Integer = 0 To 13
            For c As Integer = 0 To 21
                table(r, c) = CStr(r)
            Next
        Next
        table(13, 9) = "40" : table(13, 20) = "21"
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool社員年齢構成グラフ = True
                                    o.ChartParam.TableData = table
                                    o.TargetDate = "令和6年4月1日"
                                End Sub, 1, 1)
        Assert.False(pages.Single().Landscape)
        With pages.Single().ShainNenreiKouseiGraph
            Assert.Equal("令和6年4月1日", .TargetDate)
            Assert.Equal({"令和06年03月期", "令和06年03月期"}, .Kessannki.Skip(1))
            Assert.Equal({"3", "12", "40", ""}, { .Table1(3, 5), .Table1(12, 21), .Table1(13, 9), .Table1(13, 11)})
            ' (2 + 3 + 4 + 5) / 40 = 35.0%、14 / 21 = 66.7%
            Assert.Equal({"35.0%", "65.0%", "66.7%", "33.3%"}, { .RatioAllYNG, .RatioAllOLD, .RatioTecYNG, .RatioTecOLD})
            Assert.Same(Chart, .ChartImage4)
        End With
        Assert.Empty(Messages)
    End Sub

    ' ---- the rules ----

    <Fact>
    Public Sub SimulationMode_SwapsFourLayoutsAndTitlesTheAnalysesForecasts()
        CalcTests.InsertReview(1, 0)
        Dim preview As New Sinsa10PreviewForm
        Assert.Equal({"report\2012経営事項審査予想データリスト.rpr", "report\2012連結経営事項審査予想データリスト.rpr", "report\2011激変緩和評点予想表.rpr",
                      "report\2021総合評定値予想通知書.rpr", "report\2011経営状況チャート.rpr", "report\2012経営事項審査予想データリスト.rpr"},
                     {"report\2012経営事項審査入力データリスト.rpr", "report\2012連結経営事項審査入力データリスト.rpr", "report\2011激変緩和評点一覧.rpr",
                      "report\2021総合評定値通知書.rpr", "report\2011経営状況チャート.rpr", "report\2012経営事項審査予想データリスト.rpr"}.Select(AddressOf preview.ConvertChouhyouTypeToReportFileName))
        preview.Dispose()

        Dim titles As New List(Of String)
        For Each simulation As Boolean In {False, True}
            PrintOut(1, Sub(o)
                            o.IsSimulationMode = simulation
                            o.Bool経営状況チャート = True
                            o.Bool経営状況診断表 = True
                            o.Bool経審の総合診断 = True
                        End Sub)
            Dim pages = Rendered()
            Assert.Equal({"2011経営状況チャート.rpr", "2011経営状況診断表.rpr", "2011経審の総合診断.rpr", "2011経審の総合診断.rpr"}, pages.Select(Function(p) p("layout")))
            titles.AddRange(pages.Take(3).Select(Function(p) p("TextTitle")))
            ReportTests.Previews().ForEach(Sub(f) f.Dispose())
        Next
        Assert.Equal({"【　経営状況チャート　】", "【　経営状況診断表　】", "【　経審の総合診断　】",
                      "【　経営状況予想チャート　】", "【　経営状況予想診断表　】", "【　経審の予想診断　】"}, titles)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub RankAndGradeTexts()
        CalcTests.InsertReview(1, 0)
        ' 診断表: Y 719, Y1 0.5, Y2 6, Y3 15.789, Y4 3.5, Y5 166.667 reach the rows up to ranks 60, 10, 30, 40, 50 and 91; Y6 50 is past them all
        StoreRanks("(10, 800, 0, 5, 20, 4, 200, -99, -99, -99), (30, 800, 9, 5, 20, 4, 200, -99, -99, -99), (40, 800, 9, 9, 20, 4, 200, -99, -99, -99), " &
                   "(50, 800, 9, 9, 9, 4, 200, -99, -99, -99), (60, 800, 9, 9, 9, 1, 200, -99, -99, -99), (91, 700, 9, 9, 9, 1, 200, -99, -99, -99)")
        ' 総合診断: SogoRanku rows for 土木 (p01/x01/z01) and y/w/x2
        TestDb.Exec(Position, "DELETE FROM SogoRanku WHERE CkuCod = 13")
        TestDb.Exec(Position, "INSERT INTO SogoRanku (CkuCod, Juni, p01Htn, x01Htn, z01Htn, yHtn, wHtn, x2Htn) VALUES " &
                              "(13, 100, 900, 900, 900, 900, 1000, 900), (13, 99, 800, 700, 800, 800, 990, 800), (13, 98, 700, 600, 790, 700, 980, 700), " &
                              "(13, 97, 690, 590, 785, 690, 970, 690), (13, 90, 680, 580, 782, 680, 960, 680), (13, 81, 670, 570, 780, 670, 950, 650), " &
                              "(13, 60, 660, 560, 778, 660, 940, 640), (13, 50, 650, 550, 700, 650, 930, 630), (13, 3, 0, 0, 0, 0, 0, 0)")
        TestDb.Exec(Position, "UPDATE SogoRanku SET x02Htn = x01Htn, z02Htn = z01Htn WHERE CkuCod = 13")
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool経営状況診断表 = True
                                    o.Bool経審の総合診断 = True
                                End Sub)
        With pages(0).KeieiJoukyouShindanHyou
            Dim rows = { .Hyouten, .JyunShiharaiRisokuHiritu, .FusaiKaitenKikan, .SouShihonUriageSouRiekiritu, .UriagedakaKeijyouriekiritu, .JikoShihonTaiKoteiShisanHiritu, .JikoShihonHiritu}
            ' grade = (101 - rank) \ 10, at least 1
            Assert.Equal({"4", "9", "7", "6", "5", "1", "10"}, rows.Select(Function(r) r.Hantei))
            Assert.Contains("・平均以下の水準であり、改善に向けた行動をとる必要があります。", rows(0).Text)
            Assert.Contains("・極めて良好な状態にあり、この状態を維持するようにしてください。", rows(1).Text)
            Assert.Contains("・良好な状態にあり、当面問題はありません。", rows(2).Text)
            Assert.Contains("・平均以上の水準にありますが、まだ、改善の余地があります。", rows(3).Text)
            Assert.Contains("・平均的水準ですが、改善に向けた行動をとる必要があります。", rows(4).Text)
            Assert.Contains("・極めて低調な水準にあり、早急に改善に向けた行動をとる必要があります。", rows(5).Text)
            Assert.Contains("・極めて良好な状態にあり", rows(6).Text)
        End With
        ' rank = Juni of the highest threshold not above the score: P 777 → 98, X1 720 → 99, X2 664 → 81, Y 719 → 98, Z 776 → 50, W 1067 → 100
        With pages(1).KeisinNoSougouShindan
            Assert.StartsWith("総合評点は優良クラスです。", .TextSougouShindan)
            Assert.StartsWith("当社データベースの中の上位3%です。", .TextSougou)
            Assert.Equal({"トップ層にいます。", "中の上と上位層の中間に位置しています｡", "上位層に位置しています。", "中位に位置しています｡", "トップに位置しています｡"},
                         { .T1X1.Text, .T1X2.Text, .T1Y.Text, .T1Z.Text, .T1W.Text})
            Assert.Equal({99, 81, 50, 100}, { .T1X1.LineSize, .T1X2.LineSize, .T1Z.LineSize, .T1W.LineSize})
        End With
        ' 建築 (x02, z02 as x01, z01): X1 626 → 98, Z 604 → 3
        Assert.Equal({"上位層に位置しています。", "きわめて低位の水準です｡"}, {pages(2).KeisinNoSougouShindan.T1X1.Text, pages(2).KeisinNoSougouShindan.T1Z.Text})
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub YearOverYearRows()
        ' newest first: 審査1, then 審査2 with other figures, then 審査3 with the same as 審査2
        CalcTests.InsertReview(1, 0)
        For Each code As Integer In {2, 3}
            TestDb.Exec(User, "INSERT INTO ShinsaTouroku (ShinsaCode, Syougou, HoujinKojin, DaijinChijiCode) VALUES (" & code & ", '株式会社テスト建設', 0, 13)")
            CalcTests.Lite(code, "(7,0,0,0),(8,100000,50000,0),(14,-35000,0,0),(15,40000,0,0),(16,100000,0,0),(18,10000,0,0),(21,3000,0,0),(22,500,0,0),(24,500,400,0)")
        Next
        Dim pages = PrintOut(1, Sub(o)
                                    o.Bool経営状況推移グラフ表 = True
                                End Sub, 1, 2, 3)
        Dim newer = CalcTests.Calculated(1)
        Dim older = CalcTests.Calculated(2)
        With pages.Single().KeieiJyoukyouSuiiHyou
            Assert.Equal(3, UBound(.HyouDataSuuti))
            Dim change = .HyouDataPsent(1)
            ' amounts: change against the year before, in % of its size (固定資産 from 0 stays 0.0, past ±999.9 is ±1000)
            Assert.Equal({"100.0", "0.0", "300.0", "1000.0", "-50.0"}, {change.BS総資本当期, change.BS固定資産, change.BS利益剰余金, change.PL経常利益, change.PL支払利息})
            ' ratios: difference, sign turned for Y4, Y5, Y6, Y8 and Y
            Assert.Equal({Format(newer.Y1 - older.Y1, "#,##0.##0"), Format(older.Y6 - newer.Y6, "#,##0.##0"), N(CLng(older.Y) - CLng(newer.Y))}, {change.Y純支払利息率, change.Y自己資本比率, change.Y})
            ' the same figures in both older years; the oldest has no year before it
            Assert.Equal({"0.0", "0.000", "0"}, { .HyouDataPsent(2).BS総資本当期, .HyouDataPsent(2).Y純支払利息率, .HyouDataPsent(2).Y})
            Assert.Equal({"－　　", "－　　"}, { .HyouDataPsent(3).Y, .HyouDataPsent(3).PL経常利益})
        End With
        Assert.Empty(Messages)
    End Sub

End Class
