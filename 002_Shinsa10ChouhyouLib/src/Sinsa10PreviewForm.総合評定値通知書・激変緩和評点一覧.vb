' Fills the print layout in PrintControl1 from the current page's record,
' PrintData(intPageNumber), for two reports: SetRep総合評定値通知書 writes header text, five numbered
' tables and a fiscal-period block, and SetRep激変緩和評点一覧 writes a header, per-period tables and a
' 31-row grid. Both methods mostly copy prepared values into named text fields and table cells.
' The only values built here are the fiscal-period texts, taken from _Keisan rather than from the
' page record. The form fields intPageNumber, PrintData and _Keisan are shared state and must be
' set before either method runs. Table cells are addressed either by row and column number or by a
' cell name, depending on the SetTableCellText overload used.
Imports Shinsa10CalcLib

Partial Public Class Sinsa10PreviewForm
    Inherits Form

    '総合評定値通知書のセット
    Private Sub SetRep総合評定値通知書()
        ' Fills every field of the notice layout for one page. Any error raised while filling,
        ' such as an index past the end of a Hyou1 sequence, reaches the catch below and goes back
        ' to the caller, and cells already written before the failure are not cleared here.
        Try
            Dim intRow As Integer
            Dim i As Integer
            Dim str As String
            Dim dtNikken As DateTime

            ' All reads from here on use the record for page intPageNumber, so the caller picks
            ' the page by setting that field first. The fiscal-period block near the end reads
            ' _Keisan, which is not indexed by the page number.
            With PrintData(intPageNumber)
                ' Header fields are filled by name, each layout field paired with the like-named
                ' string property of the SougouHyouteitiTuutisho part of the record.
                PrintControl1.SetText("TextDate", .SougouHyouteitiTuutisho.TextDate)
                PrintControl1.SetText("TextFiscalYear", .SougouHyouteitiTuutisho.TextFiscalYear)
                PrintControl1.SetText("TextAtena", .SougouHyouteitiTuutisho.TextAtena)
                PrintControl1.SetText("TextAtenaJyuusho", .SougouHyouteitiTuutisho.TextAtenaJyuusho)
                PrintControl1.SetText("TextKyokabangou", .SougouHyouteitiTuutisho.TextKyokabangou)
                PrintControl1.SetText("TextYear", .SougouHyouteitiTuutisho.TextYear)
                PrintControl1.SetText("TextMonth", .SougouHyouteitiTuutisho.TextMonth)
                PrintControl1.SetText("TextDay", .SougouHyouteitiTuutisho.TextDay)
                PrintControl1.SetText("TextTel", .SougouHyouteitiTuutisho.TextTel)
                PrintControl1.SetText("TextShikuchousonCode", .SougouHyouteitiTuutisho.TextShikuchousonCode)
                PrintControl1.SetText("TextShihonkingaku", .SougouHyouteitiTuutisho.TextShihonkingaku)
                PrintControl1.SetText("TextKanseikoujidakaUriagedaka", .SougouHyouteitiTuutisho.TextKanseikoujidakaUriagedaka)
                PrintControl1.SetText("TextNNen1", .SougouHyouteitiTuutisho.TextNNen1)
                PrintControl1.SetText("TextNNen2", .SougouHyouteitiTuutisho.TextNNen2)
                PrintControl1.SetText("TextW1_10Tekiyou", .SougouHyouteitiTuutisho.TextW1_10Tekiyou)

                ' Index i maps to table row i + 3, so i = 0 fills row 3 and i = 33 fills row 36.
                ' Every Hyou1 sequence read here must therefore reach index 33. Columns 3 to 13
                ' get eleven values per row, and columns 0 to 2 of these rows are not written
                ' here.
                For i = 0 To 33 Step +1
                    intRow = i + 3
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 3, .SougouHyouteitiTuutisho.Hyou1SougouHyouteitiValP(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 4, .SougouHyouteitiTuutisho.Hyou1KanseikoujidakaNnenHeikin(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 5, .SougouHyouteitiTuutisho.Hyou1KanseikoujidakaHyoutenValX1(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 6, .SougouHyouteitiTuutisho.Hyou1MotoukeKanseikoujidakaNnenHeikin(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 7, .SougouHyouteitiTuutisho.Hyou1GijutuShokuinSuu1Kyuu(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 8, .SougouHyouteitiTuutisho.Hyou1GijutuShokuinsuuKenshuuUke(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 9, .SougouHyouteitiTuutisho.Hyou1GijutuShokuinsuuKanriHosa(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 10, .SougouHyouteitiTuutisho.Hyou1GijutuShokuinSuuKikan(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 11, .SougouHyouteitiTuutisho.Hyou1GijutuShokuinSuu2Kyuu(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 12, .SougouHyouteitiTuutisho.Hyou1GijutuShokuinSuuSonota(i))
                    PrintControl1.SetTableCellText("TableHyou1", intRow, 13, .SougouHyouteitiTuutisho.Hyou1HyoutenValZ(i))
                Next

                ' Totals use the name-based overload, so their position comes from the cell name
                ' and not from the row loop above. No total cell is written for the
                ' SougouHyouteitiValP or KanseikoujidakaHyoutenValX1 columns.
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiKanseikoujidakaNnenHeikin", .SougouHyouteitiTuutisho.Hyou1GoukeiKanseikoujidakaNnenHeikin)
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiMotoukeKanseikoujidakaNnenHeikin", .SougouHyouteitiTuutisho.Hyou1GoukeiMotoukeKanseikoujidakaNnenHeikin)
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuu1Kyuu", .SougouHyouteitiTuutisho.Hyou1GoukeiGijutuShokuinSuu1Kyuu)
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuuKoushuuJukou", .SougouHyouteitiTuutisho.Hyou1GoukeiGijutuShokuinSuuKoushuuJukou)
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuuKanriHosa", .SougouHyouteitiTuutisho.Hyou1GoukeiGijutuShokuinsuuKanriHosa)
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuuKikan", .SougouHyouteitiTuutisho.Hyou1GoukeiGijutuShokuinSuuKikan)
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuu2Kyuu", .SougouHyouteitiTuutisho.Hyou1GoukeiGijutuShokuinSuu2Kyuu)
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuuSonota", .SougouHyouteitiTuutisho.Hyou1GoukeiGijutuShokuinSuuSonota)
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiHyoutenValZ", .SougouHyouteitiTuutisho.Hyou1GoukeiHyoutenValZ)

                ' Table 2 takes Suu and Ten pairs for two items and the resulting HyoutenX2.
                ' TextGekihen just after it is a free text field, not a table cell.
                PrintControl1.SetTableCellText("TableHyou2", "JikoShihonSuu", .SougouHyouteitiTuutisho.Hyou2JikoShihonSuu)
                PrintControl1.SetTableCellText("TableHyou2", "JikoShihonTen", .SougouHyouteitiTuutisho.Hyou2JikoShihonTen)
                PrintControl1.SetTableCellText("TableHyou2", "RiekigakuSuu", .SougouHyouteitiTuutisho.Hyou2RiekigakuSuu)
                PrintControl1.SetTableCellText("TableHyou2", "RiekigakuTen", .SougouHyouteitiTuutisho.Hyou2RiekigakuTen)
                PrintControl1.SetTableCellText("TableHyou2", "HyoutenX2", .SougouHyouteitiTuutisho.Hyou2HyoutenX2)
                PrintControl1.SetText("TextGekihen", .SougouHyouteitiTuutisho.TextGekihen)

                ' Table 3 lists the single items of W1 to W10, then subtotals W1 to W8 and
                ' HyoutenW. Only W1 through W8 get subtotal cells here, while the W9, W10, W1_9
                ' and W1_10 items appear only as single items.
                PrintControl1.SetTableCellText("TableHyou3", "KoyouhokenUmu", .SougouHyouteitiTuutisho.Hyou3W1KoyouhokenUmu)
                ' The cell name is a literal string matched by PrintControl1 and is spelled
                ' differently from the property it reads (Kouseinenkinnhoken against
                ' Kouseinenkinhoken). Editing the string changes which cell is filled, independent
                ' of the property.
                PrintControl1.SetTableCellText("TableHyou3", "KenkouhokenKouseinenkinnhokenUmu", .SougouHyouteitiTuutisho.Hyou3W1KenkouhokenKouseinenkinhokenUmu)
                PrintControl1.SetTableCellText("TableHyou3", "KenkouhokenKouseinenkinnhokenUmu2", .SougouHyouteitiTuutisho.Hyou3W1KenkouhokenKouseinenkinhokenUmu2)
                PrintControl1.SetTableCellText("TableHyou3", "KensetugyouTaishokukinUmu", .SougouHyouteitiTuutisho.Hyou3W1KensetugyouTaishokukinUmu)
                PrintControl1.SetTableCellText("TableHyou3", "TaishokukinKigyounenkinUmu", .SougouHyouteitiTuutisho.Hyou3W1TaishokukinKigyounenkinUmu)
                PrintControl1.SetTableCellText("TableHyou3", "HouteigaiRoudouSaigaiUmu", .SougouHyouteitiTuutisho.Hyou3W1HouteigaiRoudouSaigaiUmu)
                PrintControl1.SetTableCellText("TableHyou3", "EigyouNensuu", .SougouHyouteitiTuutisho.Hyou3W2EigyouNensuu)
                PrintControl1.SetTableCellText("TableHyou3", "MinjiSaiseiKaishakouseiUmu", .SougouHyouteitiTuutisho.Hyou3W2MinjiSaiseiKaishakouseiUmu)
                PrintControl1.SetTableCellText("TableHyou3", "BousaikyouteiUmu", .SougouHyouteitiTuutisho.Hyou3W3BousaikyouteiUmu)
                PrintControl1.SetTableCellText("TableHyou3", "EigyouTeisiShobunUmu", .SougouHyouteitiTuutisho.Hyou3W4EigyouTeisiShobunUmu)
                PrintControl1.SetTableCellText("TableHyou3", "ShijiShobunUmu", .SougouHyouteitiTuutisho.Hyou3W4ShijiShobunUmu)
                PrintControl1.SetTableCellText("TableHyou3", "KansaJusin", .SougouHyouteitiTuutisho.Hyou3W5KansaJusin)
                PrintControl1.SetTableCellText("TableHyou3", "KouninKaikeisiNinzuu", .SougouHyouteitiTuutisho.Hyou3W5KouninKaikeisiNinzuu)
                PrintControl1.SetTableCellText("TableHyou3", "KeiriSikenGoukakushaNinzuu", .SougouHyouteitiTuutisho.Hyou3W5KeiriSikenGoukakushaNinzuu)
                PrintControl1.SetTableCellText("TableHyou3", "KenkyuuKaihatuHi", .SougouHyouteitiTuutisho.Hyou3W6KenkyuuKaihatuHi)
                PrintControl1.SetTableCellText("TableHyou3", "KensetuKikaiHoyuuSuu", .SougouHyouteitiTuutisho.Hyou3W7KensetuKikaiHoyuuSuu)
                PrintControl1.SetTableCellText("TableHyou3", "Iso9001Umu", .SougouHyouteitiTuutisho.Hyou3W8Iso9001Umu)
                PrintControl1.SetTableCellText("TableHyou3", "Iso14001Umu", .SougouHyouteitiTuutisho.Hyou3W8Iso14001Umu)
                PrintControl1.SetTableCellText("TableHyou3", "EcoAction21Umu", .SougouHyouteitiTuutisho.Hyou3W8EcoAction21Umu)
                PrintControl1.SetTableCellText("TableHyou3", "W9YouthStaffSu", .SougouHyouteitiTuutisho.Hyou3W9YouthStaffSu)
                PrintControl1.SetTableCellText("TableHyou3", "W9NewYouthStaffSu", .SougouHyouteitiTuutisho.Hyou3W9NewYouthStaffSu)
                PrintControl1.SetTableCellText("TableHyou3", "W10CPDPts", .SougouHyouteitiTuutisho.Hyou3W10CPDPts)
                PrintControl1.SetTableCellText("TableHyou3", "W10GijutuSu", .SougouHyouteitiTuutisho.Hyou3W10GijutuSu)
                PrintControl1.SetTableCellText("TableHyou3", "W10LevelupSu", .SougouHyouteitiTuutisho.Hyou3W10LevelupSu)
                PrintControl1.SetTableCellText("TableHyou3", "W10GinouSu", .SougouHyouteitiTuutisho.Hyou3W10GinouSu)
                PrintControl1.SetTableCellText("TableHyou3", "W10KoujoSu", .SougouHyouteitiTuutisho.Hyou3W10KoujoSu)
                PrintControl1.SetTableCellText("TableHyou3", "W1_9JoseiNintei", .SougouHyouteitiTuutisho.Hyou3W1_9JoseiNintei)
                PrintControl1.SetTableCellText("TableHyou3", "W1_9JisedaiNintei", .SougouHyouteitiTuutisho.Hyou3W1_9JisedaiNintei)
                PrintControl1.SetTableCellText("TableHyou3", "W1_9WakamonoKoyou", .SougouHyouteitiTuutisho.Hyou3W1_9WakamonoKoyou)
                PrintControl1.SetTableCellText("TableHyou3", "W1_10SyuugyouRireki", .SougouHyouteitiTuutisho.Hyou3W1_10SyuugyouRireki)
                PrintControl1.SetTableCellText("TableHyou3", "W1", .SougouHyouteitiTuutisho.Hyou3W1)
                PrintControl1.SetTableCellText("TableHyou3", "W2", .SougouHyouteitiTuutisho.Hyou3W2)
                PrintControl1.SetTableCellText("TableHyou3", "W3", .SougouHyouteitiTuutisho.Hyou3W3)
                PrintControl1.SetTableCellText("TableHyou3", "W4", .SougouHyouteitiTuutisho.Hyou3W4)
                PrintControl1.SetTableCellText("TableHyou3", "W5", .SougouHyouteitiTuutisho.Hyou3W5)
                PrintControl1.SetTableCellText("TableHyou3", "W6", .SougouHyouteitiTuutisho.Hyou3W6)
                PrintControl1.SetTableCellText("TableHyou3", "W7", .SougouHyouteitiTuutisho.Hyou3W7)
                PrintControl1.SetTableCellText("TableHyou3", "W8", .SougouHyouteitiTuutisho.Hyou3W8)
                PrintControl1.SetTableCellText("TableHyou3", "HyoutenW", .SougouHyouteitiTuutisho.Hyou3HyoutenW)

                ' Table 4 receives eight values and HyoutenY. RiekiJouyokin also appears in table
                ' 5, each cell fed from its own property, so the two can show different text.
                PrintControl1.SetTableCellText("TableHyou4", "JunShiharaiRisokuHiritu", .SougouHyouteitiTuutisho.Hyou4JunShiharaiRisokuHiritu)
                PrintControl1.SetTableCellText("TableHyou4", "FusaiKaitenkikan", .SougouHyouteitiTuutisho.Hyou4FusaiKaitenkikan)
                PrintControl1.SetTableCellText("TableHyou4", "SouShihonUriageSouriekiRitu", .SougouHyouteitiTuutisho.Hyou4SouShihonUriageSouriekiRitu)
                PrintControl1.SetTableCellText("TableHyou4", "UriagedakaKeijouRiekiritu", .SougouHyouteitiTuutisho.Hyou4UriagedakaKeijouRiekiritu)
                PrintControl1.SetTableCellText("TableHyou4", "JikoshihonTaiKoteisisanRitu", .SougouHyouteitiTuutisho.Hyou4JikoshihonTaiKoteisisanRitu)
                PrintControl1.SetTableCellText("TableHyou4", "JikoShihonHiritu", .SougouHyouteitiTuutisho.Hyou4JikoShihonHiritu)
                PrintControl1.SetTableCellText("TableHyou4", "EigyouKyashuFurou", .SougouHyouteitiTuutisho.Hyou4EigyouKyashuFurou)
                PrintControl1.SetTableCellText("TableHyou4", "RiekiJouyokin", .SougouHyouteitiTuutisho.Hyou4RiekiJouyokin)
                PrintControl1.SetTableCellText("TableHyou4", "HyoutenY", .SougouHyouteitiTuutisho.Hyou4HyoutenY)

                ' Table 5 has Touki and Zenki cells for both SouShihon and EigyouKyashuFurou, each
                ' fed from a separate property.
                PrintControl1.SetTableCellText("TableHyou5", "KoteiShisan", .SougouHyouteitiTuutisho.Hyou5KoteiShisan)
                PrintControl1.SetTableCellText("TableHyou5", "RyuudouFusai", .SougouHyouteitiTuutisho.Hyou5RyuudouFusai)
                PrintControl1.SetTableCellText("TableHyou5", "KoteiFusai", .SougouHyouteitiTuutisho.Hyou5KoteiFusai)
                PrintControl1.SetTableCellText("TableHyou5", "RiekiJouyokin", .SougouHyouteitiTuutisho.Hyou5RiekiJouyokin)
                PrintControl1.SetTableCellText("TableHyou5", "JikoShihon", .SougouHyouteitiTuutisho.Hyou5JikoShihon)
                PrintControl1.SetTableCellText("TableHyou5", "SouShihonTouki", .SougouHyouteitiTuutisho.Hyou5SouShihonTouki)
                PrintControl1.SetTableCellText("TableHyou5", "SouShihonZenki", .SougouHyouteitiTuutisho.Hyou5SouShihonZenki)
                PrintControl1.SetTableCellText("TableHyou5", "Uriagedaka", .SougouHyouteitiTuutisho.Hyou5Uriagedaka)
                PrintControl1.SetTableCellText("TableHyou5", "UriageSouRieki", .SougouHyouteitiTuutisho.Hyou5UriageSouRieki)
                PrintControl1.SetTableCellText("TableHyou5", "UketoriRisokuHaitoukin", .SougouHyouteitiTuutisho.Hyou5UketoriRisokuHaitoukin)
                PrintControl1.SetTableCellText("TableHyou5", "SiharaiRisoku", .SougouHyouteitiTuutisho.Hyou5SiharaiRisoku)
                PrintControl1.SetTableCellText("TableHyou5", "KeijouRieki", .SougouHyouteitiTuutisho.Hyou5KeijouRieki)
                PrintControl1.SetTableCellText("TableHyou5", "EigyouKyashuFurouTouki", .SougouHyouteitiTuutisho.Hyou5EigyouKyashuFurouTouki)
                PrintControl1.SetTableCellText("TableHyou5", "EigyouKyashuFurouZenki", .SougouHyouteitiTuutisho.Hyou5EigyouKyashuFurouZenki)

                'アプリケーション名
                PrintControl1.SetText("TextAppName", .SougouHyouteitiTuutisho.TextAppName)

                ' New DateTime() is the default value, 0001-01-01 00:00:00, so dtNikken only
                ' serves as the unset-date marker in the four comparisons below.
                dtNikken = New DateTime()

                'LeftのKessanki補正
                If dtNikken.ToString() = _Keisan.KonkiFromDate.ToString() Then
                    ' Reached when KonkiFromDate's ToString text equals the default's, for example
                    ' when it was never assigned, leaving ToukiFrom blank. Any other date is
                    ' formatted by DbTools.DateTimeToGymd. The comparison is on text, not on the
                    ' date values.
                    str = ""
                Else
                    str = DbTools.DateTimeToGymd(_Keisan.KonkiFromDate)
                End If
                PrintControl1.SetTableCellText("tblKessanki", "ToukiFrom", str)
                ' The same test runs separately for each of the four dates, so a period with a
                ' start date but a default end date prints a filled ToukiFrom and an empty
                ' ToukiTo.
                If dtNikken.ToString() = _Keisan.KonkiToDate.ToString() Then
                    str = ""
                Else
                    str = DbTools.DateTimeToGymd(_Keisan.KonkiToDate)
                End If
                PrintControl1.SetTableCellText("tblKessanki", "ToukiTo", str)
                ' The month count is joined to the suffix with &, so 12 gives "12ヶ月". If the value
                ' is Nothing, & treats it as an empty string and the cell shows only "ヶ月"; there
                ' is no blanking rule as for the dates.
                str = _Keisan.KonkiTsuki & "ヶ月"
                PrintControl1.SetTableCellText("tblKessanki", "ToukiKagetsu", str)

                ' Zenki cells come from the Choku2 dates of _Keisan and use the same
                ' blank-on-default test as the Touki cells.
                If dtNikken.ToString() = _Keisan.Choku2FromDate.ToString() Then
                    str = ""
                Else
                    str = DbTools.DateTimeToGymd(_Keisan.Choku2FromDate)
                End If
                PrintControl1.SetTableCellText("tblKessanki", "ZenkiFrom", str)
                If dtNikken.ToString() = _Keisan.Choku2ToDate.ToString() Then
                    str = ""
                Else
                    str = DbTools.DateTimeToGymd(_Keisan.Choku2ToDate)
                End If
                PrintControl1.SetTableCellText("tblKessanki", "ZenkiTo", str)
                ' Unlike the dates, ZenkiKagetsu always receives text, even when both Choku2 dates
                ' were blanked.
                str = _Keisan.Choku2Tsuki & "ヶ月"
                PrintControl1.SetTableCellText("tblKessanki", "ZenkiKagetsu", str)

            End With

        Catch ex As Exception
            ' Rethrowing with Throw ex passes the caught exception to the caller, but in VB this
            ' restarts its stack trace at this method, so the trace points here rather than at the
            ' call that failed.
            Throw ex
        End Try
    End Sub

    '激変緩和評点一覧表のセット
    Private Sub SetRep激変緩和評点一覧()
        ' Fills the list layout for one page from the GekihenKanwaHyoutenItiran part of the same
        ' page record, with the same rethrow behavior as the first method.
        Try
            Dim intRow As Integer
            Dim i As Integer
            With PrintData(intPageNumber)
                PrintControl1.SetText("TextAppName", .GekihenKanwaHyoutenItiran.TextAppName)
                PrintControl1.SetText("TextDate", .GekihenKanwaHyoutenItiran.TextDate)

                ' TableLeft takes three identifying cells, each copied from a prepared value in
                ' the record.
                PrintControl1.SetTableCellText("TableLeft", "Kigyoumei", .GekihenKanwaHyoutenItiran.HyouLeftKigyoumei)
                PrintControl1.SetTableCellText("TableLeft", "Kyokabangou", .GekihenKanwaHyoutenItiran.HyouLeftKyokabangou)
                PrintControl1.SetTableCellText("TableLeft", "Kessanki", .GekihenKanwaHyoutenItiran.HyouLeftKessanki)

                ' Every item object in tables 1 and 2 must expose members P1 to P4. The cell name
                ' is the item name with the member appended, so Hyou1JikoShihongaku.P3 goes to
                ' cell JikoShihongakuP3.
                PrintControl1.SetTableCellText("Table1", "NenkanHeukinKankoudakaP1", .GekihenKanwaHyoutenItiran.Hyou1NenkanHeukinKankoudaka.P1)
                PrintControl1.SetTableCellText("Table1", "NenkanHeukinKankoudakaP2", .GekihenKanwaHyoutenItiran.Hyou1NenkanHeukinKankoudaka.P2)
                PrintControl1.SetTableCellText("Table1", "NenkanHeukinKankoudakaP3", .GekihenKanwaHyoutenItiran.Hyou1NenkanHeukinKankoudaka.P3)
                PrintControl1.SetTableCellText("Table1", "NenkanHeukinKankoudakaP4", .GekihenKanwaHyoutenItiran.Hyou1NenkanHeukinKankoudaka.P4)
                PrintControl1.SetTableCellText("Table1", "JikoShihongakuP1", .GekihenKanwaHyoutenItiran.Hyou1JikoShihongaku.P1)
                PrintControl1.SetTableCellText("Table1", "JikoShihongakuP2", .GekihenKanwaHyoutenItiran.Hyou1JikoShihongaku.P2)
                PrintControl1.SetTableCellText("Table1", "JikoShihongakuP3", .GekihenKanwaHyoutenItiran.Hyou1JikoShihongaku.P3)
                PrintControl1.SetTableCellText("Table1", "JikoShihongakuP4", .GekihenKanwaHyoutenItiran.Hyou1JikoShihongaku.P4)

                PrintControl1.SetTableCellText("Table2", "JikoShihongakuTensuuP1", .GekihenKanwaHyoutenItiran.Hyou2JikoShihongakuTensuu.P1)
                PrintControl1.SetTableCellText("Table2", "JikoShihongakuTensuuP2", .GekihenKanwaHyoutenItiran.Hyou2JikoShihongakuTensuu.P2)
                PrintControl1.SetTableCellText("Table2", "JikoShihongakuTensuuP3", .GekihenKanwaHyoutenItiran.Hyou2JikoShihongakuTensuu.P3)
                PrintControl1.SetTableCellText("Table2", "JikoShihongakuTensuuP4", .GekihenKanwaHyoutenItiran.Hyou2JikoShihongakuTensuu.P4)
                PrintControl1.SetTableCellText("Table2", "RiekigakuTensuuP1", .GekihenKanwaHyoutenItiran.Hyou2RiekigakuTensuu.P1)
                PrintControl1.SetTableCellText("Table2", "RiekigakuTensuuP2", .GekihenKanwaHyoutenItiran.Hyou2RiekigakuTensuu.P2)
                PrintControl1.SetTableCellText("Table2", "RiekigakuTensuuP3", .GekihenKanwaHyoutenItiran.Hyou2RiekigakuTensuu.P3)
                PrintControl1.SetTableCellText("Table2", "RiekigakuTensuuP4", .GekihenKanwaHyoutenItiran.Hyou2RiekigakuTensuu.P4)
                ' X2 and Y use the short prefixes X2 and Y for their cell names, so Hyou2Y.P4
                ' lands in cell YP4.
                PrintControl1.SetTableCellText("Table2", "X2P1", .GekihenKanwaHyoutenItiran.Hyou2X2.P1)
                PrintControl1.SetTableCellText("Table2", "X2P2", .GekihenKanwaHyoutenItiran.Hyou2X2.P2)
                PrintControl1.SetTableCellText("Table2", "X2P3", .GekihenKanwaHyoutenItiran.Hyou2X2.P3)
                PrintControl1.SetTableCellText("Table2", "X2P4", .GekihenKanwaHyoutenItiran.Hyou2X2.P4)
                PrintControl1.SetTableCellText("Table2", "YP1", .GekihenKanwaHyoutenItiran.Hyou2Y.P1)
                PrintControl1.SetTableCellText("Table2", "YP2", .GekihenKanwaHyoutenItiran.Hyou2Y.P2)
                PrintControl1.SetTableCellText("Table2", "YP3", .GekihenKanwaHyoutenItiran.Hyou2Y.P3)
                PrintControl1.SetTableCellText("Table2", "YP4", .GekihenKanwaHyoutenItiran.Hyou2Y.P4)

                ' Table 3 has a single cell, HyoutenY, with no split by P1 to P4.
                PrintControl1.SetTableCellText("Table3", "HyoutenY", .GekihenKanwaHyoutenItiran.Hyou3HyoutenY)

                ' The loop starts at 1, so index 0 of every Hyou4 sequence is never read. Row is i
                ' + 1, so i = 1 fills row 2 and i = 31 fills row 32, and each sequence must reach
                ' index 31.
                For i = 1 To 31
                    intRow = i + 1
                    PrintControl1.SetTableCellText("Table4", intRow, 0, .GekihenKanwaHyoutenItiran.Hyou4Code(i))
                    PrintControl1.SetTableCellText("Table4", intRow, 1, .GekihenKanwaHyoutenItiran.Hyou4Shurui(i))
                    ' Columns 0 and 1 hold the code and Shurui. After them come four blocks of
                    ' five cells from Hyou4P1 to Hyou4P4, each holding P1, X1, Z, Z1 and Z2 in
                    ' that order. Block k starts at column 2 + 5 × (k − 1), so Hyou4P3(i).Z1 lands
                    ' in column 2 + 10 + 3 = 15.
                    PrintControl1.SetTableCellText("Table4", intRow, 2, .GekihenKanwaHyoutenItiran.Hyou4P1(i).P1)
                    PrintControl1.SetTableCellText("Table4", intRow, 3, .GekihenKanwaHyoutenItiran.Hyou4P1(i).X1)
                    PrintControl1.SetTableCellText("Table4", intRow, 4, .GekihenKanwaHyoutenItiran.Hyou4P1(i).Z)
                    PrintControl1.SetTableCellText("Table4", intRow, 5, .GekihenKanwaHyoutenItiran.Hyou4P1(i).Z1)
                    PrintControl1.SetTableCellText("Table4", intRow, 6, .GekihenKanwaHyoutenItiran.Hyou4P1(i).Z2)
                    PrintControl1.SetTableCellText("Table4", intRow, 7, .GekihenKanwaHyoutenItiran.Hyou4P2(i).P1)
                    PrintControl1.SetTableCellText("Table4", intRow, 8, .GekihenKanwaHyoutenItiran.Hyou4P2(i).X1)
                    PrintControl1.SetTableCellText("Table4", intRow, 9, .GekihenKanwaHyoutenItiran.Hyou4P2(i).Z)
                    PrintControl1.SetTableCellText("Table4", intRow, 10, .GekihenKanwaHyoutenItiran.Hyou4P2(i).Z1)
                    PrintControl1.SetTableCellText("Table4", intRow, 11, .GekihenKanwaHyoutenItiran.Hyou4P2(i).Z2)
                    PrintControl1.SetTableCellText("Table4", intRow, 12, .GekihenKanwaHyoutenItiran.Hyou4P3(i).P1)
                    PrintControl1.SetTableCellText("Table4", intRow, 13, .GekihenKanwaHyoutenItiran.Hyou4P3(i).X1)
                    PrintControl1.SetTableCellText("Table4", intRow, 14, .GekihenKanwaHyoutenItiran.Hyou4P3(i).Z)
                    PrintControl1.SetTableCellText("Table4", intRow, 15, .GekihenKanwaHyoutenItiran.Hyou4P3(i).Z1)
                    PrintControl1.SetTableCellText("Table4", intRow, 16, .GekihenKanwaHyoutenItiran.Hyou4P3(i).Z2)
                    PrintControl1.SetTableCellText("Table4", intRow, 17, .GekihenKanwaHyoutenItiran.Hyou4P4(i).P1)
                    PrintControl1.SetTableCellText("Table4", intRow, 18, .GekihenKanwaHyoutenItiran.Hyou4P4(i).X1)
                    PrintControl1.SetTableCellText("Table4", intRow, 19, .GekihenKanwaHyoutenItiran.Hyou4P4(i).Z)
                    PrintControl1.SetTableCellText("Table4", intRow, 20, .GekihenKanwaHyoutenItiran.Hyou4P4(i).Z1)
                    PrintControl1.SetTableCellText("Table4", intRow, 21, .GekihenKanwaHyoutenItiran.Hyou4P4(i).Z2)
                Next
            End With
        Catch ex As Exception
            ' As in the first method, the caller sees any indexing or cell failure, with its trace
            ' starting here.
            Throw ex
        End Try
    End Sub

End Class
