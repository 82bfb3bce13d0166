Imports Shinsa10CalcLib

''' <summary>
''' 計算ライブラリ（001）のジョブと規則。期待値は下の行から手で計算したもの（千円単位）。
''' </summary>
Public Class CalcTests

    ''' <summary>
    ''' Exec's first argument picks the data file that takes the statement; every review row goes to
    ''' this one, and only the KeisanY test writes to Position.
    ''' </summary>
    Private Const User As String = "ShinsaFormUserdata"
    Private Const Position As String = "ShinsaFormPositioningdata"

    ''' <summary>
    ''' 標準の審査データ: 土木(10)と建築(20)を申請、売上高 2億、純資産 1億。
    ''' </summary>
    Friend Shared Sub InsertReview(ByVal code As Integer, ByVal houjinKojin As Integer)
        ' Writes one complete review under code: the header row, whose HoujinKojin picks the
        ' calculator class (0 gives KeisanHoujin and 1 KeisanKojin below), then account items,
        ' completed work for work types 10 and 20, technicians and the other review items. Calls
        ' with codes 1 and 2 write the same amounts, which the JV test relies on.
        Exec(User, String.Format("INSERT INTO ShinsaTouroku (ShinsaCode, ShinsaName, Syougou, DaihyouSei, DaihyouMei, HoujinKojin, DaijinChijiCode, KessanDate, Keisankijun, KyokaBangou) " & _
             "VALUES ({0}, '審査{0}', '株式会社テスト建設', '山田', '太郎', {1}, 13, '2024-03-31 00:00:00', 1, '012345')", code, houjinKojin))
        ' Each tuple is (Kanjokamoku, AtaiTouki, AtaiChoku2, AtaiChoku3), with the code put in
        ' front by Lite; item 15 holds net assets, 100,000 this year, which X21 scores as 715
        ' under the default averaging.
        Lite(code, "(2,20000,18000,15000),(3,5000,4000,3000),(4,1000,1000,1000),(7,60000,55000,0),(8,200000,180000,160000)," & _
                   "(9,10000,9000,8000),(10,15000,14000,12000),(11,6000,5000,4000),(12,60000,0,0),(13,40000,0,0),(14,70000,0,0)," & _
                   "(15,100000,80000,0),(16,170000,0,0),(17,30000,0,0),(18,30000,0,0),(19,8000,6000,0),(20,500,0,0),(21,1500,0,0)," & _
                   "(22,7000,5000,4000),(23,2000,1400,1000),(24,2000,1000,900)")
        ' Rows with MotoukeFlag 1 are the prime-contract amounts, averaged over two years like the
        ' rest: (60,000 + 40,000) / 2 = 50,000 for type 10 and (26,000 + 10,000) / 2 = 18,000 for
        ' type 20.
        Kansei(code, "(0,10,1,120000,100000,80000),(0,20,1,50000,30000,10000),(1,10,0,60000,40000,20000),(1,20,0,26000,10000,0)")
        Exec(User, String.Format("INSERT INTO Gijutusya_Lite (ShinsaCode, KousyuCode, Ikkyu, KoushuUke, KanriHosa, Kikan, Nikyu, Sonota) " & _
             "VALUES ({0},10,2,1,0,1,3,4),({0},20,1,0,0,0,1,0)", code))
        Exec(User, String.Format("INSERT INTO SonotaShinsa (ShinsaCode, KoyouHoken, KenpoNenkin, KenpoNenkin2, TaisyokuKyousai, ItijikinNenkin, RousaiHosyou, " & _
             "EigyouNensuu, Bousai, EigyouTeishi, ShijiSyobun, KansaJuri, KaikeishiSu, KeiriGoukakuSu, KenkyuuKaihatu, WasSaisei, KensetsukikiSu, " & _
             "HasISO9001, HasISO14001, StaffSu, YouthStaffSu, NewYouthStaffSu, CPDPoints, GijutusyaSu, LevelupSu, GinousyaSu, KojoTaisyoSu, " & _
             "JoseiNintei, JisedaiNintei, WakamonoNintei, RirekiSochi, EcoAction, RirekiSochiTekiyo) " & _
             "VALUES ({0},1,1,1,1,2,1, 20,1,2,2,3,0,1,100000,2,3, 1,2,10,2,0,150,10,1,10,0, 4,2,2,2,1,0)", code))
    End Sub

    ''' <summary>
    ''' Every "(" in rows gets the code inserted after it, so rows must hold one parenthesised tuple
    ''' per row and no "(" inside a value.
    ''' </summary>
    Friend Shared Sub Lite(ByVal code As Integer, ByVal rows As String)
        Exec(User, "INSERT INTO KeieiKiboJoukyou_Lite (ShinsaCode, Kanjokamoku, AtaiTouki, AtaiChoku2, AtaiChoku3) VALUES " & _
             rows.Replace("(", "(" & code & ","))
    End Sub

    ''' <summary>rows: (MotoukeFlag, KousyuCode, ShinseiFlg, Kijun, KijunMae, Tyokuzen3)</summary>
    Friend Shared Sub Kansei(ByVal code As Integer, ByVal rows As String)
        Exec(User, "INSERT INTO KanseiKoujidaka (ShinsaCode, MotoukeFlag, KousyuCode, ShinseiFlg, Kijun, KijunMae, Tyokuzen3) VALUES " & _
             rows.Replace("(", "(" & code & ","))
    End Sub

    ''' <summary>
    ''' Builds the calculator that the factory picks for the stored review and runs CalcALL once;
    ''' tests that change Gekihen or other settings first build the object themselves and call
    ''' CalcALL afterwards.
    ''' </summary>
    Friend Shared Function Calculated(ByVal code As Integer) As KeisanHoujin
        Dim c As KeisanHoujin = New KeisanFactory().GetKeisanClass(code)
        c.CalcALL()
        Return c
    End Function

    <Fact>
    Public Sub CorporateReview_ScoresEachWorkType()
        ' A fresh data folder per test, so the review codes 1 and 2 that several tests insert
        ' never collide.
        NewDataFolder()
        InsertReview(1, 0)
        Dim c As KeisanHoujin = Calculated(1)

        Assert.IsType(Of KeisanHoujin)(c)
        Assert.Equal("株式会社テスト建設", c.Shougou)
        ' X1: 2年平均 110,000 → 720、40,000 → 626
        Assert.Equal({720L, 626L}, {c.X1(10), c.X1(20)})
        ' X2: 自己資本 100,000 → 715、利益額 (8,000+2,000+6,000+1,000)/2 = 8,500 → 613
        Assert.Equal({715L, 613L, 664L}, {c.X21, c.X22, c.X2})
        ' Y: Y1 0.5, Y2 6, Y3 15.789, Y4 3.5, Y5 166.667, Y6 50, Y7 0.058, Y8 0.7 → A 0.81 → 719
        Assert.Equal({0.5, 6, 15.789, 3.5, 166.667, 50, 0.058, 0.7}, {c.Y1, c.Y2, c.Y3, c.Y4, c.Y5, c.Y6, c.Y7, c.Y8})
        Assert.Equal(719.0, c.Y)
        ' Z: 技術職員数値 24 → 784、元請 50,000 → 745 → 776；7 → 597、18,000 → 633 → 604
        Assert.Equal({784L, 745L, 776L, 597L, 633L, 604L}, {c.Z1(10), c.Z2(10), c.Z(10), c.Z1(20), c.Z2(20), c.Z(20)})
        ' W: W1 49, W2 30, W3 20, W4 0, W5 8, W6 0, W7 7, W8 8 → 122 × 10 × 175/200 = 1067
        Assert.Equal({49L, 30L, 20L, 0L, 8L, 0L, 7L, 8L, 1067L}, {c.W1, c.W2, c.W3, c.W4, c.W5, c.W6, c.W7, c.W8, c.W})
        ' P = 0.25X1 + 0.15X2 + 0.2Y + 0.25Z + 0.15W: 777.45 → 777、710.95 → 711
        Assert.Equal({777L, 711L, 0L}, {c.P(10), c.P(20), c.P(30)})
    End Sub

    <Fact>
    Public Sub SoleProprietor_UsesItsOwnY()
        NewDataFolder()
        InsertReview(2, 1)
        Dim c As KeisanHoujin = Calculated(2)

        ' IsType checks the exact type; the value still fits a KeisanHoujin variable, so
        ' KeisanKojin derives from it.
        Assert.IsType(Of KeisanKojin)(c)
        Assert.Equal("個人", c.HoujinKojinRenketsu)
        ' 個人: キャッシュフローに法人税等がなく 9,000 と 6,000 → Y7 0.075、Y8 は純資産 → 1.0、A 0.82 → 720
        Assert.Equal({0.075, 1.0, 720.0}, {c.Y7, c.Y8, c.Y})
        ' Only Y differs from review 1 for type 10: 777.45 + 0.2 × (720 − 719) = 777.65, which
        ' rounds to 778.
        Assert.Equal(778L, c.P(10))
    End Sub

    <Fact>
    Public Sub ConsolidatedReview_UsesConsolidatedItems()
        NewDataFolder()
        ' A header with HoujinKojin 2 and no completed-work or technician rows, so only Y and X21
        ' are checked.
        Exec(User, "INSERT INTO ShinsaTouroku (ShinsaCode, Syougou, HoujinKojin, DaijinChijiCode, Keisankijun) VALUES (4, '連結建設', 2, 13, 1)")
        Lite(4, "(15,90000,85000,0),(25,50000,0,0),(26,250000,230000,0),(27,70000,0,0),(28,50000,0,0),(29,80000,0,0)," & _
                "(30,10000,0,0),(31,130000,0,0),(32,240000,0,0),(33,36000,0,0),(34,600,0,0),(35,1800,0,0),(36,9000,0,0),(37,12000,8000,0)")
        Dim c As KeisanHoujin = New KeisanFactory().GetKeisanClass(4)
        ' Gekihen 3 averages equity over two years (see the Gekihen test): item 15 gives (90,000 +
        ' 85,000) / 2 = 87,500, which scores 705.
        c.Gekihen = 3
        c.CalcALL()

        Assert.IsType(Of KeisanRenketsu)(c)
        ' 連結: Y5 (130,000-10,000)/50,000、Y6 120,000/250,000、Y7 連結キャッシュフロー → A 0.87 → 729
        Assert.Equal({0.5, 6, 15, 3.75, 240, 48, 0.1, 0.8, 729}, {c.Y1, c.Y2, c.Y3, c.Y4, c.Y5, c.Y6, c.Y7, c.Y8, c.Y})
        ' 自己資本は単独の純資産の2年平均 87,500 → 705
        Assert.Equal(705L, c.X21)
    End Sub

    <Fact>
    Public Sub JointVenture_ScoresFromMembers()
        NewDataFolder()
        InsertReview(1, 0)
        InsertReview(2, 1)
        ' Both members carry the same rows, so each summed value is twice review 1's: 110,000 × 2
        ' = 220,000 of completed work, technician value 24 × 2 = 48, prime contracts 50,000 × 2 =
        ' 100,000.
        Dim jv As New KeisanJV(1, 2)
        jv.warimashi = 10
        jv.CalcALL()

        ' 完成工事高 220,000 → 801、技術職員数値 48 → 935、元請 100,000 → 832 → Z 914、
        ' 自己資本 200,000 → 767、利益額 17,000 → 642 → X2 704、Y (719+720)/2 → 720、W 1067
        Assert.Equal({801L, 914L, 704L}, {jv.X1(10), jv.Z(10), jv.X2})
        Assert.Equal(720.0, jv.Y)
        ' P 838.4 → 838、P' = 838 × 1.1 → 922
        Assert.Equal({838L, 922L}, {jv.P(10), jv.PDash(10)})
    End Sub

    <Fact>
    Public Sub KeisanY_RanksStoredReviewAgainstPositioning()
        NewDataFolder()
        InsertReview(1, 0)
        ' 都道府県・工種の名前は配布のマスタ。東京都(13)の統計行だけこのテストの行に入れ替える
        Exec(Position, "DELETE FROM tblKjkHeikin WHERE CKUCOD = 13; DELETE FROM TBLKJKJUNI WHERE CKUCOD = 13; DELETE FROM tblPosData WHERE CkuCod = 13")
        Exec(Position, "INSERT INTO tblKjkHeikin VALUES (13, 3, 1.1, 5.2, 20.1, 2.2, 150.5, 40.4, 0.3, 0.9)")
        ' The third value of each rank row is the Y threshold; rank 50's 720 is the one the
        ' expected JuniY refers to.
        Exec(Position, "INSERT INTO TBLKJKJUNI VALUES (13, 1, 900, -0.3, 0.9, 60, 5, 350, 68, 14, 90), " & _
                       "(13, 50, 720, 0.6, 6, 20, 2, 150, 40, 0.2, 1), (13, 100, 300, 3, 15, 7, -5, -50, -30, -5, -2)")
        ' Three peers for work type 10 with sales 300,000, 500,000 and 900,000; five times the
        ' average 110,000 is 550,000, so the 900,000 row is left out and two remain.
        Exec(Position, "INSERT INTO tblPosData VALUES (13, 10, 300000, 800, 700, 650, 700, 720, 900), " & _
                       "(13, 10, 500000, 820, 710, 660, 710, 730, 910), (13, 10, 900000, 900, 800, 700, 750, 800, 950)")
        Dim ky As New KeisanY
        ky.Comp = New KeisanFactory().GetKeisanClass(1)
        ky.KoushuCode = 1
        ky.Calc()

        Assert.Equal("東京都", ky.TodofukenName)
        Assert.Equal("１億円以上、５億円未満", ky.KibobetsuString)
        ' After the delete only one average row for prefecture 13 exists, so 1.1 can come only
        ' from the row inserted above.
        Assert.Equal(1.1, ky.HeikinY1)
        ' Y 719 に届く最も下の順位は 50（閾値 720）→ 10段階評価 5
        Assert.Equal({50L, 5L}, {ky.JuniY, ky.Lank10StageY})
        ' 完成工事高が平均 110,000 の5倍以下の同業者のみ
        Assert.Equal(2, ky.lstPositionP.Count)
    End Sub

    <Fact>
    Public Sub CacheEdits_AreKeptByTheNextCalcALL()
        NewDataFolder()
        InsertReview(1, 0)
        Dim c As KeisanHoujin = Calculated(1)

        ' 完成工事高（基準決算）、技術職員、純資産をシミュレーションと同じように書き換える
        For Each r As DataRow In c.KankodakaCache.Select("KousyuCode = 10")
            ' With KijunMae still 100,000 the two-year average becomes (200,000 + 100,000) / 2 =
            ' 150,000.
            r("KIJUN") = 200000
        Next
        ' The total and the type 10 rows are changed together, all 30 in SONOTA with the other
        ' columns zeroed, so the per-type total and the row data agree at 30.
        c.Z1GijtsushaTotal(10) = 30
        For Each r As DataRow In c.GijutushaCache.Select("KousyuCode = 10")
            r("IKKYU") = 0 : r("KOUSHUUKE") = 0 : r("KIKAN") = 0 : r("NIKYU") = 0 : r("KANRIHOSA") = 0
            r("SONOTA") = c.Z1GijtsushaTotal(10)
        Next
        For Each r As DataRow In c.KeieijokyoCache.Select("KANJOKAMOKU = 15")
            ' Under the default averaging X21 uses this year's item 15 alone, so 150,000 scores
            ' 744 even though AtaiChoku2 stays 80,000.
            r("ATAITOUKI") = 150000
        Next
        ' CalcALL runs again on the same object; the expected values show it scores the edited
        ' caches rather than reading the database again.
        c.CalcALL()

        ' 平均 150,000 → X1 756、技術職員数値 30 → Z1 822、自己資本 150,000 → X21 744
        Assert.Equal({150000L, 756L, 822L, 744L}, {c.X1KankoudakaHeikin(10), c.X1(10), c.Z1(10), c.X21})
    End Sub

    ''' <summary>評点テーブルの区分の端（基底クラスの計算をそのまま使う）</summary>
    Private Class TableProbe
        Inherits KeisanHoujin
        ''' <summary>
        ''' Values that the two overrides hand to Calc_X2, so X2 is scored from given numbers with
        ''' no review behind them.
        ''' </summary>
        Private _shihon, _rieki As Long

        Protected Overrides Function GetJikoshihon() As Long
            Return _shihon
        End Function
        Protected Overrides Function GetRiekigaku() As Long
            Return _rieki
        End Function

        Public Function X1Of(ByVal v As Long) As Long
            Return GetX1Point(v)
        End Function
        Public Function Z2Of(ByVal v As Long) As Long
            Return GetZ2Point(v)
        End Function
        Public Function Z1Of(ByVal total As Long) As Long
            Z1GijtsushaTotal(1) = total
            Return Calc_Z1(1)
        End Function
        Public Function X2Of(ByVal shihon As Long, ByVal rieki As Long) As Long()
            _shihon = shihon : _rieki = rieki
            Calc_X2()
            Return {X21, X22, X2}
        End Function
    End Class

    <Fact>
    Public Sub PointTables_AtBandEdges()
        Dim t As New TableProbe
        Assert.Equal({397L, 527L, 528L, 2308L, 2309L}, {t.X1Of(0), t.X1Of(9999), t.X1Of(10000), t.X1Of(99999999), t.X1Of(100000000)})
        Assert.Equal({510L, 559L, 572L, 2334L, 2335L}, {t.Z1Of(0), t.Z1Of(4), t.Z1Of(5), t.Z1Of(15499), t.Z1Of(15500)})
        Assert.Equal({241L, 2864L, 2865L}, {t.Z2Of(0), t.Z2Of(99999999), t.Z2Of(100000000)})
        ' マイナスは 0 円として評価
        Assert.Equal({361L, 547L, 454L}, t.X2Of(-5, -5))
        ' X2 is the mean of X21 and X22 rounded down: (592 + 631) / 2 = 611.5 gives 611, and
        ' (2,114 + 2,447) / 2 = 2,280.5 gives 2,280.
        Assert.Equal({592L, 631L, 611L}, t.X2Of(12000, 12000))
        Assert.Equal({2114L, 2447L, 2280L}, t.X2Of(300000000, 30000000))
    End Sub

    <Fact>
    Public Sub Gekihen_ChoosesAveragingOfWorkAndEquity()
        NewDataFolder()
        InsertReview(1, 0)
        Dim c As KeisanHoujin = New KeisanFactory().GetKeisanClass(1)
        Dim got As New List(Of Long)
        ' The same object is recalculated with Gekihen 1 to 4; the expected values show odd values
        ' taking the two-year work average and even ones the three-year, while 1 and 2 score this
        ' year's equity and 3 and 4 its two-year average.
        For g As Integer = 1 To 4
            c.Gekihen = g
            c.CalcALL()
            got.AddRange({c.Gekihen_Kankodaka, c.Gekihen_Shihon, c.X1(10), c.X21})
        Next
        ' 完成工事高 2年平均 110,000 → 720／3年平均 100,000 → 711、自己資本 100,000 → 715／2年平均 90,000 → 707
        Assert.Equal({1L, 1L, 720L, 715L, 2L, 1L, 711L, 715L, 1L, 2L, 720L, 707L, 2L, 2L, 711L, 707L}, got.ToArray())
    End Sub

    <Fact>
    Public Sub Y_ZeroSalesDefaultsAndClamps()
        NewDataFolder()
        ' Review 5 has a header only, so each indicator falls back to its zero-sales value.
        Exec(User, "INSERT INTO ShinsaTouroku (ShinsaCode, HoujinKojin) VALUES (5, 0), (6, 0)")
        ' 6: どの指標も良い側の限度を超える決算
        Lite(6, "(7,1000,0,0),(8,1000,1000,0),(12,10,0,0),(14,90000000,0,0),(15,900000,0,0),(16,1000,0,0)," & _
                "(18,900000,0,0),(20,900000,0,0),(22,900,0,0),(24,9000000,9000000,0)")
        Dim zero As KeisanHoujin = Calculated(5)
        Dim big As KeisanHoujin = Calculated(6)

        ' 売上高 0: Y1 5.1、Y2 18、Y4 -8.5、総資本は 3,000万円とみなす → A -3.24 → 41
        Assert.Equal({5.1, 18, 6.5, -8.5, -76.5, 0, 0, 0, 41}, {zero.Y1, zero.Y2, zero.Y3, zero.Y4, zero.Y5, zero.Y6, zero.Y7, zero.Y8, zero.Y})
        Assert.Equal({-0.3, 0.9, 63.6, 5.1, 350, 68.5, 15, 100, 1595}, {big.Y1, big.Y2, big.Y3, big.Y4, big.Y5, big.Y6, big.Y7, big.Y8, big.Y})
    End Sub

    <Fact>
    Public Sub WorkTypes980And990_AndTotals()
        NewDataFolder()
        Exec(User, "INSERT INTO ShinsaTouroku (ShinsaCode, HoujinKojin) VALUES (3, 0)")
        ' Summing the ordinary rows of 50, 290 and 980 gives 30,000 + 10,000 + 5,000 = 45,000 this
        ' year and 20,000 + 10,000 + 3,000 = 33,000 last year, averaging 39,000.
        Kansei(3, "(0,50,1,30000,20000,0),(0,290,1,10000,10000,0),(0,980,1,5000,3000,0),(0,970,0,1000,1000,0),(1,980,0,4000,2000,0)")
        ' One first-class technician for 980 gives the value 5 that Z1 scores as 572 (see the band
        ' test), and 572 × 0.8 = 457.6 rounds down to 457.
        Exec(User, "INSERT INTO Gijutusya_Lite (ShinsaCode, KousyuCode, Ikkyu) VALUES (3, 980, 1)")
        Dim c As KeisanHoujin = Calculated(3)

        ' 980（その他）は X1・Z2 が 0 で Z は Z1 572 の 0.8 倍
        Assert.Equal({0L, 0L, 457L}, {c.X1(980), c.Z2(980), c.Z(980)})
        ' 990 は 50 と 290 の和の平均 35,000 → 614（50 のみは 25,000 → 589）
        Assert.Equal({614L, 589L}, {c.X1(990), c.X1(50)})
        ' 合計（999）は内訳の 970 を除く: 基準決算 45,000、2年平均 39,000
        Assert.Equal({45000L, 39000L}, {c.X1KankoudakaTouki(999), c.Calc_Kansei()})
    End Sub

    <Fact>
    Public Sub KessankiHenkou_ConvertsShortPeriodToTwelveMonths()
        NewDataFolder()
        Exec(User, "INSERT INTO ShinsaTouroku (ShinsaCode, HoujinKojin) VALUES (7, 0)")
        Exec(User, "INSERT INTO Kojiseko (ShinsaCode, ToukiFromYMD, ToukiToYMD, Choku2FromYMD, Choku2ToYMD) " & _
                   "VALUES (7, '2023-10-01 00:00:00', '2024-03-31 00:00:00', '2022-10-01 00:00:00', '2023-09-30 00:00:00')")
        Kansei(7, "(0,10,1,60000,120000,0)")
        Dim c As KeisanHoujin = Calculated(7)
        ' Read before the flag is turned off, since the second CalcALL overwrites these members.
        Dim converted() As Long = {c.X1KankoudakaTouki(10), c.X1KankoudakaHeikin(10)}
        ' Without conversion the raw amounts are used: this year 60,000 and average (60,000 +
        ' 120,000) / 2 = 90,000.
        c.UseKessankiHenkouValue = False
        c.CalcALL()

        Assert.Equal({6, 12}, {c.KonkiTsuki, c.Choku2Tsuki})
        ' 6か月の当期に前期の 6/12 を足す: 60,000 + 60,000
        Assert.Equal({120000L, 120000L}, converted)
        Assert.Equal({60000L, 90000L}, {c.X1KankoudakaTouki(10), c.X1KankoudakaHeikin(10)})
    End Sub

End Class
