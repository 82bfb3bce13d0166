' Fills one worksheet with an income statement and its two cost schedules for a given shinsaCode,
' reading three data tables and writing each stored amount to a cell whose location comes from a
' My.Resources entry. All three tables are loaded first, and if any of them has no data an
' exception stops the method before any cell is written. The income statement is written first,
' then the completed-construction cost schedule, then the side-business cost of sales schedule
' with its manufacturing cost section. Free-entry rows pass their label to SetCellLabelValue and
' write the amount only when that call returns True. Every item, subtotal and total is copied as
' stored, and only two closing-inventory figures have their sign changed before writing.
Option Strict Off
Option Explicit On

Imports Shinsa10ChouhyouLib

Partial Public Class ShinsaFormExcelSetupReports
	Inherits ShinsaFormExeclMainForm
	
	' 損益計算書
    Private Sub SetupSouekiKeisanSho(ByVal shinsaCode As Integer, ByVal sheet As Object)

        ' Holds the income statement row for the code; its DataSonekiKeisanSyoData member supplies
        ' every field of the first block, including all subtotals and totals, which this method
        ' never recomputes.
        Dim table As New DbTableSonekiKeisanSyo
        ' Source of the side-business cost of sales schedule; it is loaded second but written
        ' last, since the load order and the write order are independent of each other.
        Dim tableKengyouUriageGenka As New DbTableKengyouUriageGenka
        ' Source of the completed-construction cost schedule, written as the second block after
        ' the income statement.
        Dim tableKanseiKoujiGenka As New DbTableKanseiKoujiGenka

        ' The Try puts all three references under the Finally cleanup on the normal path and on
        ' every failure path, including the no-data exceptions raised just below.
        Try
            ' A False result from GetData stops the method with a message naming the missing
            ' statement, so the caller can tell which of the three data sets was absent.
            If Not table.GetData(shinsaCode) Then
                Throw New Exception("データが存在しません (損益計算書)")
            End If

            ' The checks run in a fixed order, so if both this data and the income statement are
            ' missing, only the income statement message is seen, because the first Throw ends the
            ' method.
            If Not tableKengyouUriageGenka.GetData(shinsaCode) Then
                Throw New Exception("データが存在しません (兼業売上原価)")
            End If

            ' Last of the three checks; once it passes no further GetData call is made, and
            ' everything below works only from the rows already loaded.
            If Not tableKanseiKoujiGenka.GetData(shinsaCode) Then
                Throw New Exception("データが存在しません (完成工事原価)")
            End If

            ' Rows are written in statement order: sales, cost of sales, gross profit, selling and
            ' general administrative expenses, operating profit, non-operating items, ordinary
            ' profit, extraordinary items, taxes and net income. Each subtotal comes from its own
            ' stored field, so if the stored items do not add up to a stored total, the sheet
            ' shows exactly that mismatch.
            With table

                ' 完成工事高
                SetCellValue(sheet, My.Resources.S03_UriageDaka_KanseiKoujiDaka, .DataSonekiKeisanSyoData.KanseiKouji)
                ' 兼業事業売上高
                SetCellValue(sheet, My.Resources.S03_UriageDaka_KengyouJigyouUriageDaka, .DataSonekiKeisanSyoData.KengyouUriage)
                ' 売上高計
                SetCellValue(sheet, My.Resources.S03_UriageDaka_Goukei, .DataSonekiKeisanSyoData.Uriagedaka)
                ' 完成工事原価
                SetCellValue(sheet, My.Resources.S03_UriageGenka_KanseiKoujiGenka, .DataSonekiKeisanSyoData.KanseiKoujiGenka)
                ' 兼業事業売上原価
                SetCellValue(sheet, My.Resources.S03_UriageGenka_KengyouJigyouUriageGenka, .DataSonekiKeisanSyoData.KengyouUriageGenka)
                ' 売上原価計
                SetCellValue(sheet, My.Resources.S03_UriageGenka_Goukei, .DataSonekiKeisanSyoData.UriageGenka)
                ' 完成工事総利益
                SetCellValue(sheet, My.Resources.S03_UriageSouRieki_KanseiKoujiSouRieki, .DataSonekiKeisanSyoData.KanseiSouRiekiSon)
                ' 兼業事業総利益 損
                SetCellValue(sheet, My.Resources.S03_UriageSouRieki_KengyouJigyouSouRieki, .DataSonekiKeisanSyoData.KengyouSouRiekiSon)
                ' 売上総利益金額
                SetCellValue(sheet, My.Resources.S03_UriageSouRieki, .DataSonekiKeisanSyoData.UriageSouRiekiSon)

                ' (販売費及び一般管理費)
                ' 役員報酬
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_YakuinnHoushuu, .DataSonekiKeisanSyoData.YakuinHousyuu)
                ' 従業員給料手当
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_JuugyouinKyuuryouTeate, .DataSonekiKeisanSyoData.Kyuuryou)
                ' 退職金
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_TaishokuKin, .DataSonekiKeisanSyoData.Taisyokukin)
                ' 法定福利費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_HouteiFukuriHi, .DataSonekiKeisanSyoData.HouteiHukuri)
                ' 福利厚生費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_FukuriKouseiHi, .DataSonekiKeisanSyoData.HukuriKousei)
                ' 修繕費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_ShuuzenIjihi, .DataSonekiKeisanSyoData.Syuuzeniji)
                ' 事務用品費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_JimuYouhinHi, .DataSonekiKeisanSyoData.Jimuyouhin)
                ' 通信交通費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_TuushinKoutuuHi, .DataSonekiKeisanSyoData.TuushinKoutuu)
                ' 動力用水光熱費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_DouryokuYousuiKounetuHi, .DataSonekiKeisanSyoData.Kounetuhi)
                ' 調査研究費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_ChousaKenkyuuHi, .DataSonekiKeisanSyoData.TyousaKenkyuu)
                ' 広告宣伝費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_KoukokuSendenHi, .DataSonekiKeisanSyoData.KoukokuSenden)
                ' 貸倒引当金繰入額
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_KashiDaoreHikiateKinKuriireGaku, .DataSonekiKeisanSyoData.HikiateKuriire)
                ' 貸倒損失
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_KashiDaoreSonshitu, .DataSonekiKeisanSyoData.KashidaoreSonshitu)
                ' 交際費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_KousaiHi, .DataSonekiKeisanSyoData.Kousaihi)
                ' 寄付金
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_KifuKin, .DataSonekiKeisanSyoData.Kihukin)
                ' 地代家賃
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_ChidaiYachin, .DataSonekiKeisanSyoData.TidaiYatin)
                ' 減価償却費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_GenkaShoukyakuHi, .DataSonekiKeisanSyoData.GenkaSyoukyaku)
                ' 開発費償却
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_KaihatuHiShoukyaku, .DataSonekiKeisanSyoData.KaihatuhiSyoukyaku)
                ' 租税公課
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_SozeiKouka, .DataSonekiKeisanSyoData.Sozeikouka)
                ' 保険料
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_HokenRyou, .DataSonekiKeisanSyoData.Hokenryou)

                ' 自由入力項目
                If SetCellLabelValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free01Label, .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku1) Then
                    ' First of seven free-entry rows for selling and general administrative
                    ' expenses. Slot n pairs Kamoku n with Gaku n and the Free0n cells; when
                    ' SetCellLabelValue returns False, this method does not write that slot's
                    ' amount cell at all, so whatever the sheet already holds there stays.
                    SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free01, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku1)
                End If
                ' Slot 2 uses the same pair of calls; the label resource and Kamoku value go only
                ' to SetCellLabelValue, and this If guards just the amount write.
                If SetCellLabelValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free02Label, .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku2) Then
                    SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free02, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku2)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free03Label, .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku3) Then
                    SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free03, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku3)
                End If
                ' For example, if only slots 1 and 4 return True, amounts are written to Free01
                ' and Free04, and the other five amount cells of this section are left untouched.
                If SetCellLabelValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free04Label, .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku4) Then
                    SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free04, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku4)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free05Label, .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku5) Then
                    SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free05, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku5)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free06Label, .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku6) Then
                    SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free06, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku6)
                End If
                ' Slot 7 is the last free row for these expenses; Zappi and the HanbaiKanri total
                ' that follow are written whatever the seven label calls returned.
                If SetCellLabelValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free07Label, .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku7) Then
                    SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Free07, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku7)
                End If

                ' 雑費
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi_Zappi, .DataSonekiKeisanSyoData.Zappi)
                ' 販売費及び一般管理費金額
                SetCellValue(sheet, My.Resources.S03_HanbaiIppanKanriHi, .DataSonekiKeisanSyoData.HanbaiKanri)
                ' 営業利益金額
                SetCellValue(sheet, My.Resources.S03_EigyouRieki, .DataSonekiKeisanSyoData.EigyouRiekiSon)

                ' (営業外収益)
                ' 受取利息及び配当金
                SetCellValue(sheet, My.Resources.S03_EigyouGaiShuueki_UketoriRisokuHaitouKin, .DataSonekiKeisanSyoData.UketoriRisokuHaitou)
                ' 自由入力項目
                If SetCellLabelValue(sheet, My.Resources.S03_EigyouGaiShuueki_Free01Label, .DataSonekiKeisanSyoData.Syuueki_Kamoku1) Then
                    ' Non-operating revenue uses four free slots rather than seven, each under the
                    ' same label-then-amount rule; the interest and dividend row above and the
                    ' Sonota and total rows below are written unconditionally.
                    SetCellValue(sheet, My.Resources.S03_EigyouGaiShuueki_Free01, .DataSonekiKeisanSyoData.Syuueki_Gaku1)
                End If
                ' Each slot tests its own label call, so a gap, such as False for slot 2 and True
                ' for slot 3, leaves Free02 unwritten and still fills Free03.
                If SetCellLabelValue(sheet, My.Resources.S03_EigyouGaiShuueki_Free02Label, .DataSonekiKeisanSyoData.Syuueki_Kamoku2) Then
                    SetCellValue(sheet, My.Resources.S03_EigyouGaiShuueki_Free02, .DataSonekiKeisanSyoData.Syuueki_Gaku2)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_EigyouGaiShuueki_Free03Label, .DataSonekiKeisanSyoData.Syuueki_Kamoku3) Then
                    SetCellValue(sheet, My.Resources.S03_EigyouGaiShuueki_Free03, .DataSonekiKeisanSyoData.Syuueki_Gaku3)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_EigyouGaiShuueki_Free04Label, .DataSonekiKeisanSyoData.Syuueki_Kamoku4) Then
                    SetCellValue(sheet, My.Resources.S03_EigyouGaiShuueki_Free04, .DataSonekiKeisanSyoData.Syuueki_Gaku4)
                End If
                ' その他
                SetCellValue(sheet, My.Resources.S03_EigyouGaiShuueki_Sonota, .DataSonekiKeisanSyoData.Syuueki_Sonota)
                ' 営業外収益計
                SetCellValue(sheet, My.Resources.S03_EigyouGaiShuueki_Goukei, .DataSonekiKeisanSyoData.EigyougaiSyuueki)

                ' (営業外費用)
                ' 支払利息
                SetCellValue(sheet, My.Resources.S03_EigyouGaiHiyou_ShiharaiRisoku, .DataSonekiKeisanSyoData.ShiharaiRisoku)
                ' 貸倒引当金繰入額
                SetCellValue(sheet, My.Resources.S03_EigyouGaiHiyou_KashidaoreHikiateKinKuriireGaku, .DataSonekiKeisanSyoData.HikiateKuriire2)
                ' 貸倒損失
                SetCellValue(sheet, My.Resources.S03_EigyouGaiHiyou_KashidaoreSonshitu, .DataSonekiKeisanSyoData.KashidaoreSonshitu2)
                ' 自由入力項目
                If SetCellLabelValue(sheet, My.Resources.S03_EigyouGaiHiyou_Free01Label, .DataSonekiKeisanSyoData.Hiyou_Kamoku1) Then
                    ' In the non-operating expense section, the provision and bad-debt rows just
                    ' above read HikiateKuriire2 and KashidaoreSonshitu2. These fields are
                    ' separate from the HikiateKuriire and KashidaoreSonshitu used for selling and
                    ' administrative expenses, so the same account name can show different amounts
                    ' in the two sections.
                    SetCellValue(sheet, My.Resources.S03_EigyouGaiHiyou_Free01, .DataSonekiKeisanSyoData.Hiyou_Gaku1)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_EigyouGaiHiyou_Free02Label, .DataSonekiKeisanSyoData.Hiyou_Kamoku2) Then
                    SetCellValue(sheet, My.Resources.S03_EigyouGaiHiyou_Free02, .DataSonekiKeisanSyoData.Hiyou_Gaku2)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_EigyouGaiHiyou_Free03Label, .DataSonekiKeisanSyoData.Hiyou_Kamoku3) Then
                    SetCellValue(sheet, My.Resources.S03_EigyouGaiHiyou_Free03, .DataSonekiKeisanSyoData.Hiyou_Gaku3)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_EigyouGaiHiyou_Free04Label, .DataSonekiKeisanSyoData.Hiyou_Kamoku4) Then
                    SetCellValue(sheet, My.Resources.S03_EigyouGaiHiyou_Free04, .DataSonekiKeisanSyoData.Hiyou_Gaku4)
                End If

                ' その他
                SetCellValue(sheet, My.Resources.S03_EigyouGaiHiyou_Sonota, .DataSonekiKeisanSyoData.Hiyou_Sonota)
                ' 営業外費用計
                SetCellValue(sheet, My.Resources.S03_EigyouGaiHiyou_Goukei, .DataSonekiKeisanSyoData.EigyougaiHiyou)

                ' 経常利益金額
                SetCellValue(sheet, My.Resources.S03_KeieiRieki, .DataSonekiKeisanSyoData.KeijouRiekiSon)
                ' (特別利益)
                ' 前期損益修正益
                SetCellValue(sheet, My.Resources.S03_TokubetuRieki_ZenkiSonekiShuuseiEki, .DataSonekiKeisanSyoData.ZenkiSyuuseiEki)

                ' 自由入力項目
                If SetCellLabelValue(sheet, My.Resources.S03_TokubetuRieki_Free01Label, .DataSonekiKeisanSyoData.Rieki_Kamoku1) Then
                    ' Extraordinary gains follow ordinary profit, which is KeijouRiekiSon written
                    ' to the S03_KeieiRieki cell, and they use four free slots under the same
                    ' rule.
                    SetCellValue(sheet, My.Resources.S03_TokubetuRieki_Free01, .DataSonekiKeisanSyoData.Rieki_Gaku1)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_TokubetuRieki_Free02Label, .DataSonekiKeisanSyoData.Rieki_Kamoku2) Then
                    SetCellValue(sheet, My.Resources.S03_TokubetuRieki_Free02, .DataSonekiKeisanSyoData.Rieki_Gaku2)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_TokubetuRieki_Free03Label, .DataSonekiKeisanSyoData.Rieki_Kamoku3) Then
                    SetCellValue(sheet, My.Resources.S03_TokubetuRieki_Free03, .DataSonekiKeisanSyoData.Rieki_Gaku3)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_TokubetuRieki_Free04Label, .DataSonekiKeisanSyoData.Rieki_Kamoku4) Then
                    SetCellValue(sheet, My.Resources.S03_TokubetuRieki_Free04, .DataSonekiKeisanSyoData.Rieki_Gaku4)
                End If

                ' その他
                SetCellValue(sheet, My.Resources.S03_TokubetuRieki_Sonota, .DataSonekiKeisanSyoData.Rieki_Sonota)
                ' 特別利益計
                SetCellValue(sheet, My.Resources.S03_TokubetuRieki_Goukei, .DataSonekiKeisanSyoData.TokubetuRieki)
                ' (特別損失)
                ' 前期損益修正損
                SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_ZenkiSonekiShuuseiZon, .DataSonekiKeisanSyoData.ZenkiSyuuseiSon)
                ' 自由入力項目
                If SetCellLabelValue(sheet, My.Resources.S03_TokubetuSonshitu_Free01Label, .DataSonekiKeisanSyoData.Sonshitu_Kamoku1) Then
                    ' Extraordinary losses mirror the gains section: the prior-period loss row,
                    ' four free slots, Sonota, then the section total.
                    SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_Free01, .DataSonekiKeisanSyoData.Sonshitu_Gaku1)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_TokubetuSonshitu_Free02Label, .DataSonekiKeisanSyoData.Sonshitu_Kamoku2) Then
                    SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_Free02, .DataSonekiKeisanSyoData.Sonshitu_Gaku2)
                End If
                If SetCellLabelValue(sheet, My.Resources.S03_TokubetuSonshitu_Free03Label, .DataSonekiKeisanSyoData.Sonshitu_Kamoku3) Then
                    SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_Free03, .DataSonekiKeisanSyoData.Sonshitu_Gaku3)
                End If
                ' After this last slot the statement ends with pre-tax profit, the two tax rows,
                ' their combined total and net income, each copied from its own field;
                ' HoujinzeiKei is not computed here from Houjinzei and Tyouseigaku.
                If SetCellLabelValue(sheet, My.Resources.S03_TokubetuSonshitu_Free04Label, .DataSonekiKeisanSyoData.Sonshitu_Kamoku4) Then
                    ' The two cost schedules follow. In the side-business block, closing inventory
                    ' KimatuTanaorosi and closing work in process KimatuShikakari are multiplied
                    ' by -1 before writing, so a stored 300 appears as -300 below the Goukei or
                    ' Kei row it is subtracted from. KengyouUriageGenka and ToukiSeizouGenka2 are
                    ' still written as stored rather than derived from those cells, and
                    ' ToukiSeizouGenka1 and ToukiSeizouGenka2 are two separate fields written to
                    ' two separate cells.
                    SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_Free04, .DataSonekiKeisanSyoData.Sonshitu_Gaku4)
                End If
                ' その他
                SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_Sonota, .DataSonekiKeisanSyoData.Sonshitu_Sonota)
                ' 特別損失計
                SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_Goukei, .DataSonekiKeisanSyoData.TokubetuSonshitu)
                ' 税引前当期純利益
                SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_ZeibikiMaeToukiJunRieki, .DataSonekiKeisanSyoData.ZeimaeJunRiekiSon)
                ' 法人税住民税及び事業税
                SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_HoujinZeiJuuminZeiJigyouZei, .DataSonekiKeisanSyoData.Houjinzei)
                ' 法人税等調整額
                SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_HoujinZeiTouChouseiGaku, .DataSonekiKeisanSyoData.Tyouseigaku)
                ' 法人税等合計
                SetCellValue(sheet, My.Resources.S03_TokubetuSonshitu_HoujinZeiJuuminZeiJigyouZeiGoukei, .DataSonekiKeisanSyoData.HoujinzeiKei)
                ' 当期純利益金額
                SetCellValue(sheet, My.Resources.S03_ToukiJunRieki, .DataSonekiKeisanSyoData.ToukiJunRiekiSon)

            End With

            '（２） 完成工事原価報告書 
            With tableKanseiKoujiGenka

                ' 材料費
                SetCellValue(sheet, My.Resources.S03_KanseiKoujiGenka_ZairyouHi, .DataKanseiKoujiGenkaData.Zairyouhi)
                ' 労務費
                SetCellValue(sheet, My.Resources.S03_KanseiKoujiGenka_RoumuHi, .DataKanseiKoujiGenkaData.Roumuhi)
                ' (内労務外注費)
                SetCellValue(sheet, My.Resources.S03_KanseiKoujiGenka_UchiRoumuGaichuuHi, .DataKanseiKoujiGenkaData.RoumuGaityuuhi)
                ' 外注費
                SetCellValue(sheet, My.Resources.S03_KanseiKoujiGenka_GaichuuHi, .DataKanseiKoujiGenkaData.Gaityuuhi)
                ' 経費
                SetCellValue(sheet, My.Resources.S03_KanseiKoujiGenka_Keihi, .DataKanseiKoujiGenkaData.Keihi)
                ' (内人件費)
                SetCellValue(sheet, My.Resources.S03_KanseiKoujiGenka_UchiJinkenHi, .DataKanseiKoujiGenkaData.Jinkenhi)
                ' 計
                SetCellValue(sheet, My.Resources.S03_KanseiKoujiGenka_Goukei, .DataKanseiKoujiGenkaData.KanseiKoujiGenka)

            End With

            '（３） 兼業事業売上原価報告書 
            With tableKengyouUriageGenka

                ' 期首商品(製品)棚卸高
                SetCellValue(sheet, My.Resources.S03_KengyouJigyouUriageGenka_TanaoroshiDaka, .DataKengyouUriageGenkaData.KisyuTanaorosi)
                ' 当期商品仕入額
                SetCellValue(sheet, My.Resources.S03_KengyouJigyouUriageGenka_ShiireDaka, .DataKengyouUriageGenkaData.ToukiShiire)
                ' 当期製品製造原価
                SetCellValue(sheet, My.Resources.S03_KengyouJigyouUriageGenka_SeihinSeizouGenka, .DataKengyouUriageGenkaData.ToukiSeizouGenka1)
                ' 計
                SetCellValue(sheet, My.Resources.S03_KengyouJigyouUriageGenka_Kei, .DataKengyouUriageGenkaData.Goukei)
                ' 期末商品(製品)棚卸高
                SetCellValue(sheet, My.Resources.S03_KengyouJigyouUriageGenka_KimatuTanaoroshiDaka, (.DataKengyouUriageGenkaData.KimatuTanaorosi) * -1)
                ' 兼業事業売上原価金額
                SetCellValue(sheet, My.Resources.S03_KengyouJigyouUriageGenka_Goukei, .DataKengyouUriageGenkaData.KengyouUriageGenka)

                '     当期製品製造原価
                ' 材料費
                SetCellValue(sheet, My.Resources.S03_SeizouSeihinGenka_ZairyouHi, .DataKengyouUriageGenkaData.Zairyouhi)
                ' 労務費
                SetCellValue(sheet, My.Resources.S03_SeizouSeihinGenka_RoumuHi, .DataKengyouUriageGenkaData.Roumuhi)
                ' 経費
                SetCellValue(sheet, My.Resources.S03_SeizouSeihinGenka_Keihi, .DataKengyouUriageGenkaData.Keihi)
                ' (うち外注加工費)
                SetCellValue(sheet, My.Resources.S03_SeizouSeihinGenka_GaichuuKakouHi, .DataKengyouUriageGenkaData.GaityuuKakouhi)
                ' 総計 
                SetCellValue(sheet, My.Resources.S03_SeizouSeihinGenka_Shoukei, .DataKengyouUriageGenkaData.ToukiSouHiyou)
                ' 期首仕掛品棚卸高
                SetCellValue(sheet, My.Resources.S03_SeizouSeihinGenka_ShikakeHinTanaoroshiDaka, .DataKengyouUriageGenkaData.KisyuShikakari)
                ' 計
                SetCellValue(sheet, My.Resources.S03_SeizouSeihinGenka_Kei, .DataKengyouUriageGenkaData.Kei)
                ' 期末仕掛品棚卸高
                SetCellValue(sheet, My.Resources.S03_SeizouSeihinGenka_KimatuShikakeHinTanaoroshiDaka, (.DataKengyouUriageGenkaData.KimatuShikakari) * -1)
                ' 当期製品製造原価
                SetCellValue(sheet, My.Resources.S03_SeizouSeihinGenka_Goukei, .DataKengyouUriageGenkaData.ToukiSeizouGenka2)

            End With
        Catch ex As Exception
            ' Every exception from the loads, the no-data checks or any cell write reaches the
            ' caller here with its type and message unchanged. Cells written before the failure
            ' are not cleared, so the sheet can be left partly filled.
            Throw ex
        Finally
            ' Runs on success and on failure alike, dropping this method's references to the three
            ' loaded tables; nothing in the method uses them after this point.
            table = Nothing
            tableKengyouUriageGenka = Nothing
            tableKanseiKoujiGenka = Nothing
        End Try

    End Sub

End Class
