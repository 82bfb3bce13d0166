' Fills the print-data page records for the business-scale evaluation application form from
' ShinsaData, writing into the vertical page array PrintDataTate at index intPageNumberTate. Page
' one is written into the entry already current at that index. Page two is built by
' GetData経営規模等評価申請書2, which appends a new entry, sets its orientation, form type and report file,
' blanks every field and then calls SetData経営規模等評価申請書2 to fill in values. Both SetData methods
' write to PrintDataTate(intPageNumberTate), so the page counter must point at the right entry
' before each call. Strike-through marks come from Set消線 and boxed character fields from the cc
' conversion helpers.
Partial Public Class ChouhyouPrintOut

#Region "経営規模等評価申請書"
    ''' <summary>
    ''' Writes page one into the entry at intPageNumberTate without growing the array or setting its
    ''' form type or report file, so the caller must have prepared that entry first.
    ''' </summary>
    Private Sub SetData経営規模等評価申請書1()
        Dim cls As New ChouhyouStruct
        Try
            Dim strTitle As String = ""

            With PrintDataTate(intPageNumberTate)

                ' The print date, the application-kind strike-throughs and the addressee block are
                ' written only when KeieiKiboJoukyou has a positive ShinsaCode; otherwise none of
                ' those fields is touched.
                If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                    .KeieikiboHyoukaShinseisho1.TextDate = Set年月日空対応平成付(Me.PrintOutDate)
                    '申請区分による消し線
                    Select Case ShinsaData.KeieiKiboJoukyou.ShinseiKubun
                        ' Each application kind strikes out the options that do not apply, across
                        ' two rows (Keshi1_x and Keshi2_x), each with its own width passed to
                        ' Set消線; a kind outside 1 to 5 strikes nothing.
                        Case 1      '新規
                            .KeieikiboHyoukaShinseisho1.Keshi1_2 = Set消線(60)
                            .KeieikiboHyoukaShinseisho1.Keshi2_2 = Set消線(60)
                        Case 2      '経由
                            .KeieikiboHyoukaShinseisho1.Keshi1_2 = Set消線(35)
                            .KeieikiboHyoukaShinseisho1.Keshi1_3 = Set消線(35)
                            .KeieikiboHyoukaShinseisho1.Keshi2_2 = Set消線(60)
                            .KeieikiboHyoukaShinseisho1.Keshi2_3 = Set消線(56)
                        Case 3      '更新
                            .KeieikiboHyoukaShinseisho1.Keshi1_1 = Set消線(35)
                            .KeieikiboHyoukaShinseisho1.Keshi1_2 = Set消線(35)
                            .KeieikiboHyoukaShinseisho1.Keshi2_1 = Set消線(58)
                            .KeieikiboHyoukaShinseisho1.Keshi2_2 = Set消線(60)
                        Case 4      '変更
                            .KeieikiboHyoukaShinseisho1.Keshi1_1 = Set消線(35)
                            .KeieikiboHyoukaShinseisho1.Keshi2_1 = Set消線(58)
                        Case 5      '経由変更
                            .KeieikiboHyoukaShinseisho1.Keshi1_1 = Set消線(35)
                            .KeieikiboHyoukaShinseisho1.Keshi1_3 = Set消線(35)
                            .KeieikiboHyoukaShinseisho1.Keshi2_1 = Set消線(58)
                            .KeieikiboHyoukaShinseisho1.Keshi2_3 = Set消線(56)
                    End Select

                    '15.09.08
                    Dim tempstr As String
                    Dim Str() As String
                    ' The city code is padded to five characters with leading zeros and split into
                    ' an array, from which a two-character code is rebuilt; it is compared with
                    ' "01" and otherwise used to look up the regional bureau name.
                    Str = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.CityCode, 5)
                    tempstr = cc.ConvStrAryToText(Str, 1, 2, "0")
                    ' With no governor code (below 1), Keshi3_3 is always struck and the addressee
                    ' is a bureau chief: for code "01" the regional bureau line is struck, for
                    ' other codes the Hokkaido bureau line is struck. With a governor code, the
                    ' governor name is shown and both bureau lines are struck.
                    If ShinsaData.KeieiKiboJoukyou.DaijinChijiCode < 1 Then '国土交通大臣はEXCEL書式に空白
                        .KeieikiboHyoukaShinseisho1.Keshi3_3 = Set消線(4)
                        If tempstr.Equals("01") Then
                            .KeieikiboHyoukaShinseisho1.Chihokyoku = "地方整備局長"
                            .KeieikiboHyoukaShinseisho1.Keshi3_1 = Set消線(12)
                            .KeieikiboHyoukaShinseisho1.Hokkaidokyoku = "北海道開発局長"
                        Else
                            .KeieikiboHyoukaShinseisho1.Chihokyoku = Get地方整備局名称(tempstr)
                            .KeieikiboHyoukaShinseisho1.Hokkaidokyoku = "北海道開発局長"
                            .KeieikiboHyoukaShinseisho1.Keshi3_2 = Set消線(14)
                        End If
                    Else
                        .KeieikiboHyoukaShinseisho1.Todouhuken = Get大臣知事名称(ShinsaData.KeieiKiboJoukyou.DaijinChijiCode)
                        .KeieikiboHyoukaShinseisho1.Chihokyoku = "地方整備局長"
                        .KeieikiboHyoukaShinseisho1.Keshi3_1 = Set消線(12)
                        .KeieikiboHyoukaShinseisho1.Hokkaidokyoku = "北海道開発局長"
                        .KeieikiboHyoukaShinseisho1.Keshi3_2 = Set消線(14)
                    End If
                End If

                ' Bool代理人は下 swaps the two name blocks: the applicant's name goes into the Dairinin
                ' slot under the 申請者 title with the seal mark, and the Syoshi name goes into the
                ' Shinseisya slot titled 代理人. The Shinseisya titles are set even without a
                ' positive ShinsaCode.
                If Bool代理人は下 Then
                    '代理人は申請者の下へ表示
                    If ShinsaData.FormPrintInfo.ShinsaCode > 0 Then
                        .KeieikiboHyoukaShinseisho1.DairininTitle = "申請者"
                        .KeieikiboHyoukaShinseisho1.DairininIn = "印" '128A
                        .KeieikiboHyoukaShinseisho1.Dairinin = ShinsaData.FormPrintInfo.Shinseisya
                    End If
                    .KeieikiboHyoukaShinseisho1.ShinseisyaTitle = "代理人"
                    .KeieikiboHyoukaShinseisho1.ShinseisyaIn = ""
                    If ShinsaData.FormPrintInfo.ShinsaCode > 0 Then
                        If ShinsaData.FormPrintInfo.Syoshi.Length > 0 Then
                            .KeieikiboHyoukaShinseisho1.Shinseisya = ShinsaData.FormPrintInfo.Syoshi
                        End If
                    End If
                Else
                    .KeieikiboHyoukaShinseisho1.ShinseisyaTitle = "申請者"
                    .KeieikiboHyoukaShinseisho1.ShinseisyaIn = "印" '128A
                    If ShinsaData.FormPrintInfo.ShinsaCode > 0 Then
                        .KeieikiboHyoukaShinseisho1.Shinseisya = ShinsaData.FormPrintInfo.Shinseisya
                    End If
                    ' In the normal layout the agent block is written only when Syoshi is
                    ' non-empty, so with no agent the Dairinin fields are not assigned here.
                    If ShinsaData.FormPrintInfo.ShinsaCode > 0 Then
                        If ShinsaData.FormPrintInfo.Syoshi.Length > 0 Then
                            .KeieikiboHyoukaShinseisho1.DairininTitle = "代理人"
                            .KeieikiboHyoukaShinseisho1.DairininIn = "" '128A
                            .KeieikiboHyoukaShinseisho1.Dairinin = ShinsaData.FormPrintInfo.Syoshi
                        End If
                    End If
                End If

                ' A positive code for the current permit is written as a two-box code, the
                ' minister line is struck and the governor name is shown. Zero or below writes
                ' code 0 and strikes the governor line instead.
                If ShinsaData.KeieiKiboJoukyou.DaijinChijiCode > 0 Then
                    .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.DaiTi_code = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.DaijinChijiCode, 2, "0")
                    .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.LineKokudoKoutuuDaijin = Set消線(14)
                    .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Tijimei = Get大臣知事名称(ShinsaData.KeieiKiboJoukyou.DaijinChijiCode)
                Else
                    .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.DaiTi_code = cc.ConvNumberToStrAry(0, 2, "0")
                    .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.LineTiji = Set消線(4)
                End If

                ' IppanTokusyu 1 strikes Toku and 2 strikes Han; any other value strikes neither.
                If ShinsaData.KeieiKiboJoukyou.IppanTokusyu = 1 Then
                    .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Toku = Set消線(4)
                ElseIf ShinsaData.KeieiKiboJoukyou.IppanTokusyu = 2 Then
                    .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Han = Set消線(4)
                End If
                ' strTitle holds the fiscal year derived from the permit date, split into two
                ' boxes. The permit number is zero-padded into six boxes.
                strTitle = Conv許可年To許可年度(ShinsaData.KeieiKiboJoukyou.KyokaDate)
                .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Hantoku = cc.ConvTextToStrAry(strTitle, 2, True)
                .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Kyoka_no = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.KyokaBangou, 6)
                .KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.KyokaDate = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.KyokaDate)

                ' The previous-permit code uses three ranges. Below 0 skips the code and the
                ' general/special marks entirely. Exactly 0 passes this check and writes code 0
                ' here, and the branch further down writes 0 again and strikes the governor line.
                ' A positive code also reaches the next block, which strikes the minister line and
                ' shows the name.
                If ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode > -1 Then
                    .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.DaiTi_code = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode, 2, "0")
                    If ShinsaData.KeieiKiboJoukyou.ZenIppanTokusyu = 1 Then
                        .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Toku = Set消線(4)
                    ElseIf ShinsaData.KeieiKiboJoukyou.ZenIppanTokusyu = 2 Then
                        .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Han = Set消線(4)
                    End If
                End If

                If ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode > 0 Then
                    .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.LineKokudoKoutuuDaijin = Set消線(14)
                    .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Tijimei = Get大臣知事名称(ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode)
                End If
                If ShinsaData.KeieiKiboJoukyou.ZenDaijinChijiCode = 0 Then  '変更時の前々回知事又は大臣なし
                    .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.DaiTi_code = cc.ConvNumberToStrAry(0, 2, "0")
                    .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.LineTiji = Set消線(4)
                End If
                strTitle = Conv許可年To許可年度(ShinsaData.KeieiKiboJoukyou.ZenKyokaDate)
                .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Hantoku = cc.ConvTextToStrAry(strTitle, 2, True)
                ' The previous permit number goes through ConvTextToStrAry, not the MaeZero
                ' variant used for the current permit number.
                .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Kyoka_no = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.ZenKyokaBangou, 6, True)
                .KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.KyokaDate = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenKyokaDate)

                .KeieikiboHyoukaShinseisho1.KijunDate = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ShinseiKijunDate)

                ' The application kind is printed as its raw number.
                .KeieikiboHyoukaShinseisho1.Kubun = ShinsaData.KeieiKiboJoukyou.ShinseiKubun.ToString

                ' SyoriKubun1 prints 0 as well (>= 0), while SyoriKubun2 prints only positive
                ' values; anything outside those ranges leaves the field unassigned.
                If ShinsaData.KeieiKiboJoukyou.SyoriKubun1 >= 0 Then
                    .KeieikiboHyoukaShinseisho1.Syori_kubun1 = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.SyoriKubun1, 2)
                End If

                If ShinsaData.KeieiKiboJoukyou.SyoriKubun2 > 0 Then
                    .KeieikiboHyoukaShinseisho1.Syori_kubun2 = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.SyoriKubun2, 2)
                End If

                ' Capital is printed unless HoujinKojin is 2. HoujinKojin itself is printed only
                ' when positive, so 0 prints capital but no type.
                If ShinsaData.KeieiKiboJoukyou.HoujinKojin <> 2 Then
                    .KeieikiboHyoukaShinseisho1.Shihon = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.ShihonSyusshi, 10, "")
                End If

                If ShinsaData.KeieiKiboJoukyou.HoujinKojin > 0 Then
                    .KeieikiboHyoukaShinseisho1.HoujinKojin = ShinsaData.KeieiKiboJoukyou.HoujinKojin.ToString
                End If
                .KeieikiboHyoukaShinseisho1.SyougouKana = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.Syougou_kana, 40, False)
                .KeieikiboHyoukaShinseisho1.Syougou = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.Syougou, 40, False)
                ' Family and given names are joined with a full-width space. The kana form is
                ' split into 20 boxes and the kanji form into 10.
                .KeieikiboHyoukaShinseisho1.ShimeiKana = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.DaihyouSei_kana & "　" & ShinsaData.KeieiKiboJoukyou.DaihyouMei_kana, 20, False)
                .KeieikiboHyoukaShinseisho1.Shimei = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.DaihyouSei & "　" & ShinsaData.KeieiKiboJoukyou.DaihyouMei, 10, False)
                .KeieikiboHyoukaShinseisho1.SyozaiCode = cc.ConvTextToStrAryMaeZero(ShinsaData.KeieiKiboJoukyou.CityCode, 5)
                .KeieikiboHyoukaShinseisho1.Syozai = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.Address, 40, False)
                ' Hyphens are removed from the postal code before it is split into seven boxes.
                .KeieikiboHyoukaShinseisho1.Yuubin = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.PostCode.Replace("-", ""), 7, False)
                .KeieikiboHyoukaShinseisho1.Tel = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.Tel, 13, False)

                Dim i As Integer
                ' Each of the 29 positions in KyokaKensetuIppan that holds "1" marks the trade
                ' with the same index. Mid returns an empty string past the end of the text, so a
                ' shorter string leaves the later positions unmarked.
                For i = 1 To 29
                    If Mid(ShinsaData.KeieiKiboJoukyou.KyokaKensetuIppan, i, 1) = "1" Then
                        .KeieikiboHyoukaShinseisho1.Kyoka_kensetu(i) = "1"
                    End If
                Next

                Dim ii As Integer
                ' This loop writes into the same Kyoka_kensetu array, so where both strings flag
                ' position i ("1" in the general string, "2" in the special one), the later "2"
                ' wins.
                For ii = 1 To 29
                    If Mid(ShinsaData.KeieiKiboJoukyou.KyokaKensetuTokutei, ii, 1) = "2" Then
                        .KeieikiboHyoukaShinseisho1.Kyoka_kensetu(ii) = "2"
                    End If
                Next

                Dim iii As Integer
                For iii = 1 To 29

                    ' Trades to be evaluated are marked in a separate array, Hyouka_kensetu,
                    ' wherever TaisyouKensetu holds "9".
                    If Mid(ShinsaData.KeieiKiboJoukyou.TaisyouKensetu, iii, 1) = "9" Then
                        .KeieikiboHyoukaShinseisho1.Hyouka_kensetu(iii) = "9"
                    End If
                Next
                .KeieikiboHyoukaShinseisho1.HoujinBangou = cc.ConvTextToStrAry(ShinsaData.KeieiKiboJoukyou.HoujinBangou, 13, False)
            End With
        Catch ae As Exception
            Throw ae
        Finally
            cls = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Appends the page-two entry and fills it; it must run before SetData経営規模等評価申請書2, which writes
    ''' to whichever entry is current.
    ''' </summary>
    Private Sub GetData経営規模等評価申請書2()
        Dim cls As New ChouhyouStruct
        Try
            ' The counter is advanced before ReDim Preserve, so the array grows by one and the
            ' earlier pages are kept. The new, empty entry sits at the new index.
            intPageNumberTate = intPageNumberTate + 1
            ReDim Preserve PrintDataTate(intPageNumberTate)

            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KeieikiboHyoukaShinseisho2
            ' The report file name is derived from the form type just assigned, so the type must
            ' be set first.
            PrintDataTate(intPageNumberTate).ReportFileName = cls.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            With PrintDataTate(intPageNumberTate)
                ' Every field starts as an empty string or an empty box array of its print width.
                ' Fields that SetData経営規模等評価申請書2 assigns only conditionally therefore still print
                ' as blank boxes of the expected length.
                .KeieikiboHyoukaShinseisho2.Taisyou = ""
                .KeieikiboHyoukaShinseisho2.Shihon = cc.ConvTextToStrAry("", 10, False)
                .KeieikiboHyoukaShinseisho2.Kijun = cc.ConvTextToStrAry("", 10, False)
                .KeieikiboHyoukaShinseisho2.ZenKijun = cc.ConvTextToStrAry("", 10, False)
                .KeieikiboHyoukaShinseisho2.Rieki = cc.ConvTextToStrAry("", 10, False)
                .KeieikiboHyoukaShinseisho2.Eigyou_rieki = cc.ConvTextToStrAry("", 10, False)
                .KeieikiboHyoukaShinseisho2.ZenEigyou_rieki = cc.ConvTextToStrAry("", 10, False)
                .KeieikiboHyoukaShinseisho2.Genka_syoukyaku = cc.ConvTextToStrAry("", 10, False)
                .KeieikiboHyoukaShinseisho2.ZenGenka_syoukyaku = cc.ConvTextToStrAry("", 10, False)
                .KeieikiboHyoukaShinseisho2.Ninzuu = cc.ConvTextToStrAry("", 6, False)
                .KeieikiboHyoukaShinseisho2.Kikan_no = cc.ConvTextToStrAry("", 6, False)
                .KeieikiboHyoukaShinseisho2.KikanMei = ""
                .KeieikiboHyoukaShinseisho2.Tuuti_no = ""
                .KeieikiboHyoukaShinseisho2.Saishinsa_jikou = ""
                .KeieikiboHyoukaShinseisho2.Tuuti_Date = ""
                .KeieikiboHyoukaShinseisho2.Saishinsa_riyuu = ""
                .KeieikiboHyoukaShinseisho2.RenrakusakiSyozoku = ""
                .KeieikiboHyoukaShinseisho2.RenrakusakiShimei = ""
                .KeieikiboHyoukaShinseisho2.RenrakusakiTel = ""
                .KeieikiboHyoukaShinseisho2.RenrakusakiFax = ""

            End With

            SetData経営規模等評価申請書2()

        Catch ae As Exception
            Throw ae
        Finally
            cls = Nothing
        End Try
    End Sub

    Private Sub SetData経営規模等評価申請書2()
        Dim cls As New ChouhyouStruct
        Try

            With PrintDataTate(intPageNumberTate)

                ' The review target is printed only when positive. The base and previous base
                ' equity values appear only when the target is exactly 2, and each only when
                ' non-zero.
                If ShinsaData.KeieiKiboJoukyou.ShinsaTaisyou > 0 Then
                    .KeieikiboHyoukaShinseisho2.Taisyou = ShinsaData.KeieiKiboJoukyou.ShinsaTaisyou.ToString
                End If

                .KeieikiboHyoukaShinseisho2.Shihon = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.JikoShihon, 10, "")

                If ShinsaData.KeieiKiboJoukyou.ShinsaTaisyou = 2 Then
                    If ShinsaData.KeieiKiboJoukyou.KijunJikoShihon <> 0 Then
                        .KeieikiboHyoukaShinseisho2.Kijun = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.KijunJikoShihon, 10, "")

                    End If
                    If ShinsaData.KeieiKiboJoukyou.ZenKijunJikoShihon <> 0 Then
                        .KeieikiboHyoukaShinseisho2.ZenKijun = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.ZenKijunJikoShihon, 10, "")

                    End If
                End If

                ' A profit value of zero is not written and keeps the blank ten-box array set in
                ' GetData経営規模等評価申請書2.
                If ShinsaData.KeieiKiboJoukyou.Rieki <> 0 Then
                    .KeieikiboHyoukaShinseisho2.Rieki = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.Rieki, 10, "")

                End If

                If ShinsaData.KeieiKiboJoukyou.KijunRieki <> 0 Then
                    .KeieikiboHyoukaShinseisho2.Eigyou_rieki = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.KijunRieki, 10, "")

                End If
                If ShinsaData.KeieiKiboJoukyou.ZenKijunRieki <> 0 Then
                    .KeieikiboHyoukaShinseisho2.ZenEigyou_rieki = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.ZenKijunRieki, 10, "")

                End If

                ' Unlike the profit fields, a technical staff count of 0 is printed (>= 0). The
                ' analysis body number uses "0" as the filler character, not the empty filler used
                ' for amounts.
                If ShinsaData.KeieiKiboJoukyou.GijutuSyokuin >= 0 Then
                    .KeieikiboHyoukaShinseisho2.Ninzuu = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.GijutuSyokuin, 6, "")
                End If
                '11.09.14 q
                If ShinsaData.KeieiKiboJoukyou.BunsekiKikan >= 0 Then
                    .KeieikiboHyoukaShinseisho2.Kikan_no = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.BunsekiKikan, 6, "0")
                End If

                ' The analysis body code is formatted to three digits, for example 7 gives "007",
                ' and looked up even when the number check above failed. Only a True result copies
                ' the name from DbTable分析機関.
                If Me.Get分析機関Data(Format(ShinsaData.KeieiKiboJoukyou.BunsekiKikan, "000")) = True Then
                    .KeieikiboHyoukaShinseisho2.KikanMei = DbTable分析機関.BunsekikikanName
                End If
                ' Depreciation for both periods is written unconditionally, so zero is printed
                ' rather than left blank.
                .KeieikiboHyoukaShinseisho2.Genka_syoukyaku = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.KijunGenkasyoukyaku, 10, "")
                .KeieikiboHyoukaShinseisho2.ZenGenka_syoukyaku = cc.ConvNumberToStrAry(ShinsaData.KeieiKiboJoukyou.ZenKijunGenkasyoukyaku, 10, "")

                ' Contact details are filled only when FormPrintInfo has a positive ShinsaCode;
                ' otherwise they keep the empty strings set when the page was created.
                If ShinsaData.FormPrintInfo.ShinsaCode > 0 Then
                    .KeieikiboHyoukaShinseisho2.RenrakusakiSyozoku = ShinsaData.FormPrintInfo.RenrakuSyozoku
                    .KeieikiboHyoukaShinseisho2.RenrakusakiShimei = ShinsaData.FormPrintInfo.RenrakuShimei
                    .KeieikiboHyoukaShinseisho2.RenrakusakiTel = ShinsaData.FormPrintInfo.RenrakuTel
                    .KeieikiboHyoukaShinseisho2.RenrakusakiFax = ShinsaData.FormPrintInfo.RenrakuFax
                End If
                .KeieikiboHyoukaShinseisho2.Tuuti_no = ""
                .KeieikiboHyoukaShinseisho2.Saishinsa_jikou = ""
                ' The notice date prints the year, month and day labels with blank space before
                ' each, while the other re-examination fields stay empty.
                .KeieikiboHyoukaShinseisho2.Tuuti_Date = "        年   月   日"
                .KeieikiboHyoukaShinseisho2.Saishinsa_riyuu = ""

            End With

        Catch ae As Exception
            Throw ae
        Finally
            cls = Nothing
        End Try

    End Sub
#End Region

End Class
