' Builds print data for two landscape report pages. Both write into the shared PrintDataYoko array
' at the index held in intPageNumberYoko. SetData総合評定値通知書 fills the overall-rating notice from a
' calculation object chosen by ShinsaCode, and it writes into the current page without growing the
' array, so that page must already exist when it is called. When _IsFscalYearCheck is set, the
' notice switches to a Y=0 mode. In that mode P is recomputed without the Y term and Y prints as
' "0". GetData激変緩和評点一覧 appends a new page, blanks every field, and then calls SetData激変緩和評点一覧.
Imports Shinsa10CalcLib.Shinsa

Partial Public Class ChouhyouPrintOut

#Region "元データ宣言領域"

#Region "帳票データ"

#Region "印刷データ"
#End Region

#End Region

    ' 【指摘事項№271】 設立1年未満のシミュレーションかどうか
#End Region

#Region "帳票出力クラス"

#Region "Class Shinsa00ChouhyouClass"

    ' 総合評定値通知書の印刷データを作成する

    Private Sub SetData総合評定値通知書()

        ' A new factory is created on each call and released in the outer Finally, so no
        ' calculation state carries over between pages.
        Dim clsKeisan As New Shinsa10CalcLib.KeisanFactory
        ' Set from _IsFscalYearCheck below and read twice later: once to pick the P formula for
        ' each trade row and once to force the printed Y to "0".
        Dim bolベース以外でのシミュレーション As Boolean
        bolベース以外でのシミュレーション = False
        Dim i As Integer '業種ループカウンタ
        Dim j As Integer '業種コード取出し
        ' e is the output row index and i is the code used for lookups. They are kept apart
        ' because 980 and 970 produce no row, and because i is redirected for some technical-staff
        ' lookups.
        Dim e As Integer '画面に出力する業種順にループカウンタ

        ' This holds P recomputed for the Y=0 case. It is reset for each trade before use.
        Dim ret As Double  ' 設立1年未満のときの総合評定値

        ' These are Long running totals of the per-trade completed-work and prime-contract
        ' averages, collected in the trade loop and again for the 980 subtotal.
        Dim kSK As Long
        Dim mSK As Long

        Try
            '印刷用の構造体の配列番号
            Dim intArrCnt As Integer

            ' The notice is written into the page at the current counter, not a new one, so the
            ' caller must have sized PrintDataYoko to include this index beforehand.
            intArrCnt = intPageNumberYoko

            ' The calculation class is selected by ShinsaCode. Every value printed below is read
            ' from this one object.
            Dim clsParent = clsKeisan.GetKeisanClass(ShinsaCode)

            ' The inner Try exists so its Finally clears clsParent even if a calculation or
            ' formatting step throws. CalcALL runs first inside it, so every property read
            ' afterwards sees computed results.
            Try

                ' 【経審電卓No.76】全項目を計算する
                clsParent.CalcALL()

                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextAppName = AppName

                ' The output date comes from GetShutsuryokubi with " 出力" appended. The landscape
                ' list page below uses Now directly instead.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextDate = GetShutsuryokubi() & " 出力"

#Region "設立1年未満のシミュレーション"
                ' 設立1年未満のシミュレーションだったらY=0とする
                If _IsFscalYearCheck Then
                    ' This flag, not _IsFscalYearCheck, is what the P and Y steps later in this
                    ' method test.
                    bolベース以外でのシミュレーション = True
                    ' The note prints on the form so a Y=0 result cannot be mistaken for a normal
                    ' one.
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextFiscalYear = "※ 設立1年未満のシミュレーション（Y=0)"
                Else
                    bolベース以外でのシミュレーション = False
                    ' An empty string clears the note, so a normal calculation shows nothing in
                    ' this field.
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextFiscalYear = ""
                End If

#End Region

                '宛名
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextAtena = clsParent.DaihyoushaName & " 殿"
                ' The address block is built by appending three CRLF-terminated lines to whatever
                ' the field already holds: postal code, then address, then trade name.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextAtenaJyuusho = PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextAtenaJyuusho & "〒 " & clsParent.Yubinbangou & vbCrLf
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextAtenaJyuusho = PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextAtenaJyuusho & clsParent.Jusho & vbCrLf
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextAtenaJyuusho = PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextAtenaJyuusho & clsParent.Shougou & vbCrLf

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '許可番号
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextKyokabangou = cc.bsVal(clsParent.Kyokabangou, "         ") & "号"

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '審査基準日
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextYear = cc.bsVal(clsParent.Shinsakijunbi, "　　  年  月  日")

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '電話番号
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextTel = clsParent.Denwabangou

                '市区町村コード
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextShikuchousonCode = clsParent.CityCode

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '資本金
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextShihonkingaku = clsParent.KeieijoukyouShihonkingaku
                '資本金は表示単位を表す文字列がすでに入っているため・・・

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Dim strRitu As String = "     ％"

                '完成工事高、兼業事業売上高が無の時には算出できないため空欄で表示
                If (clsParent.Kanseikoujidaka(0) + clsParent.KengyojigyoUriagedaka(0)) > 0 Then
                    ' The completed-work share of total sales, as a percentage. For example, 300
                    ' completed work and 100 other sales gives 300 / 400 * 100 = 75, printed as
                    ' "75.0％".
                    strRitu = Format(clsParent.Kanseikoujidaka(0) / (clsParent.Kanseikoujidaka(0) + clsParent.KengyojigyoUriagedaka(0)) * 100, "##0.0％")
                End If
                ' If the two sales figures sum to zero or less, the division is skipped and the
                ' placeholder "     ％" is printed.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextKanseikoujidakaUriagedaka = strRitu

                '売上高の補語文字
                If clsParent.Gekihen_Kankodaka = 2 Then
                    ' Only Gekihen_Kankodaka = 2 selects the three-year label. Every other value,
                    ' including zero, prints the two-year label.
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextNNen1 = "３年平均"
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextNNen2 = "３年平均"
                Else
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextNNen1 = "２年平均"
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextNNen2 = "２年平均"
                End If

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'W(社会性等)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1 = KanmaNum(clsParent.W1, True)
                ' W1 through W8 and the total W all go through KanmaNum with True, the same
                ' formatting call used for the other numeric fields on this page.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W2 = KanmaNum(clsParent.W2, True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W3 = KanmaNum(clsParent.W3, True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W4 = KanmaNum(clsParent.W4, True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W5 = KanmaNum(clsParent.W5, True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W6 = KanmaNum(clsParent.W6, True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W7 = KanmaNum(clsParent.W7, True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W8 = KanmaNum(clsParent.W8, True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3HyoutenW = KanmaNum(clsParent.W, True)

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '業種別の総合評定値P、X1、Z、完成工事高、元請完成工事高、技術職員数
                kSK = 0
                mSK = 0
                e = 0
                ret = 0

                ' Rows follow the order of arrayKoshuCode. The codes 980 and 970 are special-case
                ' subtotals: they are filtered out here, and 980 is printed once after the loop.
                For Each j In arrayKoshuCode
                    '特例選択した場合の小計は除く
                    If Not j = 980 And Not j = 970 Then
                        ' i is reset from j on every pass. This matters because the
                        ' technical-staff step at the end of the previous pass may have redirected
                        ' it.
                        i = j
                        ' Code 990 still takes a row position, but none of its values are written.
                        If j <> 990 Then
                            'i=0は表示行に表示する欄がない
                            If clsParent.Gyoushu(i) = True Then
                                ' In Y=0 mode, P is rebuilt from X1, X2, Z and W with no Y term.
                                ' For example, X1=802, X2=600, Z=700, W=900 gives 200.5+90+175+135
                                ' = 600.5, which AwayFromZero rounds to 601; banker's rounding
                                ' would give 600.
                                If bolベース以外でのシミュレーション Then
                                    '経営状況評点を除いて算出する
                                    ret = 0.25 * clsParent.X1(i) + 0.15 * clsParent.X2 + 0.25 * clsParent.Z(i) + 0.15 * clsParent.W
                                    ' 四捨五入する
                                    ret = Math.Round(ret, MidpointRounding.AwayFromZero)

                                    ' ret is already a whole number after Math.Round, so the
                                    ' Integer conversion does not round again.
                                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1SougouHyouteitiValP(e) = KanmaNum(CType(ret, Integer), True)
                                Else
                                    ' In a normal run, P comes straight from the calculation
                                    ' object for this trade.
                                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1SougouHyouteitiValP(e) = KanmaNum(clsParent.P(i), True)

                                End If

                                ' X1 and Z are printed from the calculation object in both modes.
                                ' Only P changes in the Y=0 simulation.
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1KanseikoujidakaHyoutenValX1(e) = KanmaNum(clsParent.X1(i), True)
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1HyoutenValZ(e) = KanmaNum(clsParent.Z(i), True)


                                ' Calc_Kansei and Calc_Motouke give the per-trade averages shown
                                ' on the row. The row label above them is two- or three-year
                                ' depending on Gekihen_Kankodaka.
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1KanseikoujidakaNnenHeikin(e) = KanmaNum(clsParent.Calc_Kansei(i), True)
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1MotoukeKanseikoujidakaNnenHeikin(e) = KanmaNum(clsParent.Calc_Motouke(i), True)

                                ' 除外対象の工種は集計しない
                                If lstIgnoreKoshuCode.IndexOf(i) = -1 Then
                                    ' A trade in lstIgnoreKoshuCode is still printed, but its
                                    ' amounts are left out of kSK and mSK.
                                    kSK += clsParent.Calc_Kansei(i)
                                    mSK += clsParent.Calc_Motouke(i)
                                End If

                            End If

                            '技術職員数は以下の業種コードの値を使う
                            Select Case j
                                ' Technical-staff counts for 11, 51 and 111 come from 10, 50 and
                                ' 110. So row 11 shows code 10's staff, and only when code 10 is
                                ' selected.
                                Case 11
                                    i = 10
                                Case 51
                                    i = 50
                                Case 111
                                    i = 110
                                Case Else

                            End Select
                            ' This check uses the redirected code. A row can therefore get staff
                            ' counts even when its own trade is unselected, and can miss them when
                            ' the mapped trade is unselected.
                            If clsParent.Gyoushu(i) = True Then

                                '技術職員数（1級）
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1GijutuShokuinSuu1Kyuu(e) = KanmaNum(clsParent.Z1C1(i), True)

                                '技術職員数（講習受講）
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1GijutuShokuinsuuKenshuuUke(e) = KanmaNum(clsParent.Z1KoshuUke(i), True)

                                '技術職員数（監理技術者補佐）
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1GijutuShokuinsuuKanriHosa(e) = KanmaNum(clsParent.Z1KanriHosa(i), True)

                                '技術職員数（基幹）
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1GijutuShokuinSuuKikan(e) = KanmaNum(clsParent.Z1Kikan(i), True)

                                '技術職員数（2級）
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1GijutuShokuinSuu2Kyuu(e) = KanmaNum(clsParent.Z1C2(i), True)

                                '技術職員数（その他）
                                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1GijutuShokuinSuuSonota(e) = KanmaNum(clsParent.Z1Sonota(i), True)

                            End If
                        End If

                        ' e advances for every code other than 980 and 970, including 990 and
                        ' unselected trades. This keeps each trade at a fixed position, with
                        ' blanks where nothing was written.
                        e += 1
                    End If
                Next j

                '「小計」
                i = 980

                ' The subtotal sits in the row right after the last trade row. P, X1 and Z are
                ' blanked there because a subtotal has no rating.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1SougouHyouteitiValP(e) = ""
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1KanseikoujidakaHyoutenValX1(e) = ""
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1HyoutenValZ(e) = ""

                ' The subtotal row uses the amounts stored under code 980.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1KanseikoujidakaNnenHeikin(e) = KanmaNum(clsParent.Calc_Kansei(i), True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1MotoukeKanseikoujidakaNnenHeikin(e) = KanmaNum(clsParent.Calc_Motouke(i), True)
                ' The 980 amounts are added without the lstIgnoreKoshuCode check applied inside
                ' the loop.
                kSK = kSK + clsParent.Calc_Kansei(i)
                mSK = mSK + clsParent.Calc_Motouke(i)

                ' 完成工事高総額
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1GoukeiKanseikoujidakaNnenHeikin = KanmaNum(clsParent.Calc_Kansei(), True)

                ' 元請完成工事高総額
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou1GoukeiMotoukeKanseikoujidakaNnenHeikin = KanmaNum(clsParent.Calc_Motouke(), True)

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ' 【経審電卓No.8】
                '自己資本額の点数
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou2JikoShihonTen = KanmaNum(clsParent.X21, True)

                '利益額の点数
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou2RiekigakuTen = KanmaNum(clsParent.X22, True)

                '評点:(0.0～1,595.0)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou2HyoutenX2 = KanmaNum(clsParent.X2, True)

                '自己資本額
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou2JikoShihonSuu = KanmaNum(clsParent.Shihon4Print, True)

                '利益額
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou2RiekigakuSuu = KanmaNum(clsParent.Rieki4Print, True)

                ' The employment-insurance and health/pension fields take the calculation object's
                ' values as they are. Most of the other yes/no items go through UmuToText.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1KoyouhokenUmu = clsParent.HokenKanyuUmu
                '健康保険・厚生年金保険
                ' ２行記載する場合がある
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1KenkouhokenKouseinenkinhokenUmu = clsParent.KenpoNenkin
                ' The health/pension item has a second field because its text can run to two lines
                ' on the form.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1KenkouhokenKouseinenkinhokenUmu2 = clsParent.KenpoNenkin2

                ' UmuToText turns each flag into the form's yes/no wording.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1KensetugyouTaishokukinUmu = UmuToText(clsParent.TaisyokuKyousai)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1TaishokukinKigyounenkinUmu = UmuToText(clsParent.ItijikinNenkin)

                '法定外労働災害補償制度
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1HouteigaiRoudouSaigaiUmu = UmuToText(clsParent.RousaiHosyou)

                ' Counts get their unit suffix (年, 人, 台, 単位) appended after KanmaNum formatting.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W2EigyouNensuu = KanmaNum(clsParent.EigyoNensu, True) & "年"
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W2MinjiSaiseiKaishakouseiUmu = UmuToText(clsParent.WasSaisei)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W3BousaikyouteiUmu = UmuToText(clsParent.Bousai)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W4EigyouTeisiShobunUmu = UmuToText(clsParent.EigyouTeishi)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W4ShijiShobunUmu = UmuToText(clsParent.ShijiSyobun)
                ' The audit item is copied as a value, not converted through UmuToText.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W5KansaJusin = clsParent.KansaJuri
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W5KouninKaikeisiNinzuu = KanmaNum(clsParent.KaikeishiSu, True) & "人"
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W5KeiriSikenGoukakushaNinzuu = KanmaNum(clsParent.KeiriGoukakuSu, True) & "人"
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W6KenkyuuKaihatuHi = KanmaNum(clsParent.KenkyuuKaihatu, True)

                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W7KensetuKikaiHoyuuSuu = KanmaNum(clsParent.Kensetsukikisu, True) & "台"
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W8Iso9001Umu = UmuToText(clsParent.HasISO9001)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W8Iso14001Umu = UmuToText(clsParent.HasISO14001)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W8EcoAction21Umu = UmuToText(clsParent.EcoAction)
                ' The two youth-staff items use GaitoToText with False instead of UmuToText.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W9YouthStaffSu = GaitoToText(clsParent.YouthStaff, False)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W9NewYouthStaffSu = GaitoToText(clsParent.NewYouthStaff, False)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W10CPDPts = KanmaNum(clsParent.CPDPts, True) & "単位"
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W10GijutuSu = KanmaNum(clsParent.GijutuSu, True) & "人"
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W10LevelupSu = KanmaNum(clsParent.LevelupSu, True) & "人"
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W10GinouSu = KanmaNum(clsParent.GinouSu, True) & "人"
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W10KoujoSu = KanmaNum(clsParent.KoujoSu, True) & "人"

                '（ＷⅠ－９）女性活躍推進法に基づく認定
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1_9JoseiNintei = clsParent.JoseiNintei

                '（ＷⅠ－９）次世代育成支援対策推進法に基づく認定
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1_9JisedaiNintei = clsParent.JisedaiNintei

                '（ＷⅠ－９）若者雇用促進法に基づく認定
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1_9WakamonoKoyou = clsParent.WakamonoNintei

                '(W1-10)建設工事に従事する者の就業履歴を蓄積するために必要な措置
                '【11】検討事項No.2-4　完成工事総合評定値通知書：就業履歴蓄積
                If clsParent.RirekiSochiTekiyo = "適用しない" Then
                    ' When the measure is marked "適用しない", that text is shown and a fixed note
                    ' about the calculation period is added.
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1_10SyuugyouRireki = clsParent.RirekiSochiTekiyo
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextW1_10Tekiyou = "[令和５年８月13日までの計算]"
                Else
                    ' In every other case the measure value is printed and the note is cleared.
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou3W1_10SyuugyouRireki = clsParent.RirekiSochi
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextW1_10Tekiyou = ""
                End If

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'Y1(8.0～4,265.0)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4JunShiharaiRisokuHiritu = KanmaNum(clsParent.Y1, True)
                'Y2(32.0～139.0)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4FusaiKaitenkikan = KanmaNum(clsParent.Y2, True)
                'Y3(6.55～10.63)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4SouShihonUriageSouriekiRitu = KanmaNum(clsParent.Y3, True)
                'Y4(-4.75～62.72)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4UriagedakaKeijouRiekiritu = KanmaNum(clsParent.Y4, True)
                'Y5(0.31～6.81)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4JikoshihonTaiKoteisisanRitu = KanmaNum(clsParent.Y5, True)
                'Y6(-239.37～8.35)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4JikoShihonHiritu = KanmaNum(clsParent.Y6, True)
                'Y7(1.99～22.75)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4EigyouKyashuFurou = KanmaNum(clsParent.Y7, True)
                'Y8(4.33～33.54)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4RiekiJouyokin = KanmaNum(clsParent.Y8, True)

                'Y(0～1,455.0)
                ' 設立1年未満のシミュレーションのときは0
                If bolベース以外でのシミュレーション = True Then
                    ' In Y=0 mode, the literal text "0" replaces the computed Y.
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4HyoutenY = "0"
                Else
                    ' CLng rounds half to even, so a Y of 612.5 prints as 612 and 613.5 prints as
                    ' 614.
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou4HyoutenY = KanmaNum(CLng(clsParent.Y), True)
                End If

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '激変緩和措置
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.TextGekihen = Get激変区分簡易表記(clsParent.Gekihen)

                ' Index 0 of these balance-sheet arrays is the period printed on the notice. The
                ' labels further down pair index 0 with the current term and 1 with the previous
                ' term.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5KoteiShisan = KanmaNum(clsParent.KoteishisanGoukei(0), True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5RyuudouFusai = KanmaNum(clsParent.RyudoFusaiGoukei(0), True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5KoteiFusai = KanmaNum(clsParent.KoteiFusaiGoukei(0), True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5RiekiJouyokin = KanmaNum(clsParent.RiekiJoyokinGokei(0), True)

                ' Only the exact text "連結" takes the consolidated branch. Any other value uses the
                ' plain net-asset total.
                If clsParent.HoujinKojinRenketsu = "連結" Then
                    ' 【3-7】連結の場合の自己資本
#Region "連結対象(単体÷連結)"
                    '連結の自己資本は純資産合計から少数株主持分を差し引く
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5JikoShihon = KanmaNum(clsParent.JunShisanGoukei_Renketsu(0) - clsParent.ShosuKabunushiMochibun_Renketsu(0), True)
#End Region

                Else
                    ' Outside the consolidated case, equity is the net-asset total at index 0 with
                    ' nothing subtracted.
                    PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5JikoShihon = KanmaNum(clsParent.JunShisanGoukei(0), True)
                End If

                '当期・前期
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5SouShihonTouki = KanmaNum(clsParent.ShisanGoukei(0), True)
                ' Index 1 gives the previous-term total assets, printed next to the current-term
                ' value.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5SouShihonZenki = KanmaNum(clsParent.ShisanGoukei(1), True)

                ' Uriagedaka is read as a single value, unlike the indexed income-statement
                ' amounts around it.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5Uriagedaka = KanmaNum(clsParent.Uriagedaka, True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5UriageSouRieki = KanmaNum(clsParent.Uriagesorieki(0), True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5UketoriRisokuHaitoukin = KanmaNum(clsParent.UketoriRisokuHaitoukin(0), True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5SiharaiRisoku = KanmaNum(clsParent.ShiharaiRisoku(0), True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5KeijouRieki = KanmaNum(clsParent.Keijorieki(0), True)

                ' The cash-flow figures come from separate current and previous properties, not
                ' from an indexed array.
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5EigyouKyashuFurouTouki = KanmaNum(clsParent.ToukiCash, True)
                PrintDataYoko(intArrCnt).SougouHyouteitiTuutisho.Hyou5EigyouKyashuFurouZenki = KanmaNum(clsParent.ZenkiCash, True)

            Catch ex As Exception
                ' The exception passes up to the outer handler below. That handler passes it on to
                ' the caller, and the page keeps whatever fields were set before the failure.
                Throw ex
            Finally
                ' Clearing the reference here happens before the outer Finally clears the factory.
                ' This order holds whether or not an exception is propagating.
                clsParent = Nothing
            End Try

        Catch ex As Exception
            ' 呼び出し元へ例外を返す
            Throw
        Finally
            clsKeisan = Nothing
        End Try

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Appends a landscape page for the rating-change-mitigation list, blanks all of its fields,
    ''' and then calls SetData激変緩和評点一覧.
    ''' </summary>
    Private Sub GetData激変緩和評点一覧()

        ' This is only used to map the report type to its report file name. It is cleared in
        ' Finally.
        Dim strclsChouhyouSet As New ChouhyouStruct

        Try
            ' Incrementing first and then resizing to the new counter gives the new page the next
            ' index. For example, counter 2 becomes 3 and the array grows to indices 0 through 3.
            intPageNumberYoko += 1
            ' Preserve keeps the pages already built, including a notice filled by
            ' SetData総合評定値通知書.
            ReDim Preserve PrintDataYoko(intPageNumberYoko)
            PrintDataYoko(intPageNumberYoko).Landscape = True
            ' The type must be set before the next line, because the report file name is looked up
            ' from it.
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_GekihenKanwaHyoutenItiran
            PrintDataYoko(intPageNumberYoko).ReportFileName = strclsChouhyouSet.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            ' num fixes the index of the page just added. Every assignment below targets that
            ' page.
            Dim num As Integer = intPageNumberYoko

            ' The date is formatted from Now here, not through GetShutsuryokubi as on the notice.
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.TextDate = Format(Now, "yyyy年MM月dd日 出力")
            ' Every text field is set to an empty string, so the page starts blank before
            ' SetData激変緩和評点一覧 is called.
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.TextAppName = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.HyouLeftKyokabangou = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.HyouLeftKigyoumei = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.HyouLeftKessanki = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou1NenkanHeukinKankoudaka.P1 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou1NenkanHeukinKankoudaka.P2 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou1NenkanHeukinKankoudaka.P3 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou1NenkanHeukinKankoudaka.P4 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou1JikoShihongaku.P1 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou1JikoShihongaku.P2 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou1JikoShihongaku.P3 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou1JikoShihongaku.P4 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2JikoShihongakuTensuu.P1 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2JikoShihongakuTensuu.P2 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2JikoShihongakuTensuu.P3 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2JikoShihongakuTensuu.P4 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2RiekigakuTensuu.P1 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2RiekigakuTensuu.P2 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2RiekigakuTensuu.P3 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2RiekigakuTensuu.P4 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2X2.P1 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2X2.P2 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2X2.P3 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2X2.P4 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2Y.P1 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2Y.P2 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2Y.P3 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou2Y.P4 = ""
            PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou3HyoutenY = ""

            ' An upper bound of 31 gives 32 elements. The clearing loop below starts at 1, so
            ' element 0 keeps its default value.
            ReDim PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4Code(31)
            ReDim PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4Shurui(31)
            ReDim PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P1(31)
            ReDim PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P2(31)
            ReDim PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P3(31)
            ReDim PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P4(31)

            ' Rows 1 through 31 of the code, type and four P-group columns are blanked, with each
            ' group's P1, X1, Z, Z1 and Z2 set to empty strings.
            For i As Integer = 1 To 31
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4Code(i) = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4Shurui(i) = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P1(i).P1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P1(i).X1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P1(i).Z = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P1(i).Z1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P1(i).Z2 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P2(i).P1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P2(i).X1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P2(i).Z = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P2(i).Z1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P2(i).Z2 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P3(i).P1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P3(i).X1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P3(i).Z = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P3(i).Z1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P3(i).Z2 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P4(i).P1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P4(i).X1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P4(i).Z = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P4(i).Z1 = ""
                PrintDataYoko(num).GekihenKanwaHyoutenItiran.Hyou4P4(i).Z2 = ""
            Next

            ' Filling happens only after the page has been appended and cleared.
            SetData激変緩和評点一覧()

        Catch ex As Exception
            ' As in SetData総合評定値通知書, a failure here reaches the caller. By then the new page has
            ' already been appended and left partly filled.
            Throw ex
        Finally
            ' The helper is released whether or not the fill succeeded.
            strclsChouhyouSet = Nothing
        End Try

    End Sub

End Class
