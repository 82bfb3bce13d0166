' Fills the report layout in PrintControl1 with values taken from the shared _Keisan calculator.
' SetRep総合評定値予想通知書 first calls CalcALL and then only reads computed properties. It writes them in
' page order: the address header, the fiscal-period table, a per-code grid in TableHyou1 with its
' totals, and then the score and financial tables TableHyou2 to TableHyou5. Text boxes are
' addressed by name. Table cells are addressed either by named cell or by row and column.
Imports Shinsa10CalcLib
Imports Shinsa10CalcLib.StringTools
Imports Shinsa10CalcLib.DbTools

Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every value comes from _Keisan, so the calculator must already hold the applicant's data
    ''' when this runs. The method writes into PrintControl1 and returns nothing.
    ''' </summary>
    Private Sub SetRep総合評定値予想通知書()
        ' Any exception is rethrown to the caller. Cells written before the failure keep their
        ' text.
        Try
            With _Keisan
                ' CalcALL runs before any property is read, so every later read sees freshly
                ' computed results rather than stale ones.
                .CalcALL()

                PrintControl1.SetText("TextAppName", AppName)
                PrintControl1.SetText("TextDate", GetShutsuryokubi() & "出力")
                Dim s As String = ""
                Dim bunsi As Long = 0
                Dim goukei_Kansei As Long = 0
                Dim goukei_Motouke As Long = 0
                Dim sb As System.Text.StringBuilder
                Dim i As Integer
                Dim dspIndex As Integer
                Dim pos As Long

                '申請者情報ヘッダ一般情報追加
                sb = New System.Text.StringBuilder
                ' Builds a three-line address block from the postal code, address and Shougou,
                ' joined with CRLF so the text box shows one item per line.
                sb.Append("〒 " & .Yubinbangou & vbCrLf)
                sb.Append(.Jusho & vbCrLf)
                sb.Append(.Shougou)
                PrintControl1.SetText("TextAtenaJyuusho", sb.ToString)

                PrintControl1.SetText("TextAtena", .DaihyoushaName & " 殿")

                s = .Kyokabangou
                ' An empty Kyokabangou becomes eight spaces, so the printed "号" still sits after a
                ' blank gap where a number can be written in.
                If s.Length < 1 Then s = "        "
                PrintControl1.SetText("TextKyokabangou", s & "号")

                '審査基準日
                s = .Shinsakijunbi
                ' An 11-character Shinsakijunbi is split by position: characters 0–4 go to the
                ' year box, 5–7 to the month box and 8–10 to the day box. Any other length prints
                ' blank placeholders that keep the unit characters.
                If s.Length = 11 Then
                    PrintControl1.SetText("TextYear", s.Substring(0, 5))
                    PrintControl1.SetText("TextMonth", s.Substring(5, 3))
                    PrintControl1.SetText("TextDay", s.Substring(8, 3))
                Else
                    PrintControl1.SetText("TextYear", "　　　年")
                    PrintControl1.SetText("TextMonth", "　月")
                    PrintControl1.SetText("TextDay", "  日")
                End If

                PrintControl1.SetText("TextTel", .Denwabangou)
                PrintControl1.SetText("TextShikuchousonCode", .CityCode)
                PrintControl1.SetText("TextShihonkingaku", .KeieijoukyouShihonkingaku)
                ' The placeholder stays when the denominator is zero or negative, which also
                ' avoids dividing by zero.
                s = "     ％"
                If (.Kanseikoujidaka(0) + .KengyojigyoUriagedaka(0)) > 0 Then

                    ' The ratio is Kanseikoujidaka(0) as a share of Kanseikoujidaka(0) plus
                    ' KengyojigyoUriagedaka(0). For example, 300 and 100 give 300 / 400 * 100 =
                    ' 75, printed as "75.0％".
                    s = Format(CDbl(.Kanseikoujidaka(0)) / CDbl(.Kanseikoujidaka(0) + .KengyojigyoUriagedaka(0)) * 100, "##0.0％")
                End If

                PrintControl1.SetText("TextKanseikoujidakaUriagedaka", s)

                ' A Gekihen_Kankodaka of 2 labels both columns as a three-year average; any other
                ' value labels them as a two-year average.
                If .Gekihen_Kankodaka = 2 Then
                    PrintControl1.SetText("TextNNen1", "３年平均")
                    PrintControl1.SetText("TextNNen2", "３年平均")
                Else
                    PrintControl1.SetText("TextNNen1", "２年平均")
                    PrintControl1.SetText("TextNNen2", "２年平均")
                End If

                ' A New DateTime is the default value. Its string form marks a period date that
                ' was never set, and such a date prints as blank.
                Dim dtSpace As New DateTime

                ' The dates are compared as strings, so a date counts as unset only when its
                ' ToString matches the default's exactly.
                If dtSpace.ToString = .KonkiFromDate.ToString Then
                    s = ""
                Else
                    s = DateTimeToGymd(.KonkiFromDate)
                End If
                PrintControl1.SetTableCellText("tblKessanki", "ToukiFrom", s)

                If dtSpace.ToString = .KonkiToDate.ToString Then
                    s = ""
                Else
                    s = DateTimeToGymd(.KonkiToDate)
                End If
                PrintControl1.SetTableCellText("tblKessanki", "ToukiTo", s)

                ' The month count is printed even when the period dates above are blank.
                s = .KonkiTsuki & "ヶ月"
                PrintControl1.SetTableCellText("tblKessanki", "ToukiKagetsu", s)

                If dtSpace.ToString = .Choku2FromDate.ToString Then
                    s = ""
                Else
                    s = DateTimeToGymd(.Choku2FromDate)
                End If
                PrintControl1.SetTableCellText("tblKessanki", "ZenkiFrom", s)

                If dtSpace.ToString = .Choku2ToDate.ToString Then
                    s = ""
                Else
                    s = DateTimeToGymd(.Choku2ToDate)
                End If
                PrintControl1.SetTableCellText("tblKessanki", "ZenkiTo", s)

                s = .Choku2Tsuki & "ヶ月"
                PrintControl1.SetTableCellText("tblKessanki", "ZenkiKagetsu", s)

                ' Grid rows start at 3 and advance by one per entry in arrayKoshuCode, 990 entries
                ' included, so the k-th code (from 0) fills row 3 + k.
                pos = 3

                For Each Index As Integer In arrayKoshuCode

                    ' A 990 entry clears columns 3 to 13 of its row instead of printing values.
                    If Index = 990 Then
                        For dspIndex = 3 To 13
                            PrintControl1.SetTableCellText("TableHyou1", pos, dspIndex, "")
                        Next

                    Else
                        i = Index
                        bunsi = .P(i)
                        ' Every cell in the row follows the same rule: it is blank only when the
                        ' value is zero and Gyoushu is false for that code. A zero for a code
                        ' whose Gyoushu is true is still formatted and shown.
                        PrintControl1.SetTableCellText("TableHyou1", pos, 3, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))
                        If Index = 990 Then
                            bunsi = .Calc_Kansei990
                        Else
                            bunsi = .Calc_Kansei(i)
                        End If
                        ' Codes listed in lstIgnoreKoshuCode are still printed but are left out of
                        ' the running goukei_Kansei and goukei_Motouke sums.
                        If lstIgnoreKoshuCode.IndexOf(i) = -1 Then
                            goukei_Kansei += bunsi
                        End If
                        PrintControl1.SetTableCellText("TableHyou1", pos, 4, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))

                        bunsi = .X1(i)
                        PrintControl1.SetTableCellText("TableHyou1", pos, 5, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))

                        If Index = 990 Then
                            bunsi = .Calc_Motouke990
                        Else
                            bunsi = .Calc_Motouke(i)
                        End If
                        If lstIgnoreKoshuCode.IndexOf(i) = -1 Then
                            goukei_Motouke += bunsi
                        End If
                        PrintControl1.SetTableCellText("TableHyou1", pos, 6, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))
                        ' For codes 11, 51 and 111, columns 7 to 12 read the values and the
                        ' Gyoushu flag of 10, 50 and 110. For example, row 51 shows P,
                        ' Calc_Kansei, X1 and Calc_Motouke of 51 but the staff counts of 50.
                        Select Case Index
                            Case 11
                                i = 10
                            Case 51
                                i = 50
                            Case 111
                                i = 110
                        End Select

                        bunsi = .Z1C1(i)
                        PrintControl1.SetTableCellText("TableHyou1", pos, 7, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))

                        bunsi = .Z1KoshuUke(i)
                        PrintControl1.SetTableCellText("TableHyou1", pos, 8, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))

                        bunsi = .Z1KanriHosa(i)
                        PrintControl1.SetTableCellText("TableHyou1", pos, 9, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))

                        bunsi = .Z1Kikan(i)
                        PrintControl1.SetTableCellText("TableHyou1", pos, 10, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))

                        bunsi = .Z1C2(i)
                        PrintControl1.SetTableCellText("TableHyou1", pos, 11, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))

                        bunsi = .Z1Sonota(i)
                        PrintControl1.SetTableCellText("TableHyou1", pos, 12, IIf(bunsi = 0 And Not .Gyoushu(i), "", ToCommaFormatedString(bunsi)))

                        ' Column 13 goes back to the original Index for both Z and Gyoushu, so the
                        ' remapping above does not affect it.
                        bunsi = .Z(Index)
                        PrintControl1.SetTableCellText("TableHyou1", pos, 13, IIf(bunsi = 0 And Not .Gyoushu(Index), "", ToCommaFormatedString(bunsi)))

                    End If
                    pos = pos + 1
                Next

                ' Row 36 is first cleared across columns 3 to 13. Only columns 4 and 6 are then
                ' filled, with code 980.
                For rowIndex As Integer = 36 To 36
                    For colIndex As Integer = 3 To 13
                        PrintControl1.SetTableCellText("TableHyou1", rowIndex, colIndex, "")
                    Next
                Next
                ' The code-980 values are printed without the Gyoushu blank test and are always
                ' added to the running sums.
                bunsi = .Calc_Kansei(980)
                goukei_Kansei += bunsi
                PrintControl1.SetTableCellText("TableHyou1", 36, 4, ToCommaFormatedString(bunsi))


                bunsi = .Calc_Motouke(980)
                goukei_Motouke += bunsi
                PrintControl1.SetTableCellText("TableHyou1", 36, 6, ToCommaFormatedString(bunsi))

                '合計
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiKanseikoujidakaNnenHeikin", ToCommaFormatedString(.Calc_Kansei))
                ' The printed totals come from the argument-less Calc_Kansei and Calc_Motouke. The
                ' staff-count totals and the Z total are deliberately left blank.
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiMotoukeKanseikoujidakaNnenHeikin", ToCommaFormatedString(.Calc_Motouke))
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuu1Kyuu", "")
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuuKoushuuJukou", "")
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuuKanriHosa", "")
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuuKikan", "")
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuu2Kyuu", "")
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiGijutuShokuinSuuSonota", "")
                PrintControl1.SetTableCellText("TableHyou1", "GoukeiHyoutenValZ", "")


                PrintControl1.SetTableCellText("TableHyou2", "JikoShihonSuu", ToCommaFormatedString(.Shihon4Print))
                PrintControl1.SetTableCellText("TableHyou2", "JikoShihonTen", ToCommaFormatedString(.X21))
                PrintControl1.SetTableCellText("TableHyou2", "RiekigakuSuu", ToCommaFormatedString(.Rieki4Print))
                PrintControl1.SetTableCellText("TableHyou2", "RiekigakuTen", ToCommaFormatedString(.X22))
                PrintControl1.SetTableCellText("TableHyou2", "HyoutenX2", ToCommaFormatedString(.X2))


                ' StrConv with VbStrConv.Wide turns "P" plus the Gekihen number into full-width
                ' characters; for example, Gekihen 2 prints "激変区分＝Ｐ２".
                PrintControl1.SetText("TextGekihen", "激変区分＝" & StrConv("P" & CStr(.Gekihen), VbStrConv.Wide, 0))

                s = .HokenKanyuUmu
                PrintControl1.SetTableCellText("TableHyou3", "KoyouhokenUmu", s)

                s = .KenpoNenkin
                PrintControl1.SetTableCellText("TableHyou3", "KenkouhokenKouseinenkinnhokenUmu", s)

                s = .KenpoNenkin2
                PrintControl1.SetTableCellText("TableHyou3", "KenkouhokenKouseinenkinnhokenUmu2", s)

                ' Boolean flags in this table print as "有" when true and "無" when false.
                s = IIf(.TaisyokuKyousai, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "KensetugyouTaishokukinUmu", s)

                s = IIf(.ItijikinNenkin, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "TaishokukinKigyounenkinUmu", s)

                s = IIf(.RousaiHosyou, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "HouteigaiRoudouSaigaiUmu", s)

                PrintControl1.SetTableCellText("TableHyou3", "W1", ToCommaFormatedString(.W1))

                ' The year count is comma-formatted and has "年" appended.
                PrintControl1.SetTableCellText("TableHyou3", "EigyouNensuu", ToCommaFormatedString(.EigyoNensu) & "年")

                s = IIf(.WasSaisei, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "MinjiSaiseiKaishakouseiUmu", s)

                ' The youth-staff flags use "該当" and "非該当" instead of "有" and "無".
                s = IIf(.YouthStaff, "該当", "非該当")
                PrintControl1.SetTableCellText("TableHyou3", "W9YouthStaffSu", s)
                s = IIf(.NewYouthStaff, "該当", "非該当")
                PrintControl1.SetTableCellText("TableHyou3", "W9NewYouthStaffSu", s)

                PrintControl1.SetTableCellText("TableHyou3", "W10CPDPts", ToCommaFormatedString(.CPDPts) & "単位")
                PrintControl1.SetTableCellText("TableHyou3", "W10GijutuSu", ToCommaFormatedString(.GijutuSu) & "人")
                PrintControl1.SetTableCellText("TableHyou3", "W10LevelupSu", ToCommaFormatedString(.LevelupSu) & "人")
                PrintControl1.SetTableCellText("TableHyou3", "W10GinouSu", ToCommaFormatedString(.GinouSu) & "人")
                PrintControl1.SetTableCellText("TableHyou3", "W10KoujoSu", ToCommaFormatedString(.KoujoSu) & "人")

                ' These three recognition values are passed through as already-formatted text,
                ' without comma formatting.
                PrintControl1.SetTableCellText("TableHyou3", "W1_9JoseiNintei", .JoseiNintei)
                PrintControl1.SetTableCellText("TableHyou3", "W1_9JisedaiNintei", .JisedaiNintei)
                PrintControl1.SetTableCellText("TableHyou3", "W1_9WakamonoKoyou", .WakamonoNintei)

                ' Only the exact string "適用しない" selects this branch. It prints that text in the
                ' cell and shows a fixed bracketed note; otherwise RirekiSochi is printed and the
                ' note is cleared.
                If .RirekiSochiTekiyo = "適用しない" Then
                    PrintControl1.SetTableCellText("TableHyou3", "W1_10SyuugyouRireki", .RirekiSochiTekiyo)
                    PrintControl1.SetText("TextW1_10Tekiyou", "[令和５年８月13日までの計算]")
                Else
                    PrintControl1.SetTableCellText("TableHyou3", "W1_10SyuugyouRireki", .RirekiSochi)
                    PrintControl1.SetText("TextW1_10Tekiyou", "")
                End If
                PrintControl1.SetTableCellText("TableHyou3", "W2", ToCommaFormatedString(.W2))
                s = IIf(.Bousai = True, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "BousaikyouteiUmu", s)
                PrintControl1.SetTableCellText("TableHyou3", "W3", ToCommaFormatedString(.W3))

                s = IIf(.EigyouTeishi = True, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "EigyouTeisiShobunUmu", s)

                s = IIf(.ShijiSyobun = True, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "ShijiShobunUmu", s)
                PrintControl1.SetTableCellText("TableHyou3", "W4", ToCommaFormatedString(.W4))

                PrintControl1.SetTableCellText("TableHyou3", "KansaJusin", .KansaJuri)
                PrintControl1.SetTableCellText("TableHyou3", "KouninKaikeisiNinzuu", ToCommaFormatedString(.KaikeishiSu) & "人")
                PrintControl1.SetTableCellText("TableHyou3", "KeiriSikenGoukakushaNinzuu", ToCommaFormatedString(.KeiriGoukakuSu) & "人")
                PrintControl1.SetTableCellText("TableHyou3", "W5", ToCommaFormatedString(.W5))
                PrintControl1.SetTableCellText("TableHyou3", "KenkyuuKaihatuHi", ToCommaFormatedString(.KenkyuuKaihatu))
                PrintControl1.SetTableCellText("TableHyou3", "W6", ToCommaFormatedString(.W6))

                PrintControl1.SetTableCellText("TableHyou3", "KensetuKikaiHoyuuSuu", ToCommaFormatedString(.Kensetsukikisu) & "台")
                PrintControl1.SetTableCellText("TableHyou3", "W7", ToCommaFormatedString(.W7))

                s = IIf(.HasISO9001, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "Iso9001Umu", s)

                s = IIf(.HasISO14001, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "Iso14001Umu", s)

                s = IIf(.EcoAction, "有", "無")
                PrintControl1.SetTableCellText("TableHyou3", "EcoAction21Umu", s)


                ' W8 is passed through without ToCommaFormatedString, unlike the other W
                ' sub-scores.
                PrintControl1.SetTableCellText("TableHyou3", "W8", .W8)
                PrintControl1.SetTableCellText("TableHyou3", "HyoutenW", ToCommaFormatedString(.W))

                ' Y1 to Y8 are formatted with thousands separators and three decimals; for
                ' example, 1234.5 prints as "1,234.500". Y itself is passed to the cell without a
                ' format string.
                PrintControl1.SetTableCellText("TableHyou4", "JunShiharaiRisokuHiritu", .Y1.ToString("#,##0.000"))
                PrintControl1.SetTableCellText("TableHyou4", "FusaiKaitenkikan", .Y2.ToString("#,##0.000"))
                PrintControl1.SetTableCellText("TableHyou4", "SouShihonUriageSouriekiRitu", .Y3.ToString("#,##0.000"))
                PrintControl1.SetTableCellText("TableHyou4", "UriagedakaKeijouRiekiritu", .Y4.ToString("#,##0.000"))
                PrintControl1.SetTableCellText("TableHyou4", "JikoshihonTaiKoteisisanRitu", .Y5.ToString("#,##0.000"))
                PrintControl1.SetTableCellText("TableHyou4", "JikoShihonHiritu", .Y6.ToString("#,##0.000"))
                PrintControl1.SetTableCellText("TableHyou4", "EigyouKyashuFurou", .Y7.ToString("#,##0.000"))
                PrintControl1.SetTableCellText("TableHyou4", "RiekiJouyokin", .Y8.ToString("#,##0.000"))
                PrintControl1.SetTableCellText("TableHyou4", "HyoutenY", .Y)

                '5.財政状態及び経営成績
                PrintControl1.SetTableCellText("TableHyou5", "KoteiShisan", ToCommaFormatedString(.KoteishisanGoukei(0)))
                PrintControl1.SetTableCellText("TableHyou5", "RyuudouFusai", ToCommaFormatedString(.RyudoFusaiGoukei(0)))
                PrintControl1.SetTableCellText("TableHyou5", "KoteiFusai", ToCommaFormatedString(.KoteiFusaiGoukei(0)))
                PrintControl1.SetTableCellText("TableHyou5", "RiekiJouyokin", ToCommaFormatedString(.RiekiJoyokinGokei(0)))
                ' For the consolidated case ("連結"), the equity cell subtracts
                ' ShosuKabunushiMochibun_Renketsu(0) from JunShisanGoukei(0); for example, 5,000 −
                ' 300 prints 4,700. Other cases print JunShisanGoukei(0) unchanged.
                If .HoujinKojinRenketsu = "連結" Then
                    PrintControl1.SetTableCellText("TableHyou5", "JikoShihon", ToCommaFormatedString(.JunShisanGoukei(0) - .ShosuKabunushiMochibun_Renketsu(0)))
                Else
                    PrintControl1.SetTableCellText("TableHyou5", "JikoShihon", ToCommaFormatedString(.JunShisanGoukei(0)))
                End If
                ' In the arrays, index 0 feeds the cells named Touki and index 1 feeds Zenki. This
                ' is the same split that ToukiCash and ZenkiCash make below.
                PrintControl1.SetTableCellText("TableHyou5", "SouShihonTouki", ToCommaFormatedString(.ShisanGoukei(0)))
                PrintControl1.SetTableCellText("TableHyou5", "SouShihonZenki", ToCommaFormatedString(.ShisanGoukei(1)))
                PrintControl1.SetTableCellText("TableHyou5", "Uriagedaka", ToCommaFormatedString(.Uriagedaka))
                PrintControl1.SetTableCellText("TableHyou5", "UriageSouRieki", ToCommaFormatedString(.Uriagesorieki(0)))
                PrintControl1.SetTableCellText("TableHyou5", "UketoriRisokuHaitoukin", ToCommaFormatedString(.UketoriRisokuHaitoukin(0)))
                PrintControl1.SetTableCellText("TableHyou5", "SiharaiRisoku", ToCommaFormatedString(.ShiharaiRisoku(0)))
                PrintControl1.SetTableCellText("TableHyou5", "KeijouRieki", ToCommaFormatedString(.Keijorieki(0)))
                PrintControl1.SetTableCellText("TableHyou5", "EigyouKyashuFurouTouki", ToCommaFormatedString(.ToukiCash))
                PrintControl1.SetTableCellText("TableHyou5", "EigyouKyashuFurouZenki", ToCommaFormatedString(.ZenkiCash))

            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
