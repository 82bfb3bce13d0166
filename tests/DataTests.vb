Imports System.IO
Imports System.Data.SqlServerCe
Imports Shinsa10CalcLib
Imports Shinsa10ChouhyouLib

''' <summary>
''' The data layer through 002's own classes, on a fresh data folder that each test fills with its
''' own rows (TestDb).
''' </summary>
Public Class DataTests

    ''' <summary>
    ''' Base name of the user data file: the missing-file test deletes data/&lt;User&gt;.sdf inside
    ''' the folder that NewDataFolder returns.
    ''' </summary>
    Private Const User As String = "ShinsaFormUserdata"

    ''' <summary>
    ''' Six INSERTs joined by semicolons go through one Exec. Work type 10 gets the distinct amounts
    ''' 100 to 400 from Tyokuzen4 up to Kijun, so the copy test can see each one move back a year,
    ''' and a MotoukeFlag 1 row for type 10 sits beside the two ordinary rows.
    ''' </summary>
    Private Shared Sub AddReview(ByVal code As Integer)
        Exec(User, String.Format("INSERT INTO ShinsaTouroku (ShinsaCode, ShinsaName, Syougou, KessanDate, DaijinChijiCode, HoujinKojin, Keisankijun) VALUES ({0}, '第12期', '株式会社テスト建設', '2024-03-31 00:00:00', 13, 0, 2);" &
            "INSERT INTO KeieiKiboJoukyou (ShinsaCode, Syougou, CityCode, Address, DaijinChijiCode, KaishiDate, SyuuryouDate) VALUES ({0}, '株式会社テスト建設', '13104', '西新宿1-1', 13, '2023-04-01 00:00:00', '2024-03-31 00:00:00');" &
            "INSERT INTO KanseiKoujidaka (ShinsaCode, MotoukeFlag, KousyuCode, ShinseiFlg, Tyokuzen4, Tyokuzen3, KijunMae, Kijun) VALUES ({0}, 0, 10, 1, 100, 200, 300, 400), ({0}, 0, 50, 1, 0, 10, 20, 30), ({0}, 1, 10, 1, 0, 50, 60, 70);" &
            "INSERT INTO Gijutusya (ShinsaCode, NameCode, GijutusyaName, Birthday, KousyuCode1, ShikakuCode1, Kousyuu1, GijutusyaKbn) VALUES ({0}, 'a001', '山田太郎', '1980-05-01 00:00:00', 1, '113', 1, '0');" &
            "INSERT INTO Tyukihyo1 (ShinsaCode, Tyu1, TegataWaribiki) VALUES ({0}, '重要な会計方針', 1500);" &
            "INSERT INTO Ininjou (ShinsaCode, Jimusyo, Shimei, OutSelect1) VALUES ({0}, 'テスト行政書士事務所', '佐藤花子', 1);", code))
    End Sub

    ''' <summary>
    ''' Runs through the library's own ShinsaDbLib rather than Exec, fails the test with ErrMsg when
    ''' the query fails, and returns the first column of the first row; a query with no rows throws.
    ''' </summary>
    Private Shared Function Scalar(ByVal sql As String) As Object
        Dim d As New ShinsaDbLib
        d.SetCONN()
        d.SetSQL(sql)
        Assert.True(d.GetDataSet(), d.ErrMsg)
        Return d.ResultData.Tables(0).Rows(0)(0)
    End Function

    <Fact>
    Public Sub ReviewIsReadBackThroughDbTableShinsa10()
        NewDataFolder()
        AddReview(101)

        Dim db As New DbTableShinsa10
        Assert.True(db.GetData(101), db.ErrMsg)
        With db.DataShinsa10
            Assert.Equal("株式会社テスト建設", .ShinsaTouroku.Syougou)
            ' The stored text with a midnight time comes back as a Date.
            Assert.Equal(#3/31/2024#, .ShinsaTouroku.KessanDate)
            Assert.Equal(13, .ShinsaTouroku.DaijinChijiCode)
            Assert.Equal("13104", .KeieiKiboJoukyou.CityCode)
            Assert.Equal(#4/1/2023#, .KeieiKiboJoukyou.KaishiDate)
            ' The ordinary list holds only MotoukeFlag 0 rows, type 10 then 50, while the type 10
            ' MotoukeFlag 1 row (Kijun 70) appears in its own list below.
            Assert.Equal(New Long() {400, 30}, .KanseiKoujidakaList.Take(2).Select(Function(k) k.Kijun).ToArray())
            Assert.Equal(70L, .MotoukeKanseiKoujidakaList(0).Kijun)
            Assert.Equal("山田太郎", .GijutusyaList(0).GijutusyaName)
            Assert.Equal(#5/1/1980#, .GijutusyaList(0).Birthday)
            Assert.Equal("重要な会計方針", .Tyukihyo1.Tyu1)
            Assert.Equal(1500L, .Tyukihyo1.TegataWaribiki)
        End With
    End Sub

    <Fact>
    Public Sub PrintSettingsAreSavedAndReadAgain()
        NewDataFolder()
        Dim save As New DbTableFormPrintInfo
        With save.DataFormPrintInfoData
            .ShinsaCode = 101
            ' Holds a CRLF so the round trip is checked on text with a line break.
            .Shinseisya = "東京都新宿区西新宿1-1" & vbCrLf & "株式会社テスト建設"
            .RenrakuTel = "03-0000-0000"
            .GenkaFlag = 1
            .GenkaGaku = 1234567
        End With
        Assert.True(save.PutData(), save.ErrMsg)
        save.DataFormPrintInfoData.Syoshi = "行政書士 佐藤花子"
        ' PutData runs a second time for the same ShinsaCode; the count below stays 1, so it
        ' replaces the saved row instead of adding one.
        Assert.True(save.PutData(), save.ErrMsg)

        Dim info As New FormPrintInfoLib
        Assert.True(info.GetPrintInfo(101))
        Assert.Equal("行政書士 佐藤花子", info.strctPrintInfo.strSyoshi)
        Assert.Equal(save.DataFormPrintInfoData.Shinseisya, info.strctPrintInfo.strShinseisya)
        Assert.Equal(1S, info.strctPrintInfo.shtGenkaFlag)
        Assert.Equal(1234567L, info.strctPrintInfo.lGenkaGaku)
        Assert.Equal(1L, CLng(Scalar("select count(*) from FormPrintInfo")))
    End Sub

    <Fact>
    Public Sub ReviewIsCopiedToANewCodeRolledForward()
        NewDataFolder()
        AddReview(101)
        ' Set only on the old review, so the copy can be checked below for keeping them unchanged.
        Exec(User, "UPDATE ShinsaTouroku SET Kessanki = 12, KessankiTo = '2024-03-31 00:00:00' WHERE ShinsaCode = 101")
        Dim touroku As New DbTableShinsaTouroku
        Assert.True(touroku.GetData(101), touroku.ErrMsg)
        touroku.DataShinsaTourokuData.ShinsaCode = 102
        touroku.DataShinsaTourokuData.ShinsaName = "第13期"

        Dim copy As New DbTableCopyCls
        copy.ShinsaCodeOld = 101
        copy.ShinsaCodeNew = 102
        copy.UpdateOn = True
        ' The new header comes from the old one read back with code and name changed; the copy
        ' then carries the other tables checked below from 101 to 102.
        copy.SqlShinsaTouroku = touroku.GetSqlInsert()
        Assert.True(copy.ExecTableDataCopy(), copy.ErrMsg)

        Dim db As New DbTableShinsa10
        Assert.True(db.GetData(102), db.ErrMsg)
        With db.DataShinsa10
            Assert.Equal("第13期", .ShinsaTouroku.ShinsaName)
            Assert.Equal(12, .ShinsaTouroku.Kessanki)                    ' 決算期 is carried over as it was, not rolled forward
            Assert.Equal(#3/31/2024#, .ShinsaTouroku.KessankiTo)
            ' With UpdateOn set, dates and amounts move on a year: KaishiDate advances one year,
            ' the old Kijun 400 becomes KijunMae, the old Tyokuzen3 200 becomes Tyokuzen4, and
            ' Kijun starts at 0.
            Assert.Equal(#4/1/2024#, .KeieiKiboJoukyou.KaishiDate)
            Assert.Equal(0L, .KanseiKoujidakaList(0).Kijun)
            Assert.Equal(400L, .KanseiKoujidakaList(0).KijunMae)
            Assert.Equal(200L, .KanseiKoujidakaList(0).Tyokuzen4)
            Assert.Equal(0L, .MotoukeKanseiKoujidakaList(0).Kijun)       ' 元請 rows are copied and rolled forward too
            Assert.Equal(70L, .MotoukeKanseiKoujidakaList(0).KijunMae)
            Assert.Equal("a001", .GijutusyaList(0).NameCode)
            Assert.Equal("重要な会計方針", .Tyukihyo1.Tyu1)
            Assert.Equal("佐藤花子", .Ininjou.Shimei)
        End With
        ' the old review stays as it was
        Assert.Equal(400L, CLng(Scalar("select Kijun from KanseiKoujidaka where ShinsaCode = 101 and KousyuCode = 10 and MotoukeFlag = 0")))
    End Sub

    <Fact>
    Public Sub SavingTheNewReviewAloneRunsOneStatementAndReportsAFailure()
        NewDataFolder()
        Dim touroku As New DbTableShinsaTouroku
        touroku.DataShinsaTourokuData.ShinsaCode = 103
        touroku.DataShinsaTourokuData.Syougou = "有限会社サンプル"

        Dim copy As New DbTableCopyCls
        Assert.False(copy.ExecTableDataSave())      ' nothing to run
        copy.SqlShinsaTouroku = touroku.GetSqlInsert()
        Assert.True(copy.ExecTableDataSave(), copy.ErrMsg)
        Assert.Equal("有限会社サンプル", CStr(Scalar("select Syougou from ShinsaTouroku where ShinsaCode = 103")))

        ' The failing statement gives False instead of throwing, and ErrMsg holds the table name,
        ' which appears both in SQLite's message and in the command text that the exception
        ' message carries.
        copy.SqlShinsaTouroku = "Insert into NoSuchTable (ShinsaCode) Values (1)"
        Assert.False(copy.ExecTableDataSave())
        Assert.Contains("NoSuchTable", copy.ErrMsg)
    End Sub

    <Fact>
    Public Sub AddressLookUpsJoinPrefectureAndMunicipality()
        NewDataFolder()
        ' Its code belongs to no prefecture row.
        Exec(User, "INSERT INTO ChiikiMaster (ChiikiCode, ChiikiName) VALUES ('99001', '所属のない町')")

        Assert.Equal("東京都新宿区", New CommonDbLib200908().GetShiKuChoSonCodeToName("13104"))
        Assert.Equal("北海道札幌市", New KeieiJikouLib().GetChiikiName("01100"))
        ' The four-digit form without the leading zero finds the same name as 01100.
        Assert.Equal("北海道札幌市", New DbTableChiikiMaster().Get名称In都道府県("1100"))
        ' text + NULL is NULL, as in SQL Server: no prefecture row gives no name
        Assert.Equal("", New CommonDbLib200908().GetShiKuChoSonCodeToName("99001"))
        Assert.Equal("", New KeieiJikouLib().GetChiikiName("00000"))
    End Sub

    <Fact>
    Public Sub MissingDataFileIsReportedAsAnError()
        Dim dir As String = NewDataFolder()
        Dim file As String = Path.Combine(dir, "data", User & ".sdf")
        ' Removes the user data file from the fresh folder so every look-up on it fails at Open.
        IO.File.Delete(file)

        ' FormPrintInfoLib lets the SqlCeException escape, whereas DbTableShinsaTouroku below
        ' returns False and leaves the message in db.ErrMsg.
        Assert.Throws(Of SqlCeException)(Sub() Call New FormPrintInfoLib().GetPrintInfo(101))
        Dim touroku As New DbTableShinsaTouroku
        Assert.False(touroku.GetData(101))
        Assert.NotEqual("", touroku.db.ErrMsg)
        ' Open only checks for the file, so the failed calls leave no empty file behind.
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub WorkTypeMasterLookUps()
        NewDataFolder()
        ' a new instance per look-up, as the reports do (each query adds its rows to the instance's table)
        Assert.Equal("とび・土工・コンクリート", New DbTableKoshuMaster().GetDataKoshuName("05"))
        Assert.Equal("とび・土工・コンクリート", New DbTableKoshuMaster().GetDataGyoushuName("050"))
        Assert.Equal("とび・土工・ｺﾝｸﾘｰﾄ", New DbTableKoshuMaster().GetDataKoushuNameS("05"))
        ' Code and name are joined by the separator passed in.
        Assert.Equal("29:解体", New DbTableKoshuMaster().GetKoshuComboName("29", ":"))
        ' An unknown code gives an empty string, not an error.
        Assert.Equal("", New DbTableKoshuMaster().GetDataKoshuName("99"))

        ' the full list in display order puts each breakdown row under its work type
        Dim m As New DbTableKoshuMaster
        Assert.True(m.GetData())
        Dim codes As String() = m.DataKoshuMasterList.Take(m.RecCount).Select(Function(k) k.GyoshuCode).ToArray()
        ' Breakdown row 011 sits between its work type 010 and the next type 020.
        Assert.Equal(New String() {"010", "011", "020"}, codes.Take(3).ToArray())
        ' the combo list leaves the breakdown rows out
        m = New DbTableKoshuMaster
        Assert.True(m.GetDataCombo())
        Assert.DoesNotContain(m.DataKoshuMasterList.Take(m.RecCount), Function(k) k.KoshuCode = "31" OrElse k.KoshuCode = "41" OrElse k.KoshuCode = "51")

        ' 001's look-up form: N'..' literal, text code against text column
        Dim u As New DbUser
        ' ToQuotedString with both flags gives an N-prefixed literal, which the SQLite layer
        ' strips before running; the row found shows the text code matched the text column.
        Assert.True(u.GetDataSet("SELECT GYOSHUCODE AS コード FROM KOSHUMASTER WHERE KOSHUCODE = " & DbTools.ToQuotedString("01", True, True)), u.ErrMsg)
        Assert.Equal("010", CStr(u.TableSet.Rows(0)("コード")))

        ' completed work joins the master by number against text ('010' = 10)
        AddReview(101)
        Dim kan As New DbTableKanseiKoujidaka
        ' The first row's Kijun 400 is type 10's ordinary row from AddReview.
        Assert.True(kan.GetDataWithKoshuMaster(101, 0), kan.ErrMsg)
        Assert.Equal(400L, kan.DataKanseiKoujidakaDataList(0).Kijun)
    End Sub

    <Fact>
    Public Sub PrefectureLookUpsMatchEveryFormOfTheCode()
        NewDataFolder()
        Assert.Equal("東京都知事", New DaijinChijiMasterLib().GetDaijinChijiName(13))
        Assert.Equal("北海道", New CodeDataLib().GetKenmei(1))                   ' '01' against the number
        Assert.Equal("沖縄県知事", New CodeDataLib().GetAtenaName(47))            ' '47'
        Assert.Equal("国土交通大臣", New CodeDataLib().GetAtenaName(0))
        Dim t As New DbTableDaijinChijiMaster
        ' The text '01' must match prefecture 1 as well.
        Assert.True(t.GetData("01"))
        Assert.Equal("北海道", t.DataDaijinChijiMasterData.TodofukenName)
        Assert.Equal("関東地方整備局長", New ChihoseibikyokuMasterLib().GetKyokuName("13"))
        Assert.Equal("株式会社ネットコア", New BunsekiKikanMasterLib().GetBunsekikikanName("008"))
    End Sub

    <Fact>
    Public Sub TextComparesIgnoreCase()
        NewDataFolder()
        AddReview(101)
        Dim g As New DbTableGijutusya
        ' Upper-case A001 finds the row stored as a001.
        Assert.True(g.GetData(101, "A001"), g.ErrMsg)
        Assert.Equal("山田太郎", g.DataGijutusyaData.GijutusyaName)
        Assert.Equal("1級土木施工管理技士", New DbTableShikakuMaster().GetShikakuName("113"))
        Assert.Equal("1級建設機械施工技士(附則第4条該当)", New DbTableShikakuMaster().GetShikakuName("11a"))
    End Sub

    <Fact>
    Public Sub StatisticsCoverEveryRegionAndRank()
        NewDataFolder()
        ' Region codes 0, 13 and 47 are each checked for four strictly rising scale marks.
        For Each region As Double In {0, 13, 47}
            Dim r As New DbTableSogoRankuCls
            Assert.True(r.GetDataMemori(region, DbTableSogoRankuCls.nFldType.p, 230), r.ErrMsg)
            Assert.True(r.Memori(0) < r.Memori(1) AndAlso r.Memori(1) < r.Memori(2) AndAlso r.Memori(2) < r.Memori(3))
        Next
        Assert.Equal(60, New DbTableSogoRankuCls().GetDataRank(13, DbTableSogoRankuCls.nFldType.p, 230, 995))
        Assert.Equal(450, New DbTableSogoRankuCls().GetDataRankMin(13, DbTableSogoRankuCls.nFldType.x2, 230))
        Dim h As New DbTabletblDbHenCls
        Assert.True(h.GetData(47, 290, 1234), h.ErrMsg)
        Assert.Equal(1200.0, h.DataDbHenData.SgoHtn)

        ' KeisanY filters the rank table with DataTable.Compute, which needs numeric columns
        Dim p As New DbPosition
        Assert.True(p.GetDataSet("SELECT * FROM TBLKJKJUNI WHERE CKUCOD = 13"), p.ErrMsg)
        ' Prefecture 13 has 100 rank rows in the shipped statistics, unlike the three rows the
        ' KeisanY test writes into its own folder.
        Assert.Equal(100, p.TableSet.Rows.Count)
        ' The largest rank whose KjkYHen is at least 800 is 50; ToInt64 gives 0 if Compute returns
        ' DBNull.
        Assert.Equal(50L, DbTools.ToInt64(p.TableSet.Compute("MAX(JUNI)", "KjkYHen >= 800"), 0))
        ' For bands 1 and 5 only that the query runs is checked, not its rows.
        For Each band As Integer In {1, 5}
            Assert.True(p.GetDataSet("SELECT * FROM tblKjkHeikin WHERE CKUCOD = 0 AND KBNCOD = " & band), p.ErrMsg)
        Next
    End Sub

End Class

Public Class DataRulesTests

    <Fact>
    Public Sub EraDatesFollowTheEraBoundaries()
        Dim cc As New BsCommon
        ' The day before the era change still prints in the old era; the next date checked is the
        ' first day of the new one.
        Assert.Equal("平成31年4月30日", cc.bsWAREKI(#4/30/2019#).str年月日)
        With cc.bsWAREKI(#5/1/2019#)
            Assert.Equal("令和1年5月1日", .str年月日)
            Assert.Equal("令和01年05月", .str年月)
            Assert.Equal("R1.5.1", .strShortYMD)
        End With
        Assert.Equal("", cc.bsWAREKI(BsCommon.DEFF_DATE_VALUE).str年月日)       ' the "no date" value prints blank
        Assert.Equal("令和01年05月01日", DbTools.DateTimeToGymd(#5/1/2019#))     ' 元年 as 01
        ' A closing date prints as era year and month followed by 期, with the year zero-padded to
        ' two digits.
        Assert.Equal("令和06年03月期", DbTools.DateTimeToGymdKessan(#3/31/2024#))
        Assert.Equal("令和2年1月5日", New CommonUtil().GetWareki(#1/5/2020#))
        Assert.Equal(6, New CommonUtil().GetWarekiNen(#3/31/2024#))
    End Sub

    <Fact>
    Public Sub AmountsAreFormattedWithThousandsSeparators()
        Dim cu As New CommonUtil
        ' The shared formatter and the CommonUtil one must give identical results for each input.
        For Each format As Func(Of Object, String) In {Function(o) StringTools.ToCommaFormatedString(o), Function(o) cu.ToCommaFormatedString(o)}
            Assert.Equal("1,234,567", format(1234567L))
            Assert.Equal("-1,234", format("-1234"))
            Assert.Equal("0", format(0))
            ' Text that is not a number, and DBNull, give an empty string rather than an
            ' exception.
            Assert.Equal("", format("abc"))
            Assert.Equal("", format(DBNull.Value))
        Next
    End Sub

    <Fact>
    Public Sub NullValuesFallBackToTheirDefaults()
        Dim cc As New BsCommon
        ' bsVal returns the default for DBNull or text that doesn't convert, and otherwise
        ' converts to the default's type: "12" with an Integer default gives 12, "abc" gives -1.
        Assert.Equal("-", cc.bsVal(DBNull.Value, "-"))
        Assert.Equal(7L, cc.bsVal(DBNull.Value, 7L))
        Assert.Equal(12, cc.bsVal("12", 0))
        Assert.Equal(-1, cc.bsVal("abc", -1))
        Assert.Equal(BsCommon.DEFF_DATE_VALUE, cc.bsVal(DBNull.Value, BsCommon.DEFF_DATE_VALUE))
        Assert.Equal(#3/31/2024#, cc.bsVal("2024/03/31", BsCommon.DEFF_DATE_VALUE))
        Assert.Equal(-1L, DbTools.ToInt64(DBNull.Value, -1))
        Assert.Equal("", DbTools.ToString(DBNull.Value))
        ' An empty string becomes the bare keyword NULL; other text is N-quoted with inner quotes
        ' doubled.
        Assert.Equal("NULL", DbTools.ToQuotedString(""))
        Assert.Equal("N'O''Neil'", DbTools.ToQuotedString("O'Neil"))
        Assert.Equal("", New CommonUtil().GetStringData(DBNull.Value))
        Assert.Equal(0L, New CommonUtil().GetLongData(DBNull.Value))
    End Sub

End Class
