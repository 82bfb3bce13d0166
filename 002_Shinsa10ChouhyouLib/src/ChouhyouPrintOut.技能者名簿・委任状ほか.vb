' Fills the page array PrintDataTate for several portrait forms: a paged staff roster with
' level-up and deduction marks, a power of attorney, a roster of staff under continued employment,
' and an accounting statement. Each GetData routine appends pages the same way: it raises
' intPageNumberTate, grows PrintDataTate with ReDim Preserve, sets the form type and its report
' file, then fills the new page. SetData技能者名簿 instead fills the page already at intPageNumberTate.
' All routines read the shared ShinsaData record. The staff roster temporarily recodes category
' codes inside ShinsaData.GijutusyaList and restores them only on page iPageMax, so it is meant to
' be called page by page, ending with iPageMax.
Imports Shinsa10CalcLib

Partial Public Class ChouhyouPrintOut
    '***DEBUG用 16/9/21*******************************************


    '*************************************************************************************************
    '機能:申請者名簿出力
    '
    '
    '戻値:なし
    '作成日時：2012/1/12
    '************************************************************************************************/
    Private Sub SetData技能者名簿(ByVal iPageNo As Integer, ByVal iPageMax As Integer)

        ' Loads the registration record for this review so that its KessankiTo can serve as the
        ' reference date for the three-year level-up and deduction tests below.
        Dim k_Shinsa04 As DbTableShinsaTouroku = New DbTableShinsaTouroku()
        k_Shinsa04.GetData(Me.ShinsaCode)


        Dim dateKessanKi_Nengetu As DateTime
        Dim dateKessanKi_TO As DateTime
        dateKessanKi_TO = k_Shinsa04.DataShinsaTourokuData.KessankiTo

        Dim ChouhyouStruct As ChouhyouStruct = New ChouhyouStruct()

        Try

            Dim intDataStartRow As Integer
            Dim intDataArrayIndex As Integer
            Dim iSeq As Integer
            Dim iTsuuSeq As Integer

            ' Writes into the page already at intPageNumberTate; this routine adds no page of its
            ' own.
            With PrintDataTate(intPageNumberTate)
                '申請者
                .GinouShaMeibo.Sinseisya = ShinsaData.ShinsaTouroku.Syougou

                ' Rows per page, and also the page stride used to compute list positions and
                ' serial numbers.
                intDataStartRow = 18

                '明細取得
                iSeq = 0

                dateKessanKi_Nengetu = #1/1/1#
                Dim kenkyu_COUNT As Integer
                Dim levelup_COUNT As Integer
                Dim koujo_COUNT As Integer
                Dim hsyaName As String
                hsyaName = ""

                '①データセット
                iTsuuSeq = 1
                intDataArrayIndex = 0

                ' Scans list positions starting at (iPageNo - 1) * 18, and only positions below
                ' UBound are read. The loop ends once 18 rows have been placed, which is when
                ' iTsuuSeq passes 18.
                For idx As Integer = 1 To UBound(ShinsaData.GijutusyaList)

                    If iTsuuSeq > intDataStartRow Then
                        Exit For
                    End If

                    ' Example: on page 2, idx 1 gives position 18, the first position beyond page
                    ' 1's stride.
                    intDataArrayIndex = idx - 1 + (iPageNo - 1) * intDataStartRow
                    If intDataArrayIndex < UBound(ShinsaData.GijutusyaList) Then
                        ' The category is written into the current row slot before the test. If
                        ' the entry does not qualify, iTsuuSeq does not advance, so the next entry
                        ' overwrites the same slot.
                        .GinouShaMeibo.Hyou1Gijutushakbn(iTsuuSeq) = ShinsaData.GijutusyaList(intDataArrayIndex).GijutusyaKbn
                        '指定研修の対象となる者
                        If .GinouShaMeibo.Hyou1Gijutushakbn(iTsuuSeq) = "1" Or .GinouShaMeibo.Hyou1Gijutushakbn(iTsuuSeq) = "2" Then
                            ' Printed entries are recoded from "1" to "11" and from "2" to "12". A
                            ' later page that scans over the same positions therefore does not
                            ' list them again, and the last-page count can still find them. The
                            ' count loop turns the codes back.
                            If .GinouShaMeibo.Hyou1Gijutushakbn(iTsuuSeq) = "1" Then
                                ShinsaData.GijutusyaList(intDataArrayIndex).GijutusyaKbn = "11"
                            End If
                            If .GinouShaMeibo.Hyou1Gijutushakbn(iTsuuSeq) = "2" Then
                                ShinsaData.GijutusyaList(intDataArrayIndex).GijutusyaKbn = "12"
                            End If
                            iTsuuSeq = iTsuuSeq + 1
                            iSeq = iSeq + 1
                            '通番
                            .GinouShaMeibo.Hyou1Renban(iSeq) = Format((iPageNo - 1) * intDataStartRow + iSeq, "#")
                            '技術者名
                            .GinouShaMeibo.Hyou1Shimei(iSeq) = ShinsaData.GijutusyaList(intDataArrayIndex).GijutusyaName

                            ' 生年月日
                            .GinouShaMeibo.Hyou1Seinengappi(iSeq) = cc.bsWAREKI(ShinsaData.GijutusyaList(intDataArrayIndex).Birthday).str年月日


                            ' This level-up date is the value tested against the period end in the
                            ' three checks below.
                            dateKessanKi_Nengetu = ShinsaData.GijutusyaList(intDataArrayIndex).LevelupDate
                            hsyaName = CStr(ShinsaData.GijutusyaList(intDataArrayIndex).GinouLevel)


                            ' Both the level-up date and the evaluation date are printed only when
                            ' the level-up falls strictly before the period end; otherwise both
                            ' cells stay unset.
                            If dateKessanKi_TO > dateKessanKi_Nengetu Then
                                .GinouShaMeibo.Hyou1LevelupDate(iSeq) = cc.bsWAREKI(dateKessanKi_Nengetu).str年月日
                                .GinouShaMeibo.Hyou1Hyoukabi(iSeq) = cc.bsWAREKI(dateKessanKi_Nengetu).str年月日
                            End If

                            ' GinouLevel is compared as a string. Take the period end as P. A
                            ' level-up later than P minus three years, at level "2" or above,
                            ' marks ○ in the level-up column. A level-up earlier than that, at
                            ' level "4", marks ○ in the deduction column. A level-up exactly at P
                            ' minus three years gets neither mark. The totals loop repeats both
                            ' tests, so a change to one must be made in both places.
                            If ShinsaData.GijutusyaList(intDataArrayIndex).GinouLevel >= "2" And _
                               dateKessanKi_TO.AddYears(-3) < dateKessanKi_Nengetu Then
                                .GinouShaMeibo.Hyou1LevelUpOnOff(iSeq) = "○"
                            End If

                            If ShinsaData.GijutusyaList(intDataArrayIndex).GinouLevel = "4" And _
                               dateKessanKi_TO.AddYears(-3) > dateKessanKi_Nengetu Then
                                .GinouShaMeibo.Hyou1KoujoOnOff(iSeq) = "○"
                            End If
                        End If

                    End If
                Next


                ' Totals are computed only on the last page; earlier pages show just the unit
                ' "（人）" with no number.
                If iPageNo = iPageMax Then
                    kenkyu_COUNT = 0
                    levelup_COUNT = 0
                    koujo_COUNT = 0

                    ' Counts over the whole list, not only this page: every entry still coded "11"
                    ' or "12", meaning the entries recoded while pages were filled, as long as
                    ' each earlier page was filled first in this run.
                    For idx As Integer = 0 To UBound(ShinsaData.GijutusyaList) - 1

                        ' ②③④の人数をカウント
                        If ShinsaData.GijutusyaList(idx).GijutusyaKbn = "11" Or _
                           ShinsaData.GijutusyaList(idx).GijutusyaKbn = "12" Then

                            kenkyu_COUNT = kenkyu_COUNT + 1

                            dateKessanKi_Nengetu = ShinsaData.GijutusyaList(idx).LevelupDate

                            If ShinsaData.GijutusyaList(idx).GinouLevel >= "2" And _
                               dateKessanKi_TO.AddYears(-3) < dateKessanKi_Nengetu Then
                                levelup_COUNT = levelup_COUNT + 1
                            End If

                            If ShinsaData.GijutusyaList(idx).GinouLevel = "4" And _
                               dateKessanKi_TO.AddYears(-3) > dateKessanKi_Nengetu Then
                                koujo_COUNT = koujo_COUNT + 1
                            End If

                            ' Restores the original category, so GijutusyaList returns to its "1"
                            ' and "2" codes and a later run starts from the same state.
                            If ShinsaData.GijutusyaList(idx).GijutusyaKbn = "11" Then
                                ShinsaData.GijutusyaList(idx).GijutusyaKbn = "1"
                            End If

                            If ShinsaData.GijutusyaList(idx).GijutusyaKbn = "12" Then
                                ShinsaData.GijutusyaList(idx).GijutusyaKbn = "2"
                            End If

                        End If
                    Next

                    '①～④の合計人数
                    If kenkyu_COUNT > 0 Then
                        .GinouShaMeibo.Hyou1sumGinouSuu = kenkyu_COUNT.ToString & "（人）"
                    End If

                    ',レベルアップ数
                    If levelup_COUNT > 0 Then
                        .GinouShaMeibo.Hyou1sumLevelupSuu = levelup_COUNT.ToString & "（人）"
                    Else
                        .GinouShaMeibo.Hyou1sumLevelupSuu = "0（人）"
                    End If

                    If koujo_COUNT > 0 Then
                        .GinouShaMeibo.Hyou1sumKoujoSuu = koujo_COUNT.ToString & "（人）"
                    Else
                        .GinouShaMeibo.Hyou1sumKoujoSuu = "0（人）"
                    End If
                Else
                    .GinouShaMeibo.Hyou1sumGinouSuu = "（人）"
                    .GinouShaMeibo.Hyou1sumLevelupSuu = "（人）"
                    .GinouShaMeibo.Hyou1sumKoujoSuu = "（人）"
                End If

            End With

        Catch ex As Exception
            Throw ex
        Finally
            ChouhyouStruct = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the qualification name for a code in DbTableShikakuMaster. Any exception from the
    ''' lookup is swallowed, and "" is returned instead.
    ''' </summary>
    Private Function GetShikakuName(ByVal strShikakuCode As String) As String

        '資格コードから資格名称を返します。
        Dim o_stRet As String
        Dim k_cMaster As DbTableShikakuMaster = New DbTableShikakuMaster
        o_stRet = ""
        Try
            o_stRet = k_cMaster.GetShikakuName(strShikakuCode)
        Catch ex As Exception
        Finally
            k_cMaster = Nothing
        End Try
        Return o_stRet
    End Function
    ''' <summary>
    ''' Looks up a name through GetDataKoushuNameS and cuts it to its first four characters; Left
    ''' returns shorter text whole. A lookup exception is swallowed and gives "".
    ''' </summary>
    Private Function GetKoushuName(ByVal strKoshuCode As String) As String

        Dim o_stRet As String
        Dim k_cMaster As DbTableKoshuMaster = New DbTableKoshuMaster
        o_stRet = ""
        Try
            o_stRet = k_cMaster.GetDataKoushuNameS(strKoshuCode)
        Catch ex As Exception
        Finally
            k_cMaster = Nothing
        End Try
        Return Microsoft.VisualBasic.Left(o_stRet, 4)

    End Function
    ''' ////////////////////////////////////////////////////////////////////////
    ''' / 年齢計算
    ''' / 生年月日をその時点での年齢に変換します。
    ''' /
    ''' / 戻り値 String(年齢)
    ''' /
    ''' / (生年月日)
    ''' ////////////////////////////////////////////////////////////////////////
    Private Function CalcAge(ByVal dKessan As DateTime, ByVal dBirthday As DateTime) As String

        ' Age counts as reached on the day before the birthday, so the birthday is moved back one
        ' day before the comparison. Example: a 2 April birthday becomes 1 April. With a year
        ' difference of 40, a reference day of 1 April keeps 40, and 31 March gives 39. A birthday
        ' of DateTime.MinValue makes AddDays(-1) throw outside the Try.
        Dim iAge As Integer = 0

        '誕生日の前日をとる
        dBirthday = dBirthday.AddDays(-1)

        ' The year difference drops by one when the reference month and day come before the
        ' shifted birthday's month and day. A reference year earlier than the birth year gives a
        ' negative result.
        Try
            '年の差
            iAge = dKessan.Year - dBirthday.Year

            '月が満たない場合一歳減らす
            If dKessan.Month < dBirthday.Month Then
                iAge = iAge - 1
            ElseIf dKessan.Month = dBirthday.Month Then
                '月が一緒であれば日付を調査（マイナスであれば、満たないとする）
                If dKessan.Day < dBirthday.Day Then
                    iAge = iAge - 1
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try


        ' The result is returned as text, so callers place it directly on the form.
        Return CStr(iAge)

    End Function

    ''' <summary>
    ''' Appends one power-of-attorney page. It raises the page counter, grows PrintDataTate while
    ''' keeping earlier pages, and sets portrait orientation, the form type and its report file. It
    ''' then clears every field to "", so that fields SetData委任状 skips print blank.
    ''' </summary>
    Private Sub GetData委任状()
        Dim ChouhyouStruct As ChouhyouStruct = New ChouhyouStruct()
        Try
            ' The counter is raised before ReDim Preserve, so the new last slot is the page being
            ' built.
            intPageNumberTate = intPageNumberTate + 1

            ReDim Preserve PrintDataTate(intPageNumberTate)

            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_Ininjou
            PrintDataTate(intPageNumberTate).ReportFileName = ChouhyouStruct.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            With PrintDataTate(intPageNumberTate)
                .Ininjo.Jimusyo = ""    ''委任者 事務所
                .Ininjo.Jyusyo = ""    '' 委任者 住所
                .Ininjo.TelFax = ""    ''Tel:   Fax:
                .Ininjo.GyouseiSyoshi = ""     ''行政書士（Personal)
                .Ininjo.TourokuNo = ""     ''行政書士　登録番号
                .Ininjo.TextMokuteki = ""
                .Ininjo.TextDate = ""
                '宛先
                .Ininjo.Syozaiti = ""
                .Ininjo.Syougou = ""
                .Ininjo.Daihyousya = ""
            End With

            ' Must run after the clearing above, because it fills only the blocks whose source
            ' record exists.
            SetData委任状()

        Catch ex As Exception
            Throw ex

        Finally
            ChouhyouStruct = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Fills the power-of-attorney page at intPageNumberTate. The delegate block is filled only
    ''' when ShinsaData.Ininjou has a ShinsaCode above 0, and the addressee block only when
    ''' KeieiKiboJoukyou does; otherwise those fields keep the blanks set by GetData委任状. The issue
    ''' date is set in either case.
    ''' </summary>
    Private Sub SetData委任状()
        Dim ChouhyouStruct As ChouhyouStruct = New ChouhyouStruct()
        '宛先情報を取得
        Dim k_cMaster As DbTableChiikiMaster = New DbTableChiikiMaster()

        Try

            With PrintDataTate(intPageNumberTate)

                Dim strName As String
                Dim strCode As String

                If ShinsaData.Ininjou.ShinsaCode > 0 Then

                    .Ininjo.Jimusyo = ShinsaData.Ininjou.Jimusyo      '' 委任者 事務所、会社名
                    .Ininjo.Jyusyo = ShinsaData.Ininjou.Jyusyo    '' 委任者 住所
                    ' Phone and fax share one line after the labels TEL and FAX, with two spaces
                    ' before FAX.
                    .Ininjo.TelFax = "TEL " + cc.bsVal(ConvHaifunNumber(ShinsaData.Ininjou.Tel), "            ") + "  FAX " + ConvHaifunNumber(ShinsaData.Ininjou.Fax)   ' ''Tel:   Fax:
                    .Ininjo.GyouseiSyoshi = ShinsaData.Ininjou.Shimei     ' ''行政書士（個人）, 会社：代表者
                    .Ininjo.TourokuNo = ShinsaData.Ininjou.TourokuNo     ' ''行政書士　登録番号
                    strName = ""

                    ' The purpose text has one item per line, each ending in vbCrLf. It holds two
                    ' fixed items, then the result-notice receipt item only when OutSelect1 is 1,
                    ' then the fee-refund item only when OutSelect2 is 1, then a closing item:
                    ' three to five lines in all.
                    strName = strName + "１　経営状況分析申請書類の作成及び提出に関する一切の件" + vbCrLf
                    strName = strName + "１　同申請の補正に関する件" + vbCrLf

                    If ShinsaData.Ininjou.OutSelect1 = 1 Then
                        strName = strName + "１　経営状況分析結果通知書の受領の件" + vbCrLf
                    End If

                    If ShinsaData.Ininjou.OutSelect2 = 1 Then
                        strName = strName + "１　経営状況分析申請手数料の返還の請求及び受領に関する件" + vbCrLf
                    End If
                    strName = strName + "１　上記に付帯する一切の行為" + vbCrLf
                    .Ininjo.TextMokuteki = strName
                End If

                .Ininjo.TextDate = Set年月日空対応平成付(PrintOutDate)

                '決算書保存先
                If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                    ' The city code is converted through the area master, and the prefecture name
                    ' it yields prefixes the street address.
                    strCode = k_cMaster.GetShiKuChouSonCodeWithMaeZero(ShinsaData.KeieiKiboJoukyou.CityCode)
                    .Ininjo.Syozaiti = k_cMaster.Get名称In都道府県(strCode) + ShinsaData.KeieiKiboJoukyou.Address
                    .Ininjo.Syougou = ShinsaData.KeieiKiboJoukyou.Syougou
                    ' The representative is the surname and given name joined by one half-width
                    ' space.
                    .Ininjo.Daihyousya = ShinsaData.KeieiKiboJoukyou.DaihyouSei + " " + ShinsaData.KeieiKiboJoukyou.DaihyouMei
                End If

            End With

        Catch ex As Exception
            Throw ex

        Finally
            k_cMaster = Nothing
            ChouhyouStruct = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Builds pages listing the staff whose KeizokuKoyou is above 0, at 17 rows per page. Each
    ''' listed entry keeps its 1-based position among all GijutusyaList entries as its number, so
    ''' the numbers skip unlisted entries. No page is added when nobody qualifies.
    ''' </summary>
    Private Sub GetData継続雇用制度の適用を受けている技術職員名簿()
        Dim ChouhyouStruct As ChouhyouStruct = New ChouhyouStruct()
        Try
            Dim intGijutuCount As Long = 0
            Dim intLineMax, intPageCount As Integer
            Dim lstTsuban, lstName, lstBirthDay As List(Of String)
            Dim bTuuban30ChangeKOR As Boolean
            Dim itmp As Integer
            Dim iLastNO As Integer = 0

            lstTsuban = New List(Of String)
            lstName = New List(Of String)
            lstBirthDay = New List(Of String)

            Dim CodeDataLib As New CodeDataLib

            Dim KeizokuGijutushaMeibo As Cls継続雇用制度の適用を受けている技術職員の名簿
            KeizokuGijutushaMeibo = PrintDataTate(intPageNumberTate).KeizokuGijutushaMeibo
            Dim TaishoSeq As Long = 0
            ' The first pass fills three parallel lists that grow together, so a row index that is
            ' valid for one list is valid for all three.
            For Each sData In ShinsaData.GijutusyaList
                TaishoSeq = TaishoSeq + 1
                If sData.KeizokuKoyou > 0 Then
                    intGijutuCount = intGijutuCount + 1
                    lstTsuban.Add(CStr(TaishoSeq))
                    lstName.Add(sData.GijutusyaName)
                    lstBirthDay.Add(cc.bsWAREKI(sData.Birthday).str年月日)
                End If
            Next
            KeizokuGijutushaMeibo = Nothing

            intLineMax = 17
            ' The page count is the ceiling of count / 17. For 35 entries, Fix(35 / 17) = 2, plus
            ' 1 for the remainder, gives 3 pages; 34 entries give exactly 2.
            intPageCount = CInt(Microsoft.VisualBasic.Fix(intGijutuCount / intLineMax))

            bTuuban30ChangeKOR = Bool通番にページ挿入_継続雇用制度の適用を受けている技術職員名簿
            itmp = 0
            iLastNO = 0

            intPageCount += CInt(IIf(intGijutuCount Mod intLineMax = 0, 0, 1))
            If intPageCount > 0 Then
                For intP As Integer = 1 To intPageCount

                    intPageNumberTate = intPageNumberTate + 1

                    ReDim Preserve PrintDataTate(intPageNumberTate)

                    PrintDataTate(intPageNumberTate).Landscape = False
                    PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KeizokukoyouGijutusha
                    PrintDataTate(intPageNumberTate).ReportFileName = ChouhyouStruct.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

                    ' Each page gets its own roster object, so the row lists start empty on every
                    ' page.
                    PrintDataTate(intPageNumberTate).KeizokuGijutushaMeibo = New Cls継続雇用制度の適用を受けている技術職員の名簿
                    With PrintDataTate(intPageNumberTate).KeizokuGijutushaMeibo
                        ' The header fields are the same on every page of this roster.
                        .Hiduke = PrintOutDate
                        .Jusho = Get都道府県名称(ShinsaData.KeieiKiboJoukyou.CityCode) + ShinsaData.KeieiKiboJoukyou.Address
                        .Shougou = ShinsaData.KeieiKiboJoukyou.Syougou
                        .DaihyoshaShimei = ShinsaData.KeieiKiboJoukyou.DaihyouSei + " " + ShinsaData.KeieiKiboJoukyou.DaihyouMei
                        .Todofuken = CodeDataLib.GetKenmei(ShinsaData.KeieiKiboJoukyou.DaijinChijiCode)
                        ' Chooses the addressee kind. A DaijinChijiCode value of 1 or more gives
                        ' 3. Otherwise an empty CityCode gives 0. Failing that, the first two
                        ' characters of StringTools.ZeroUme(CityCode, 5) decide: a value of 1
                        ' gives 2, and anything else gives 1 and looks up the bureau chief name by
                        ' those characters. For example, "07" gives 1 and a lookup with "07",
                        ' falling back to the fixed title when the lookup returns "".
                        If cc.bsVal(ShinsaData.KeieiKiboJoukyou.DaijinChijiCode, 0) < 1 Then
                            If ShinsaData.KeieiKiboJoukyou.CityCode.Length < 1 Then
                                .ToDono = 0
                            Else
                                Dim tmp As String
                                tmp = StringTools.ZeroUme(ShinsaData.KeieiKiboJoukyou.CityCode, 5).Substring(0, 2)
                                If cc.bsVal(tmp, 0) = 1 Then
                                    .ToDono = 2
                                Else
                                    .ToDono = 1
                                    Dim ChihoseibikyokuMaster = New ChihoseibikyokuMasterLib
                                    .KyokuchoName = ChihoseibikyokuMaster.GetKyokuName(tmp)
                                    If .KyokuchoName = "" Then .KyokuchoName = "地方整備局長"
                                End If
                            End If
                        Else
                            .ToDono = 3
                        End If

                        Dim strTmp As String
                        ' Each page covers list rows 17 * (p - 1) through 17 * p - 1, so page 2
                        ' covers rows 17 to 33. Rows past the end of the lists get "" in all three
                        ' columns, which keeps every page at 17 rows.
                        For cnt As Integer = (intLineMax * (intP - 1)) To (intLineMax * intP) - 1
                            strTmp = ""
                            If cnt < lstTsuban.Count Then
                                ' The printed number cycles from 1 to 30: position 31 prints 1,
                                ' and position 60 prints 30.
                                strTmp = CStr(DbTools.ToInt64(lstTsuban(cnt), 0) Mod 30)
                                If strTmp = "0" Then strTmp = "30"
                                ' With the flag on, a group number is prefixed. iLastNO rises each
                                ' time the cycled number is "1" and carries across the pages of
                                ' this call. So listed positions 1, 30 and 31 print "1-1", "1-30"
                                ' and "2-1".
                                If bTuuban30ChangeKOR = True Then
                                    itmp = CInt(DbTools.ToInt64(lstTsuban(cnt), 0))
                                    If itmp <> 0 Then
                                        If strTmp = "1" Then
                                            iLastNO = iLastNO + 1
                                        End If
                                    End If
                                    strTmp = iLastNO.ToString & "-" & strTmp
                                End If
                            End If
                            .lstTsuuban.Add(strTmp)

                            If cnt < lstName.Count Then
                                strTmp = lstName(cnt)
                            End If
                            .lstShimei.Add(strTmp)

                            If cnt < lstBirthDay.Count Then
                                strTmp = lstBirthDay(cnt)
                            End If
                            .lstSeinengappi.Add(strTmp)
                        Next

                    End With

                Next
            End If

        Catch ex As Exception
            Throw ex

        Finally
            ChouhyouStruct = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Adds one page for this statement. It gets the company name after a leading full-width space,
    ''' and the period start and end as the wareki year text from cc.bsWAREKI with month and day. It
    ''' also gets the Kessanki number and the post and name from FormPrintInfo.KeiriSyozoku and
    ''' KeiriShimei.
    ''' </summary>
    Public Sub GetData経理処理の適正を確認した旨の書類()
        Dim ChouhyouStruct As ChouhyouStruct = New ChouhyouStruct()
        Dim CodeDataLib As New CodeDataLib
        Try
            intPageNumberTate = intPageNumberTate + 1

            ReDim Preserve PrintDataTate(intPageNumberTate)

            PrintDataTate(intPageNumberTate).Landscape = False  '縦
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KeirishorinoTekisei1
            PrintDataTate(intPageNumberTate).ReportFileName = ChouhyouStruct.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            PrintDataTate(intPageNumberTate).KeirishorinoTekisei = New Cls経理処理の適正を確認した旨の書類
            With PrintDataTate(intPageNumberTate).KeirishorinoTekisei
                .Hiduke = PrintOutDate
                .Namae = ("　" & ShinsaData.KeieiKiboJoukyou.Syougou)

                Dim wk As BsCommon.WAREKI
                Dim nendo As String

                wk = cc.bsWAREKI(ShinsaData.KeieiKiboJoukyou.KaishiDate)
                nendo = wk.WarekiNen
                If nendo.Length > 3 Then
                    nendo = nendo.Substring(2)
                    If nendo.Length = 1 Then nendo = "" & nendo
                    nendo = wk.WarekiNen.Substring(0, 2) & nendo
                End If

                .FromY = nendo

                ' Month and day are set only when the year text is non-empty; otherwise all three
                ' start parts stay unset. The same rule applies to the end date below.
                If nendo.Length > 0 Then
                    .FromM = StringTools.ZeroUme(CStr(ShinsaData.KeieiKiboJoukyou.KaishiDate.Month), 2)
                    .FromD = StringTools.ZeroUme(CStr(ShinsaData.KeieiKiboJoukyou.KaishiDate.Day), 2)
                End If

                wk = cc.bsWAREKI(ShinsaData.KeieiKiboJoukyou.SyuuryouDate)
                nendo = wk.WarekiNen
                If nendo.Length > 3 Then
                    nendo = nendo.Substring(2)
                    If nendo.Length = 1 Then nendo = "" & nendo
                    nendo = wk.WarekiNen.Substring(0, 2) & nendo
                End If

                .ToY = nendo

                If nendo.Length > 0 Then
                    .ToM = StringTools.ZeroUme(CStr(ShinsaData.KeieiKiboJoukyou.SyuuryouDate.Month), 2)
                    .ToD = StringTools.ZeroUme(CStr(ShinsaData.KeieiKiboJoukyou.SyuuryouDate.Day), 2)
                End If

                nendo = ""
                ' A negative Kessanki leaves the number blank; 0 and above print as digits.
                If ShinsaData.ShinsaTouroku.Kessanki >= 0 Then
                    nendo = CStr(ShinsaData.ShinsaTouroku.Kessanki)
                End If
                .Nendo = nendo
                .Yakushoku = ShinsaData.FormPrintInfo.KeiriSyozoku
                .Shougou = ShinsaData.KeieiKiboJoukyou.Syougou
                .DaihyoshaShimei = ShinsaData.FormPrintInfo.KeiriShimei
                .Todofuken = CodeDataLib.GetKenmei(ShinsaData.KeieiKiboJoukyou.DaijinChijiCode)
                ' Uses the same addressee rule as the continued-employment roster, so the two
                ' copies must be changed together.
                If cc.bsVal(ShinsaData.KeieiKiboJoukyou.DaijinChijiCode, 0) < 1 Then
                    If ShinsaData.KeieiKiboJoukyou.CityCode.Length < 1 Then
                        .ToDono = 0
                    Else
                        Dim tmp As String
                        tmp = StringTools.ZeroUme(ShinsaData.KeieiKiboJoukyou.CityCode, 5).Substring(0, 2)
                        If cc.bsVal(tmp, 0) = 1 Then
                            .ToDono = 2
                        Else
                            .ToDono = 1
                            Dim ChihoseibikyokuMaster = New ChihoseibikyokuMasterLib
                            .KyokuchoName = ChihoseibikyokuMaster.GetKyokuName(tmp)
                            If .KyokuchoName = "" Then .KyokuchoName = "地方整備局長"
                        End If
                    End If
                Else
                    .ToDono = 3
                End If

            End With

        Catch ex As Exception
            Throw ex

        Finally
            ChouhyouStruct = Nothing
        End Try

    End Sub

End Class
