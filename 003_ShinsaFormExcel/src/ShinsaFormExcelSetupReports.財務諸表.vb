Option Strict Off

Imports Shinsa16ChouhyouLib.Shinsa16ChouhyouCore

Partial Public Class ShinsaFormExcelSetupReports
    Inherits ShinsaFormExeclMainForm

    ''' <summary>
    ''' (建設業) 貸借対照表(資産・負債純資産)・損益計算書・兼業事業売上原価のデータをシートへ書き込む
    ''' </summary>
    Private Sub SetupZaimuShoHyou(ByVal shinsaCode As Integer,
                                  ByVal sheet As Object)

        ' All four tables are looked up by the same review number. Each one must have a row for
        ' it, or the method throws before writing.
        Dim dbTaisyakuShisan As New Shinsa10ChouhyouLib.DbTableKojinTaisyakuShisan
        ' Holds the liabilities and net-assets record for the review number. Its GetData call
        ' below fills DataKojinTaisyakuHusaiJunshisanData, which the second With block reads for
        ' every liability and net-asset cell.
        Dim dbTaisyakuHusaiJushisan As New Shinsa10ChouhyouLib.DbTableKojinTaisyakuHusaiJunshisan
        ' Holds the income-statement record. After GetData succeeds, DataKojinSonekiKeisanSyoData
        ' supplies the sales, cost, SG&A, non-operating and owner's-profit cells in the third With
        ' block.
        Dim dbKeisanShou As New Shinsa10ChouhyouLib.DbTableKojinSonekiKeisanSyo
        ' Holds the side-business cost-of-sales record. DataKengyouUriageGenkaData feeds both the
        ' side-business cost block and the manufacturing-cost breakdown in the last With block.
        Dim dbKengyouUriageGenka As New Shinsa10ChouhyouLib.DbTableKengyouUriageGenka

        ' Any exception raised in this block goes to the Catch and is thrown again. That includes
        ' a failed GetData, a failing cell write, or the string Replace on the allowance name. The
        ' Finally clause runs in both the success and the failure case.
        Try
            ' All four tables are loaded and checked before the first cell is written. A missing
            ' record for this review number therefore throws before anything reaches the sheet.
            ' Moving a check below the writes would leave a partly filled form behind.
            If Not dbTaisyakuShisan.GetData(shinsaCode) Then
                ' The message names the table that had no row. Because the checks run in a fixed
                ' order, only the first missing table is reported. If both the asset and the
                ' income-statement records are absent, the caller sees only the asset message.
                Throw New Exception("データが存在しません (個人貸借資産)")
            End If
            ' This check runs only after the asset record has loaded. A False here stops the
            ' method before the income-statement and side-business tables are queried.
            If Not dbTaisyakuHusaiJushisan.GetData(shinsaCode) Then
                ' No cell has been written yet, so the sheet stays exactly as the template left it
                ' when this throws.
                Throw New Exception("データが存在しません (個人貸借負債純資産)")
            End If
            ' The income-statement record is loaded and checked third. Its data is not read until
            ' the third With block, but a missing row must still stop the method here before any
            ' writing starts.
            If Not dbKeisanShou.GetData(shinsaCode) Then
                ' Same pattern as the two checks above: a False from GetData becomes an exception
                ' that names the table.
                Throw New Exception("データが存在しません (個人損益計算書)")
            End If
            ' This is the last check. Once it passes, all four Data objects are filled and the
            ' writing phase begins.
            If Not dbKengyouUriageGenka.GetData(shinsaCode) Then
                ' The side-business table is required even when the business has no side business.
                ' A review number with no row here fails the whole form, not just the
                ' side-business block.
                Throw New Exception("データが存在しません (兼業売上原価)")
            End If

            ' Cell positions come from the S06_ resource strings, not from this code. A change to
            ' the form layout belongs in the resources, and the field used for each cell is chosen
            ' here.
            With dbTaisyakuShisan

                'ファイル共通データ
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_GenkinYokin, .DataKojinTaisyakuShisanData.GenkinYokin) '流動資産/現金預金
                ' Each SetCellValue call takes the sheet, the resource that locates the cell, and
                ' the value from the record, in that order. The fixed rows in this block are
                ' written unconditionally, whatever the value.
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_UketoriTegata, .DataKojinTaisyakuShisanData.UketoriTegata) '流動資産/受取手形  
                ' The field name does not echo the cell name: the completed-construction
                ' receivable cell is filled from Misyuukin. Keep this pairing if either side is
                ' renamed.
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_KanseiKoujiMishuunyuuKin, .DataKojinTaisyakuShisanData.Misyuukin) '流動資産/完成工事未収入金
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_UrikakeKin, .DataKojinTaisyakuShisanData.UrikakeKin) '流動資産/売掛金
                ' Yuukasyouken is written as stored. No scaling or sign change is applied to it.
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_YuukaShouken, .DataKojinTaisyakuShisanData.Yuukasyouken) '流動資産/有価証券
                ' The work-in-progress expenditure cell takes the Shisyutukin field. As at the
                ' receivable row, the field and cell names differ.
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_MiseiKoujiShishutuKin, .DataKojinTaisyakuShisanData.Shisyutukin) '流動資産/未成工事支出金(未成工事支出金)
                ' This is the last fixed current-asset row. Everything between here and Sonota is
                ' a free-entry row, written only when its label is accepted.
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_ZairyouChozouHin, .DataKojinTaisyakuShisanData.Zairyou) '流動資産/材料貯蔵品   

                ' The amount is written only when SetCellLabelValue returns True. When it returns
                ' False, the amount cell is left as the template has it. The same
                ' label-then-amount gate applies to every free-entry row below.
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free01Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku11) Then
                    ' Example: when the record holds a label in Ryuudou_Kamoku11 that
                    ' SetCellLabelValue accepts, Ryuudou_Gaku11 goes into the Free01 amount cell.
                    ' If the label is refused, this line is skipped.
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free01, .DataKojinTaisyakuShisanData.Ryuudou_Gaku11) '流動資産/流動_fre01
                End If
                ' The second free row takes item 12. The label and the amount must both use the
                ' same number so they stay paired.
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free02Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku12) Then
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free02, .DataKojinTaisyakuShisanData.Ryuudou_Gaku12) '流動資産/流動_fre02
                End If
                ' The third free row pairs Kamoku13 with Gaku13.
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free03Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku13) Then
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free03, .DataKojinTaisyakuShisanData.Ryuudou_Gaku13) '流動資産/流動_fre03
                End If
                ' Free04 takes item 14. This is the highest item number used in this section, and
                ' after it the numbering restarts at 1.
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free04Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku14) Then
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free04, .DataKojinTaisyakuShisanData.Ryuudou_Gaku14) '流動資産/流動_fre04
                End If
                ' The free-entry rows do not follow the field numbering. Form rows Free01 to
                ' Free04 take items 11 to 14, and rows Free05 to Free11 take items 1 to 7. Keep
                ' each label and amount on the same item number when moving a row, or an amount
                ' will sit beside another item's name.
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free05Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku1) Then
                    ' Free05 takes item 1. A label written into the Free05 label cell is followed
                    ' by Ryuudou_Gaku1 in the Free05 amount cell.
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free05, .DataKojinTaisyakuShisanData.Ryuudou_Gaku1) '流動資産/流動_fre05
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free06Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku2) Then
                    ' Free06 pairs item 2's label and amount.
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free06, .DataKojinTaisyakuShisanData.Ryuudou_Gaku2) '流動資産/流動_fre06
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free07Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku3) Then
                    ' Free07 pairs item 3.
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free07, .DataKojinTaisyakuShisanData.Ryuudou_Gaku3) '流動資産/流動_fre07
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free08Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku4) Then
                    ' Free08 pairs item 4.
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free08, .DataKojinTaisyakuShisanData.Ryuudou_Gaku4) '流動資産/流動_fre08
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free09Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku5) Then
                    ' Free09 pairs item 5.
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free09, .DataKojinTaisyakuShisanData.Ryuudou_Gaku5) '流動資産/流動_fre09
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free10Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku6) Then
                    ' Free10 pairs item 6.
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free10, .DataKojinTaisyakuShisanData.Ryuudou_Gaku6) '流動資産/流動_fre10
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouShisan_Free11Label, .DataKojinTaisyakuShisanData.Ryuudou_Kamoku7) Then
                    ' Free11 takes item 7, the last free current-asset row. No item numbers
                    ' between 8 and 10 are written in this section.
                    SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Free11, .DataKojinTaisyakuShisanData.Ryuudou_Gaku7) '流動資産/流動_fre11
                End If

                ' Ryuudou_Sonota is written unconditionally. It does not depend on how many free
                ' rows were accepted above.
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Sonota, .DataKojinTaisyakuShisanData.Ryuudou_Sonota) '流動資産/その他
                ' The stored allowance is negated before writing. A stored 50000 appears as
                ' -50000, and a stored -50000 would appear as 50000.
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_KashidaoreHikiateKin, .DataKojinTaisyakuShisanData.Ryuudou_Kashidaore * (-1)) '流動資産/貸倒引当金※dbの値を負の値で保存している為？==>貸倒損失引当金摘要
                ' The current-asset total is taken from the stored record, not summed from the
                ' cells written above. A change to a line item elsewhere will not change this
                ' figure.
                SetCellValue(sheet, My.Resources.S06_RyuudouShisan_Goukei, .DataKojinTaisyakuShisanData.RyuudouShisan) '流動資産/流動合計
                ' The fixed-asset section starts here. Like the current-asset fixed rows, these
                ' cells are written whatever their value.
                SetCellValue(sheet, My.Resources.S06_KoteiShisan_TatemonoKouchikuButu, .DataKojinTaisyakuShisanData.Tatemono) '固定資産/建物・構築物
                SetCellValue(sheet, My.Resources.S06_KoteiShisan_KikaiUnpangu, .DataKojinTaisyakuShisanData.Kikai) '固定資産/機械・運搬具
                SetCellValue(sheet, My.Resources.S06_KoteiShisan_KouguKiguBihin, .DataKojinTaisyakuShisanData.Kougu) '固定資産/工具器具備品
                ' The land cell takes the field spelled Toti. Use that name as it stands when
                ' searching the record type.
                SetCellValue(sheet, My.Resources.S06_KoteiShisan_Tochi, .DataKojinTaisyakuShisanData.Toti) '固定資産/土地
                SetCellValue(sheet, My.Resources.S06_KoteiShisan_KensetuKariKanjou, .DataKojinTaisyakuShisanData.KensetuKari) '固定資産/建設仮勘定
                ' The bankruptcy and rehabilitation claims cell is filled from the field named
                ' Saiken.
                SetCellValue(sheet, My.Resources.S06_KoteiShisan_HasanSaikenKouseiSaiken, .DataKojinTaisyakuShisanData.Saiken) '固定資産/破産更生
                ' Fixed-asset free rows map in order: Free0n takes Kotei_Kamoku n and Kotei_Gaku
                ' n, for n from 1 to 5. This differs from the shifted current-asset mapping above.
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiShisan_Free01Label, .DataKojinTaisyakuShisanData.Kotei_Kamoku1) Then
                    SetCellValue(sheet, My.Resources.S06_KoteiShisan_Free01, .DataKojinTaisyakuShisanData.Kotei_Gaku1) '固定資産/固定_fre01
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiShisan_Free02Label, .DataKojinTaisyakuShisanData.Kotei_Kamoku2) Then
                    ' Free02 pairs item 2's label and amount.
                    SetCellValue(sheet, My.Resources.S06_KoteiShisan_Free02, .DataKojinTaisyakuShisanData.Kotei_Gaku2) '固定資産/固定_fre02
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiShisan_Free03Label, .DataKojinTaisyakuShisanData.Kotei_Kamoku3) Then
                    ' Free03 pairs item 3.
                    SetCellValue(sheet, My.Resources.S06_KoteiShisan_Free03, .DataKojinTaisyakuShisanData.Kotei_Gaku3) '固定資産/固定_fre03
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiShisan_Free04Label, .DataKojinTaisyakuShisanData.Kotei_Kamoku4) Then
                    ' Free04 pairs item 4.
                    SetCellValue(sheet, My.Resources.S06_KoteiShisan_Free04, .DataKojinTaisyakuShisanData.Kotei_Gaku4) '固定資産/固定_fre04
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiShisan_Free05Label, .DataKojinTaisyakuShisanData.Kotei_Kamoku5) Then
                    ' Free05 pairs item 5, the last fixed-asset free row.
                    SetCellValue(sheet, My.Resources.S06_KoteiShisan_Free05, .DataKojinTaisyakuShisanData.Kotei_Gaku5) '固定資産/固定_fre05
                End If
                ' Kotei_Sonota is written unconditionally, like the current-asset Sonota.
                SetCellValue(sheet, My.Resources.S06_KoteiShisan_Sonota, .DataKojinTaisyakuShisanData.Kotei_Sonota) '固定資産/その他
                ' The fixed-asset total is the stored KoteiShisan, not a sum of the cells above
                ' it.
                SetCellValue(sheet, My.Resources.S06_KoteiShisan_Goukei, .DataKojinTaisyakuShisanData.KoteiShisan) '固定合計/固定資産合計
                ' The asset grand total also comes straight from the record. This method does not
                ' check it against the current and fixed totals.
                SetCellValue(sheet, My.Resources.S06_ShisanGoukei, .DataKojinTaisyakuShisanData.Shisan) '資産合計

            End With

            ' From here on, every cell comes from the liabilities and net-assets record loaded by
            ' the second GetData check.
            With dbTaisyakuHusaiJushisan

                '流動負債
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_ShiharaiTegata, .DataKojinTaisyakuHusaiJunshisanData.ShiharaiTegata) '支払手形
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_KoujiMibaraiKin, .DataKojinTaisyakuHusaiJunshisanData.KoujiMibarai) '工事未払金
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_KaikakeKin, .DataKojinTaisyakuHusaiJunshisanData.KaikakeKin) '買掛金
                ' The short-term borrowings cell takes the field named Kariire. The long-term one
                ' further down takes TyoukiKariire.
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_TankiKariireKin, .DataKojinTaisyakuHusaiJunshisanData.Kariire) '短期借入金
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_MibaraiKin, .DataKojinTaisyakuHusaiJunshisanData.Mibaraikin) '未払金
                ' The unpaid consumption tax cell is filled from MibaraiShouhizei as stored.
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_MibaraiShouhiZei, .DataKojinTaisyakuHusaiJunshisanData.MibaraiShouhizei) '未払消費税等
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_MibaraiHiyou, .DataKojinTaisyakuHusaiJunshisanData.MibaraiHiyou) '未払費用
                ' The advance-received-on-construction cell takes MiseiUkeire.
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_MiseiKoujiUkeireKin, .DataKojinTaisyakuHusaiJunshisanData.MiseiUkeire) '未成工事受入金
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_AzukariKin, .DataKojinTaisyakuHusaiJunshisanData.Azukari) '預り金
                ' Replace removes every occurrence of "引当金", not only a trailing one, so "賞与引当金"
                ' becomes "賞与". HikiatekinMei must not be Nothing here, because calling Replace on
                ' Nothing throws before any liability cell after this line is written.
                Dim hikiateString As String = .DataKojinTaisyakuHusaiJunshisanData.HikiatekinMei.Replace("引当金", "")
                ' The allowance amount follows the same gate as the free rows. If the shortened
                ' name is not accepted, Hikiatekin is not written.
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_HikiateKinLabel, hikiateString) Then
                    ' Hikiatekin is written with its stored sign. Unlike the asset-side bad-debt
                    ' allowance, it is not negated.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_HikiateKin, .DataKojinTaisyakuHusaiJunshisanData.Hikiatekin) '引当金
                End If
                ' Current-liability free rows also map in order, with Free01 to Free10 taking
                ' items 1 to 10.
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free01Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku1) Then
                    ' Free01 pairs item 1's label and amount.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free01, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku1) '流動負債_fre01
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free02Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku2) Then
                    ' Free02 pairs item 2.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free02, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku2) '流動負債_fre02
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free03Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku3) Then
                    ' Free03 pairs item 3.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free03, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku3) '流動負債_fre03
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free04Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku4) Then
                    ' Free04 pairs item 4.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free04, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku4) '流動負債_fre04
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free05Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku5) Then
                    ' Free05 pairs item 5.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free05, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku5) '流動負債_fre05
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free06Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku6) Then
                    ' Free06 pairs item 6.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free06, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku6) '流動負債_fre06
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free07Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku7) Then
                    ' Free07 pairs item 7.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free07, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku7) '流動負債_fre07
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free08Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku8) Then
                    ' Free08 pairs item 8.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free08, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku8) '流動負債_fre08
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free09Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku9) Then
                    ' Free09 pairs item 9.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free09, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku9) '流動負債_fre09
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_RyuudouFusai_Free10Label, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku10) Then
                    ' Free10 pairs item 10, the last current-liability free row.
                    SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Free10, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku10) '流動負債_fre10
                End If

                ' Ryuudou_Sonota of the liability record is a different field from the asset
                ' record's field of the same name. The With target decides which one is read.
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Sonota, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Sonota) '流動負債_sonota   
                ' The current-liability total is the stored RyuudouHusai, not a sum of the rows
                ' above.
                SetCellValue(sheet, My.Resources.S06_RyuudouFusai_Goukei, .DataKojinTaisyakuHusaiJunshisanData.RyuudouHusai) '流動負債_goukei    
                ' Long-term borrowings is the only fixed row in the fixed-liability section before
                ' its free rows.
                SetCellValue(sheet, My.Resources.S06_KoteiFusai_ChoukiKariireKin, .DataKojinTaisyakuHusaiJunshisanData.TyoukiKariire) '長期借入金   
                ' Fixed-liability free rows map in order, items 1 to 5, each label gating its own
                ' amount.
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiFusai_Free01Label, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku1) Then
                    SetCellValue(sheet, My.Resources.S06_KoteiFusai_Free01, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku1) '固定負債_fre1
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiFusai_Free02Label, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku2) Then
                    ' Free02 pairs item 2.
                    SetCellValue(sheet, My.Resources.S06_KoteiFusai_Free02, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku2) '固定負債_fre2
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiFusai_Free03Label, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku3) Then
                    ' Free03 pairs item 3.
                    SetCellValue(sheet, My.Resources.S06_KoteiFusai_Free03, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku3) '固定負債_fre3
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiFusai_Free04Label, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku4) Then
                    ' Free04 pairs item 4.
                    SetCellValue(sheet, My.Resources.S06_KoteiFusai_Free04, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku4) '固定負債_fre4
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_KoteiFusai_Free05Label, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku5) Then
                    ' Free05 pairs item 5.
                    SetCellValue(sheet, My.Resources.S06_KoteiFusai_Free05, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku5) '固定負債_fre5
                End If
                ' Kotei_Sonota is written whatever the free rows held.
                SetCellValue(sheet, My.Resources.S06_KoteiFusai_Sonota, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Sonota) '固定負債_sonota   
                ' The fixed-liability total is taken as stored.
                SetCellValue(sheet, My.Resources.S06_KoteiFusai_Goukei, .DataKojinTaisyakuHusaiJunshisanData.KoteiHusai) '固定負債_goukei    
                ' The liability grand total comes from Husai in the record. It is not added up
                ' from the two section totals written just above.
                SetCellValue(sheet, My.Resources.S06_FusaiGoukei, .DataKojinTaisyakuHusaiJunshisanData.Husai) '負債合計

                '純資産の部
                SetCellValue(sheet, My.Resources.S06_JunShisan_KishuShihonKin, .DataKojinTaisyakuHusaiJunshisanData.KisyuShihon) '純資産の部/資本等/期首資本金(元入金)
                ' KariKanjou is written with its stored sign.
                SetCellValue(sheet, My.Resources.S06_JunShisan_JugyounushiKariKanjou, .DataKojinTaisyakuHusaiJunshisanData.KariKanjou) '純資産の部/事業主借勘定        
                ' KashiKanjou is negated, so a stored 300000 appears as -300000. The neighbouring
                ' KariKanjou line has no such flip.
                SetCellValue(sheet, My.Resources.S06_JunShisan_JugyounushiKashKanjou, .DataKojinTaisyakuHusaiJunshisanData.KashiKanjou * (-1)) '純資産の部/事業主貸勘定        
                ' Rieki is copied as stored, with no recalculation from the income statement
                ' written later.
                SetCellValue(sheet, My.Resources.S06_JunShisan_JigyounushiRieki, .DataKojinTaisyakuHusaiJunshisanData.Rieki) '純資産の部/利益
                ' The net-asset total is the stored JunShisan. It is not checked against the four
                ' cells above.
                SetCellValue(sheet, My.Resources.S06_JunShisan_Goukei, .DataKojinTaisyakuHusaiJunshisanData.JunShisan) '純資産の部goukei 
                ' HusaiJunshisan is written as stored. Nothing here compares it with the asset
                ' total Shisan.
                SetCellValue(sheet, My.Resources.S06_FusaiJunShisanGoukei, .DataKojinTaisyakuHusaiJunshisanData.HusaiJunshisan) '負債及び純資産合計

            End With

            ' This block reads the income-statement record. Its fields are written in the form's
            ' order: sales, cost of sales, gross profit, SG&A, then non-operating items.
            With dbKeisanShou

                '売上高の部
                SetCellValue(sheet, My.Resources.S06_UriageDaka_KanseiKoujiDaka, .DataKojinSonekiKeisanSyoData.KanseiKouji) '完成工事（又は店舗貸付け）売上高
                ' Side-business sales are written to their own cell, next to the construction
                ' sales cell.
                SetCellValue(sheet, My.Resources.S06_UriageDaka_KengyouJigyouUriageDaka, .DataKojinSonekiKeisanSyoData.KengyouUriage) '兼業事業売上高
                ' The sales total is the stored Uriagedaka, not the sum of the two cells above.
                SetCellValue(sheet, My.Resources.S06_UriageDaka_Goukei, .DataKojinSonekiKeisanSyoData.Uriagedaka) '売上金額goukei 

                '売上原価の部／完成工事（又は店舗貸付け）売上原価
                SetCellValue(sheet, My.Resources.S06_KanseiKoujiGenka_ZairyouHi, .DataKojinSonekiKeisanSyoData.Zairyouhi) '材料費
                ' The labor-cost cell takes Roumuhi as stored.
                SetCellValue(sheet, My.Resources.S06_KanseiKoujiGenka_RoumuHi, .DataKojinSonekiKeisanSyoData.Roumuhi) '労務費
                ' The labor-subcontracting amount is written to its own cell from a separate
                ' field. Nothing here adds it to or subtracts it from the labor cost.
                SetCellValue(sheet, My.Resources.S06_KanseiKoujiGenka_UchiRoumuGaichuuHi, .DataKojinSonekiKeisanSyoData.RoumuGaityuuhi) '内労務外注費
                ' The subcontracting cell takes Gaityuuhi. It is independent of the
                ' labor-subcontracting line above.
                SetCellValue(sheet, My.Resources.S06_KanseiKoujiGenka_GaichuuHi, .DataKojinSonekiKeisanSyoData.Gaityuuhi) '外注費
                ' Keihi is the last construction-cost component written before the stored total.
                SetCellValue(sheet, My.Resources.S06_KanseiKoujiGenka_Keihi, .DataKojinSonekiKeisanSyoData.Keihi) '経費
                ' The construction cost total is written as stored, not summed from the cells
                ' above.
                SetCellValue(sheet, My.Resources.S06_KanseiKoujiGenka_Goukei, .DataKojinSonekiKeisanSyoData.KanseiKoujiGenka) '完成工事原価goukei 
                ' The side-business cost shown here comes from the income-statement record. The
                ' detailed side-business cost block later reads its own table.
                SetCellValue(sheet, My.Resources.S06_KanseiKoujiGenka_KengyouJigyouUriageGenka, .DataKojinSonekiKeisanSyoData.KengyouUriageGenka) '兼業事業売上原価
                ' The cost-of-sales total is written as stored.
                SetCellValue(sheet, My.Resources.S06_KanseiKoujiGenka_UriageGenkaKei, .DataKojinSonekiKeisanSyoData.UriageGenka) '売上原価計

                '売上総利益
                SetCellValue(sheet, My.Resources.S06_UriageSourieki_KanseiKoujiSouRieki, .DataKojinSonekiKeisanSyoData.KanseiSouRiekiSon) '完成工事総利益（又は店舗貸付総利益）
                ' Side-business gross profit is written from its own field. It is not derived from
                ' the sales and cost cells above.
                SetCellValue(sheet, My.Resources.S06_UriageSourieki_KengyouJigyouSouRieki, .DataKojinSonekiKeisanSyoData.KengyouSouRiekiSon) '兼業事業総利益（又は店舗賃貸総利益）
                ' The combined gross profit comes from UriageSouRiekiSon as stored.
                SetCellValue(sheet, My.Resources.S06_UriageSouRieki, .DataKojinSonekiKeisanSyoData.UriageSouRiekiSon) '売上総利益

                '販売費及び一般管理費
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_JuugyouinKyuuryouTeate, .DataKojinSonekiKeisanSyoData.Kyuuryou) '従業員給料手当
                ' The retirement allowance cell takes Taisyokukin.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_TaishokuKin, .DataKojinSonekiKeisanSyoData.Taisyokukin) '退職金
                ' The statutory welfare cell takes HouteiHukuri.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_HouteiFukuriHi, .DataKojinSonekiKeisanSyoData.HouteiHukuri) '法定福利費
                ' The employee welfare cell takes HukuriKousei.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_FukuriKouseiHi, .DataKojinSonekiKeisanSyoData.HukuriKousei) '福利厚生費
                ' The repair and maintenance cell is filled from the field named Syuuzeniji.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_IjiShuuzenHi, .DataKojinSonekiKeisanSyoData.Syuuzeniji) '維持修繕費
                ' The office supplies cell takes Jimuyouhin.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_JimuyouhinHi, .DataKojinSonekiKeisanSyoData.Jimuyouhin) '事務用品費
                ' The communication and transport cell takes TuushinKoutuu.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_TuushinKoutuuHi, .DataKojinSonekiKeisanSyoData.TuushinKoutuu) '通信交通費
                ' The power, water and utilities cell is filled from Kounetuhi.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_DouryokuYousuiKounetuHi, .DataKojinSonekiKeisanSyoData.Kounetuhi) '動力用水光熱費
                ' The advertising cell takes KoukokuSenden.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_KoukokuSendenHi, .DataKojinSonekiKeisanSyoData.KoukokuSenden) '広告宣伝費
                ' The entertainment cell takes Kousaihi.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Kousaihi, .DataKojinSonekiKeisanSyoData.Kousaihi) '交際費
                ' The donations cell takes Kihukin.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_KifuKin, .DataKojinSonekiKeisanSyoData.Kihukin) '寄付金
                ' The rent cell takes TidaiYatin.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_ChidaiYachin, .DataKojinSonekiKeisanSyoData.TidaiYatin) '地代家賃
                ' The depreciation cell takes GenkaSyoukyaku.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_GenkaShoukyakuHi, .DataKojinSonekiKeisanSyoData.GenkaSyoukyaku) '減価償却費
                ' The taxes and dues cell takes Sozeikouka.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_SozeiKouka, .DataKojinSonekiKeisanSyoData.Sozeikouka) '租税公課
                ' Hokenryou is the last fixed SG&A row before the free rows.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_HokenRyou, .DataKojinSonekiKeisanSyoData.Hokenryou) '保険料
                ' SG&A free rows map in order, items 1 to 7. Each amount is written only when its
                ' label is accepted.
                If SetCellLabelValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free01Label, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku1) Then
                    SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free01, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku1) '販売一般管理費_fre01
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free02Label, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku2) Then
                    ' Free02 pairs item 2.
                    SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free02, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku2) '販売一般管理費_fre02
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free03Label, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku3) Then
                    ' Free03 pairs item 3.
                    SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free03, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku3) '販売一般管理費_fre03
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free04Label, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku4) Then
                    ' Free04 pairs item 4.
                    SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free04, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku4) '販売一般管理費_fre04
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free05Label, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku5) Then
                    ' Free05 pairs item 5.
                    SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free05, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku5) '販売一般管理費_fre05
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free06Label, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku6) Then
                    ' Free06 pairs item 6.
                    SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free06, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku6) '販売一般管理費_fre06
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free07Label, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku7) Then
                    ' Free07 pairs item 7, the last SG&A free row.
                    SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Free07, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku7) '販売一般管理費_fre07
                End If
                ' Zappi is written unconditionally after the free rows.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Zappi, .DataKojinSonekiKeisanSyoData.Zappi) '雑費
                ' The SG&A total is taken from the record, so adding a row here does not change
                ' it.
                SetCellValue(sheet, My.Resources.S06_HanbaiIppanKanriHi_Goukei, .DataKojinSonekiKeisanSyoData.HanbaiKanri) '計
                ' Operating profit or loss is written as stored, not computed from gross profit
                ' minus SG&A.
                SetCellValue(sheet, My.Resources.S06_EigyouRiekiSonshitu, .DataKojinSonekiKeisanSyoData.EigyouRiekiSon) '営業利益（又は営業損失）

                '営業外収益
                SetCellValue(sheet, My.Resources.S06_EigyouGaiShuueki_UketoriRisokuHaitouKin, .DataKojinSonekiKeisanSyoData.UketoriRisokuHaitou) '受取利息及び配当金
                ' Non-operating income free rows map in order, with items 1 to 4.
                If SetCellLabelValue(sheet, My.Resources.S06_EigyouGaiShuueki_Free01Label, .DataKojinSonekiKeisanSyoData.Syuueki_Kamoku1) Then
                    ' Free1 pairs item 1's label and amount.
                    SetCellValue(sheet, My.Resources.S06_EigyouGaiShuueki_Free01, .DataKojinSonekiKeisanSyoData.Syuueki_Gaku1) '営業外収益_fre1
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_EigyouGaiShuueki_Free02Label, .DataKojinSonekiKeisanSyoData.Syuueki_Kamoku2) Then
                    ' Free2 pairs item 2.
                    SetCellValue(sheet, My.Resources.S06_EigyouGaiShuueki_Free02, .DataKojinSonekiKeisanSyoData.Syuueki_Gaku2) '営業外収益_fre2
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_EigyouGaiShuueki_Free03Label, .DataKojinSonekiKeisanSyoData.Syuueki_Kamoku3) Then
                    ' Free3 pairs item 3.
                    SetCellValue(sheet, My.Resources.S06_EigyouGaiShuueki_Free03, .DataKojinSonekiKeisanSyoData.Syuueki_Gaku3) '営業外収益_fre3
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_EigyouGaiShuueki_Free04Label, .DataKojinSonekiKeisanSyoData.Syuueki_Kamoku4) Then
                    ' Free4 pairs item 4.
                    SetCellValue(sheet, My.Resources.S06_EigyouGaiShuueki_Free04, .DataKojinSonekiKeisanSyoData.Syuueki_Gaku4) '営業外収益_fre4
                End If
                ' Syuueki_Sonota is written unconditionally.
                SetCellValue(sheet, My.Resources.S06_EigyouGaiShuueki_Sonota, .DataKojinSonekiKeisanSyoData.Syuueki_Sonota) '営業外収益_sonota
                ' The non-operating income total is taken as stored.
                SetCellValue(sheet, My.Resources.S06_EigyouGaiShuueki_Goukei, .DataKojinSonekiKeisanSyoData.EigyougaiSyuueki) '営業外収益_goukei

                '営業外費用
                SetCellValue(sheet, My.Resources.S06_EigyouGaiHiyou_ShiharaiRisoku, .DataKojinSonekiKeisanSyoData.ShiharaiRisoku) '支払利息
                ' Non-operating expense free rows map in order, with items 1 to 4.
                If SetCellLabelValue(sheet, My.Resources.S06_EigyouGaiHiyou_Free01Label, .DataKojinSonekiKeisanSyoData.Hiyou_Kamoku1) Then
                    ' Free1 pairs item 1's label and amount.
                    SetCellValue(sheet, My.Resources.S06_EigyouGaiHiyou_Free01, .DataKojinSonekiKeisanSyoData.Hiyou_Gaku1) '営業外費用_fre1
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_EigyouGaiHiyou_Free02Label, .DataKojinSonekiKeisanSyoData.Hiyou_Kamoku2) Then
                    ' Free2 pairs item 2.
                    SetCellValue(sheet, My.Resources.S06_EigyouGaiHiyou_Free02, .DataKojinSonekiKeisanSyoData.Hiyou_Gaku2) '営業外費用_fre2
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_EigyouGaiHiyou_Free03Label, .DataKojinSonekiKeisanSyoData.Hiyou_Kamoku3) Then
                    ' Free3 pairs item 3.
                    SetCellValue(sheet, My.Resources.S06_EigyouGaiHiyou_Free03, .DataKojinSonekiKeisanSyoData.Hiyou_Gaku3) '営業外費用_fre3
                End If
                If SetCellLabelValue(sheet, My.Resources.S06_EigyouGaiHiyou_Free04Label, .DataKojinSonekiKeisanSyoData.Hiyou_Kamoku4) Then
                    ' Free4 pairs item 4.
                    SetCellValue(sheet, My.Resources.S06_EigyouGaiHiyou_Free04, .DataKojinSonekiKeisanSyoData.Hiyou_Gaku4) '営業外費用_fre4
                End If
                ' Hiyou_Sonota is written unconditionally.
                SetCellValue(sheet, My.Resources.S06_EigyouGaiHiyou_Sonota, .DataKojinSonekiKeisanSyoData.Hiyou_Sonota) '営業外費用_sonota
                ' The non-operating expense total is taken as stored.
                SetCellValue(sheet, My.Resources.S06_EigyouGaiHiyou_Goukei, .DataKojinSonekiKeisanSyoData.EigyougaiHiyou) '営業外費用_goukei
                ' Owner's profit or loss is the last income-statement cell. It is copied from the
                ' record, not computed from the cells above.
                SetCellValue(sheet, My.Resources.S06_JigyounushiRiekiSonshitu, .DataKojinSonekiKeisanSyoData.JigyounushiRiekiSon) '事業主利益（又は事業主損失）
            End With

            ' This block reads the side-business cost table. It writes the cost-of-sales schedule
            ' first, then the manufacturing-cost breakdown.
            With dbKengyouUriageGenka

                '兼業事業売上原価 
                SetCellValue(sheet, My.Resources.S06_KengyouJigyouUriageGenka_ShukiShouhinTanaoroshiDaka, .DataKengyouUriageGenkaData.KisyuTanaorosi) '期首商品（製品）棚卸高            
                ' Current-period purchases are copied as stored.
                SetCellValue(sheet, My.Resources.S06_KengyouJigyouUriageGenka_ToukiShouhinShiireDaka, .DataKengyouUriageGenkaData.ToukiShiire) '当期商品仕入高                    
                ' ToukiSeizouGenka1 feeds this cell. The breakdown's final line reads the separate
                ' field ToukiSeizouGenka2, and the code never compares the two.
                SetCellValue(sheet, My.Resources.S06_KengyouJigyouUriageGenka_ToukiSeihinSeizouGenka, .DataKengyouUriageGenkaData.ToukiSeizouGenka1) '当期製品製造原価                
                ' The subtotal is the stored Goukei field. It is not computed from the three cells
                ' above.
                SetCellValue(sheet, My.Resources.S06_KengyouJigyouUriageGenka_kei, .DataKengyouUriageGenkaData.Goukei) '小計
                ' The closing inventory is negated: a stored 200 is shown as -200. The total on
                ' the next line is still the stored field, so the flip does not feed into it.
                SetCellValue(sheet, My.Resources.S06_KengyouJigyouUriageGenka_KimatuShouhinTanaoroshiDaka, .DataKengyouUriageGenkaData.KimatuTanaorosi * (-1)) '期末商品（製品）棚卸高            
                ' The side-business cost total is KengyouUriageGenka from this table. The income
                ' statement wrote its own KengyouUriageGenka earlier.
                SetCellValue(sheet, My.Resources.S06_KengyouJigyouUriageGenka_Goukei, .DataKengyouUriageGenkaData.KengyouUriageGenka) '兼業事業売上原価計            
                '当期製品製造原価
                SetCellValue(sheet, My.Resources.S06_ToukiSeizouSeihinGenkaUchiwake_ZairyouHi, .DataKengyouUriageGenkaData.Zairyouhi) '材料費
                ' The labor cell of the breakdown takes Roumuhi from this table, not from the
                ' income statement.
                SetCellValue(sheet, My.Resources.S06_ToukiSeizouSeihinGenkaUchiwake_RomuHi, .DataKengyouUriageGenkaData.Roumuhi) '労務費
                ' Keihi here is the side-business table's field, because the With target decides
                ' which record is read.
                SetCellValue(sheet, My.Resources.S06_ToukiSeizouSeihinGenkaUchiwake_Keihi, .DataKengyouUriageGenkaData.Keihi) '経費
                ' The outsourced processing cell takes GaityuuKakouhi as stored.
                SetCellValue(sheet, My.Resources.S06_ToukiSeizouSeihinGenkaUchiwake_UchiGaichuuKakouHi, .DataKengyouUriageGenkaData.GaityuuKakouhi) '外注加工費                            
                ' The subtotal is the stored ToukiSouHiyou, not the sum of the four cells above.
                SetCellValue(sheet, My.Resources.S06_ToukiSeizouSeihinGenkaUchiwake_Shoukei, .DataKengyouUriageGenkaData.ToukiSouHiyou) '小計                        
                ' The opening work-in-progress is written with its stored sign. Only the closing
                ' figure below is negated.
                SetCellValue(sheet, My.Resources.S06_ToukiSeizouSeihinGenkaUchiwake_KishuShikakeHinTanaoroshiDaka, .DataKengyouUriageGenkaData.KisyuShikakari) '期首仕掛品棚卸高                
                ' Kei is written as stored.
                SetCellValue(sheet, My.Resources.S06_ToukiSeizouSeihinGenkaUchiwake_Kei, .DataKengyouUriageGenkaData.Kei) '計                        
                ' The closing work-in-progress is negated, so a stored 80000 appears as -80000.
                SetCellValue(sheet, My.Resources.S06_ToukiSeizouSeihinGenkaUchiwake_KimatuShikakeHinTanaoroshiDaka, .DataKengyouUriageGenkaData.KimatuShikakari * (-1)) '期末仕掛品棚卸高                
                ' The breakdown ends with ToukiSeizouGenka2, written as stored.
                SetCellValue(sheet, My.Resources.S06_ToukiSeizouSeihinGenkaUchiwake_Goukei, .DataKengyouUriageGenkaData.ToukiSeizouGenka2) '当期製品製造原価            
            End With

        Catch ex As Exception
            ' Every exception, including the missing-data ones above, is passed on to the caller.
            ' This method does no handling of its own.
            Throw ex
        Finally
            ' Clearing the local references in Finally runs on both paths, after success and after
            ' a rethrown exception.
            dbTaisyakuShisan = Nothing
            ' Releases the income-statement table reference.
            dbKeisanShou = Nothing
            ' Releases the side-business cost table reference.
            dbKengyouUriageGenka = Nothing
        End Try

    End Sub

End Class
