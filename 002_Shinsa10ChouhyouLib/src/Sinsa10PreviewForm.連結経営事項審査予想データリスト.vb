' Fills the print control's consolidated forecast data list page from the form's calculator
' _Keisan, taking the page title from PrintData at intPageNumber and turning its 入力 into 予想.
' Unless that title is the fiscal-period-change variant, the calculator is switched to
' UseKessankiHenkouValue = False and fully recalculated before anything is read, then switched to
' True and recalculated again at the end, so the whole page comes from one setting. Values are
' written in a fixed order: header texts, then a per-work-type table of completed-work amounts and
' staff counts with a total row and a grand-total row (TableHyou1), then two columns of financial
' figures (TableHyou2, TableHyou3), then yes/no and count items (TableHyou4 to TableHyou6). Any
' exception is written to debug output and rethrown.
Imports Shinsa10CalcLib

Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Besides the recalculation mode, this sets the Gyoushu(990) flag on the calculator and does
    ''' not reset it afterwards.
    ''' </summary>
    Private Sub SetRep連結経営事項審査予想データリスト()

        Try

            Dim kessankichangeflg As Boolean = False

            Dim iIdx As Integer = intPageNumber
            ' The flag is true only when the title matches the change-variant text exactly; any
            ' other title, the plain input title included, leads to the recalculation below.
            kessankichangeflg = (PrintData(iIdx).RenketuKeieijikouShinsaNyuuryokuDataList.TextTitle = "【経営事項審査入力データリスト(決算期変更)】")
            ' データを設定
            Me.PrintControl1.SetText("TextTitle", PrintData(iIdx).RenketuKeieijikouShinsaNyuuryokuDataList.TextTitle.Replace("入力", "予想"))

            ' All figures below are read through this local, which is taken from the form's
            ' _Keisan.
            Dim keisan As Shinsa10CalcLib.KeisanRenketsu = _Keisan
            ' For the change-variant title the calculator is used as it stands; for any other
            ' title it is recalculated with UseKessankiHenkouValue off before any value is read,
            ' and the matching block at the end of the method turns the setting back on.
            If kessankichangeflg Then
            Else
                keisan.UseKessankiHenkouValue = False
                keisan.CalcALL()
            End If


            ' sKyokaBangou is reused below as a scratch string for many text cells, not only the
            ' license number; value holds each Long figure before it is formatted.
            Dim sKyokaBangou As String = ""
            Dim value As Long = 0

            Dim i As Integer
            Dim row As Long = 0
            Dim sY1 As Integer
            Dim koshu As Integer

            'コントロールに出力
            Me.PrintControl1.SetText("TextAppName", Me.AppName)

            Me.PrintControl1.SetText("TextKigyoumei", keisan.Shougou)

            sKyokaBangou = keisan.Kyokabangou
            '許可番号
            If sKyokaBangou.Length < 1 Then
                ' An empty license number is replaced by eight spaces before printing.
                sKyokaBangou = "        "
            End If
            Me.PrintControl1.SetText("TextKyokabangou", sKyokaBangou)

            Me.PrintControl1.SetText("TextKessanki", keisan.Kessanki)

            ' GetShutsuryokubi supplies the output-date text, which gets 出力 appended.
            Me.PrintControl1.SetText("TextDate", GetShutsuryokubi() & "出力")

            ' Work-type rows start at table row 3, and each code takes the next row in array
            ' order, blank rows included.
            row = 3
            ' Index 0 of both arrays is unused; index 1 accumulates 当期 (Touki), 2 前期 (Zenki), 3
            ' 前々期 and 4 前々々期. subtotal1 sums the X1 completed-work amounts and subtotal2 the Z1
            ' prime-contract amounts.
            Dim subtotal1 As Long() = {0, 0, 0, 0, 0}
            Dim subtotal2 As Long() = {0, 0, 0, 0, 0}

            ' If either code 50 or code 290 is flagged, code 990 is flagged too; the flag is
            ' written on the calculator and is not cleared here.
            If keisan.Gyoushu(50) = True Or keisan.Gyoushu(290) = True Then
                keisan.Gyoushu(990) = True
            End If

            ' For each code, columns 2 to 5 hold X1 amounts from the oldest period (前々々期) to the
            ' current one, columns 12 to 15 the same four periods of Z1 amounts, and columns 6 to
            ' 11 six counts.
            For Each koshu In arrayKoshuCode_TaKeikaAdd

                '建築一式は同じシート
                If koshu = 970 Or koshu = 990 Then
                    '空白
                    For i = 2 To 15
                        ' Codes 970 and 990 get a fully blank row across columns 2 to 15 and add
                        ' nothing to the subtotals, but they still take up a row.
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, i, "")
                    Next
                Else
                    sY1 = koshu
                    '加算小計の計算ができる 建築一式以外訂正 20171106
                    '完成工事高
                    value = keisan.X1KankoudakaZenZenZenki(koshu)
                    ' A cell is left blank only when the amount is zero and the code is not
                    ' flagged in Gyoushu; a flagged code shows its formatted zero, and a non-zero
                    ' amount is shown even when the code is unflagged.
                    Me.PrintControl1.SetTableCellText("TableHyou1", row, 2, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                    ' Codes listed in lstIgnoreKoshuCode are still printed but left out of the
                    ' subtotal; IndexOf returns -1 only when the code is absent from the list.
                    If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                        subtotal1(4) += value
                    End If

                    value = keisan.X1KankoudakaZenZenki(koshu)
                    Me.PrintControl1.SetTableCellText("TableHyou1", row, 3, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                    If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                        subtotal1(3) += value
                    End If

                    value = keisan.X1KankoudakaZenki(koshu)
                    Me.PrintControl1.SetTableCellText("TableHyou1", row, 4, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                    If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                        subtotal1(2) += value
                    End If

                    '完成工事高
                    value = keisan.X1KankoudakaTouki(koshu)
                    Me.PrintControl1.SetTableCellText("TableHyou1", row, 5, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                    If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                        subtotal1(1) += value
                    End If

                    '元請完成工事高
                    value = keisan.Z1MotoukeKankoudakaZenZenZenki(koshu)
                    ' Prime-contract amounts follow the same blank and subtotal rules,
                    ' accumulating into subtotal2 with the same period indexes as subtotal1.
                    Me.PrintControl1.SetTableCellText("TableHyou1", row, 12, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))

                    If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                        subtotal2(4) += value
                    End If

                    value = keisan.Z1MotoukeKankoudakaZenZenki(koshu)
                    Me.PrintControl1.SetTableCellText("TableHyou1", row, 13, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))

                    If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                        subtotal2(3) += value
                    End If

                    value = keisan.Z1MotoukeKankoudakaZenki(koshu)
                    Me.PrintControl1.SetTableCellText("TableHyou1", row, 14, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))

                    If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                        subtotal2(2) += value
                    End If

                    value = keisan.Z1MotoukeKankoudakaTouki(koshu)
                    Me.PrintControl1.SetTableCellText("TableHyou1", row, 15, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))

                    If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                        subtotal2(1) += value
                    End If

                    ' The counts use a remapped code: 11 reads from 10, 51 from 50 and 111 from
                    ' 110, and every other code reads its own. Their blank test also uses the
                    ' remapped flag, so for code 51 the amounts depend on Gyoushu(51) but the
                    ' counts on Gyoushu(50).
                    Select Case koshu
                        Case 11
                            sY1 = 10
                        Case 51
                            sY1 = 50
                        Case 111
                            sY1 = 110
                    End Select

                    If sY1 <> 970 Then
                        value = keisan.GetC1Count(sY1)
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 6, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                        value = keisan.GetKousyuuCount(sY1)
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 7, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                        value = keisan.GetKanriHosaCount(sY1)
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 8, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                        value = keisan.GetKikanCount(sY1)
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 9, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                        value = keisan.GetC2Count(sY1)
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 10, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                        value = keisan.GetSonotaCount(sY1)
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 11, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
                    Else
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 6, "")
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 7, "")
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 8, "")
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 9, "")
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 10, "")
                        Me.PrintControl1.SetTableCellText("TableHyou1", row, 11, "")
                    End If
                End If
                ' row advances for every code, blank or not, so a code's row is 3 plus its
                ' position in the array.
                row += 1
            Next

            '合計
            sY1 = 980
            '完成工事高
            value = keisan.X1KankoudakaZenZenZenki(sY1) - keisan.X1KankoudakaZenZenZenki(970)
            ' Row 35 shows code 980 minus code 970 for each period; for example
            ' X1KankoudakaTouki(980) = 500 and X1KankoudakaTouki(970) = 150 print 350. The blank
            ' test uses Gyoushu(980).
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 2, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
            ' The difference is also added to subtotal1 unless 980 is in the ignore list, so row
            ' 36 is the listed codes plus this row: listed amounts of 100 and 200 plus the 350
            ' above make row 36, column 5 show 650.
            If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                subtotal1(4) = subtotal1(4) + value
            End If
            value = keisan.X1KankoudakaZenZenki(sY1) - keisan.X1KankoudakaZenZenki(970)
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 3, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
            If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                subtotal1(3) = subtotal1(3) + value
            End If
            value = keisan.X1KankoudakaZenki(sY1) - keisan.X1KankoudakaZenki(970)
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 4, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
            If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                subtotal1(2) = subtotal1(2) + value
            End If
            '完成工事高
            value = keisan.X1KankoudakaTouki(sY1) - keisan.X1KankoudakaTouki(970)
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 5, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
            If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                subtotal1(1) = subtotal1(1) + value
            End If
            ' The count columns have no total and are cleared on row 35.
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 6, "")
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 7, "")
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 8, "")
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 9, "")
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 10, "")
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 11, "")

            ' Prime-contract totals use the same 980-minus-970 difference and feed subtotal2 under
            ' the same ignore-list rule.
            value = keisan.Z1MotoukeKankoudakaZenZenZenki(sY1) - keisan.Z1MotoukeKankoudakaZenZenZenki(970)
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 12, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
            If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                subtotal2(4) = subtotal2(4) + value
            End If
            value = keisan.Z1MotoukeKankoudakaZenZenki(sY1) - keisan.Z1MotoukeKankoudakaZenZenki(970)
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 13, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
            If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                subtotal2(3) = subtotal2(3) + value
            End If
            value = keisan.Z1MotoukeKankoudakaZenki(sY1) - keisan.Z1MotoukeKankoudakaZenki(970)
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 14, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
            If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                subtotal2(2) = subtotal2(2) + value
            End If
            value = keisan.Z1MotoukeKankoudakaTouki(sY1) - keisan.Z1MotoukeKankoudakaTouki(970)
            Me.PrintControl1.SetTableCellText("TableHyou1", 35, 15, IIf(value = 0 And Not keisan.Gyoushu(sY1), "", StringTools.ToCommaFormatedString(value)))
            If lstIgnoreKoshuCode.IndexOf(sY1) = -1 Then
                subtotal2(1) = subtotal2(1) + value
            End If

            'Z1　計算(合計)(10点数換算用完成工事高）
            value = subtotal2(4)
            ' Row 36 prints the subtotals with no blank test, so a zero total shows as a formatted
            ' zero. Index 4 goes to the leftmost period column and index 1 to the rightmost,
            ' matching the per-code rows.
            Me.PrintControl1.SetTableCellText("TableHyou1", 36, 12, StringTools.ToCommaFormatedString(value))
            value = subtotal2(3)
            Me.PrintControl1.SetTableCellText("TableHyou1", 36, 13, StringTools.ToCommaFormatedString(value))
            value = subtotal2(2)
            Me.PrintControl1.SetTableCellText("TableHyou1", 36, 14, StringTools.ToCommaFormatedString(value))
            value = subtotal2(1)
            Me.PrintControl1.SetTableCellText("TableHyou1", 36, 15, StringTools.ToCommaFormatedString(value))

            value = subtotal1(4)
            Me.PrintControl1.SetTableCellText("TableHyou1", 36, 2, StringTools.ToCommaFormatedString(value))
            value = subtotal1(3)
            Me.PrintControl1.SetTableCellText("TableHyou1", 36, 3, StringTools.ToCommaFormatedString(value))
            value = subtotal1(2)
            Me.PrintControl1.SetTableCellText("TableHyou1", 36, 4, StringTools.ToCommaFormatedString(value))
            value = subtotal1(1)
            Me.PrintControl1.SetTableCellText("TableHyou1", 36, 5, StringTools.ToCommaFormatedString(value))


            Dim y As Integer
            ' Two passes fill columns 2 and 3; y = |i - 1| makes column 2 read index 1 and column
            ' 3 read index 0 of each calculator figure.
            For i = 0 To 1
                y = Math.Abs(i - 1)

                value = keisan.KoteishisanGoukei_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou2", 1, i + 2, StringTools.ToCommaFormatedString(value))

                value = keisan.ShisanGoukei_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou2", 2, i + 2, StringTools.ToCommaFormatedString(value))

                value = keisan.RyudoFusaiGoukei_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou2", 3, i + 2, StringTools.ToCommaFormatedString(value))

                value = keisan.KoteiFusaiGoukei_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou2", 4, i + 2, StringTools.ToCommaFormatedString(value))

                value = keisan.RiekijoyokinGoukei_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou2", 5, i + 2, StringTools.ToCommaFormatedString(value))
                value = keisan.ShosuKabunushiMochibun_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou2", 6, i + 2, StringTools.ToCommaFormatedString(value))
                value = keisan.JunShisanGoukei_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou2", 7, i + 2, StringTools.ToCommaFormatedString(value))
                value = keisan.KanseiKoujidaka_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou3", 1, i + 2, StringTools.ToCommaFormatedString(value))
                value = keisan.UriageSourieki_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou3", 2, i + 2, StringTools.ToCommaFormatedString(value))
                value = keisan.UketoririsokuHaitoukin_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou3", 3, i + 2, StringTools.ToCommaFormatedString(value))

                value = keisan.ShiharaiRisoku_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou3", 4, i + 2, StringTools.ToCommaFormatedString(value))

                value = keisan.Keijorieki_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou3", 5, i + 2, StringTools.ToCommaFormatedString(value))

                'EigyoRiekiCashFlow
                value = keisan.EigyoRiekiCashFlow_Renketsu(y)
                Me.PrintControl1.SetTableCellText("TableHyou3", 6, i + 2, StringTools.ToCommaFormatedString(value))

                ' Rows 7 to 9 of TableHyou3 read JunShisanGoukei_Tandoku, EigyoRieki and
                ' GenkaShokyakuJisshigaku, which lack the _Renketsu suffix of the rows above, and
                ' they use the same index order.
                value = keisan.JunShisanGoukei_Tandoku(y)
                Me.PrintControl1.SetTableCellText("TableHyou3", 7, i + 2, StringTools.ToCommaFormatedString(value))

                '営業利益
                value = keisan.EigyoRieki(y)
                Me.PrintControl1.SetTableCellText("TableHyou3", 8, i + 2, StringTools.ToCommaFormatedString(value))

                value = keisan.GenkaShokyakuJisshigaku(y)
                Me.PrintControl1.SetTableCellText("TableHyou3", 9, i + 2, StringTools.ToCommaFormatedString(value))
            Next

            '４　その他項目：法人
            sKyokaBangou = keisan.HokenKanyuUmu
            ' The first two characters are dropped only when the string is longer than two; a
            ' string of two characters or fewer is printed unchanged, and a five-character string
            ' prints its last three.
            If sKyokaBangou.Length > 2 Then
                sKyokaBangou = sKyokaBangou.Substring(2)
            End If
            Me.PrintControl1.SetTableCellText("TableHyou4", "W1KoyouhokenUmu", sKyokaBangou)
            sKyokaBangou = keisan.KenpoNenkin
            If sKyokaBangou.Length > 2 Then
                sKyokaBangou = sKyokaBangou.Substring(2)
            End If
            Me.PrintControl1.SetTableCellText("TableHyou4", "W1KenkouhokenKouseinennkinhokenUmu", sKyokaBangou)
            sKyokaBangou = keisan.KenpoNenkin2
            If sKyokaBangou.Length > 2 Then
                sKyokaBangou = sKyokaBangou.Substring(2)
            End If
            Me.PrintControl1.SetTableCellText("TableHyou4", "W1KenkouhokenKouseinennkinhokenUmu2", sKyokaBangou)
            ' Each Boolean item prints 有 for True and 無 for False.
            sKyokaBangou = IIf(keisan.TaisyokuKyousai, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W1KensetugyouTaishokukinUmu", sKyokaBangou)
            sKyokaBangou = IIf(keisan.ItijikinNenkin, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W1TaishokukinKigyounenkinUmu", sKyokaBangou)
            sKyokaBangou = IIf(keisan.RousaiHosyou, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W1HouteigaiRoudouSaigaiUmu", sKyokaBangou)

            ' Counts are comma-formatted and given a unit suffix (人 or 単位 here, 年 and 台 further
            ' down); W6KenkyuuKaihatuHi is the one figure printed with no unit.
            Me.PrintControl1.SetTableCellText("TableHyou4", "W9StaffSu", StringTools.ToCommaFormatedString(keisan.StaffSu) & "人")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W9YouthStaffSu", StringTools.ToCommaFormatedString(keisan.YouthStaffSu) & "人")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W9NewYouthStaffSu", StringTools.ToCommaFormatedString(keisan.NewYouthStaffSu) & "人")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W10CPDPoint", StringTools.ToCommaFormatedString(keisan.CPDPts) & "単位")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W10GijutsuSu", StringTools.ToCommaFormatedString(keisan.GijutuSu) & "人")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W10LevelUpSu", StringTools.ToCommaFormatedString(keisan.LevelupSu) & "人")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W10GinouSu", StringTools.ToCommaFormatedString(keisan.GinouSu) & "人")
            Me.PrintControl1.SetTableCellText("TableHyou4", "W10KoujoSu", StringTools.ToCommaFormatedString(keisan.KoujoSu) & "人")

            Me.PrintControl1.SetTableCellText("TableHyou4", "W1_9JoseiNintei", keisan.JoseiNintei)
            Me.PrintControl1.SetTableCellText("TableHyou4", "W1_9JisedaiNintei", keisan.JisedaiNintei)
            Me.PrintControl1.SetTableCellText("TableHyou4", "W1_9WakamonoKoyou", keisan.WakamonoNintei)
            ' Only the exact text 適用しない prints that text together with a fixed note in
            ' TextW1_10Tekiyou; any other value prints RirekiSochi instead and sets the note to an
            ' empty string.
            If keisan.RirekiSochiTekiyo = "適用しない" Then
                Me.PrintControl1.SetTableCellText("TableHyou4", "W1_10SyuugyouRireki", keisan.RirekiSochiTekiyo)
                Me.PrintControl1.SetText("TextW1_10Tekiyou", "[令和５年８月13日までの計算]")
            Else
                Me.PrintControl1.SetTableCellText("TableHyou4", "W1_10SyuugyouRireki", keisan.RirekiSochi)
                Me.PrintControl1.SetText("TextW1_10Tekiyou", "")
            End If

            Me.PrintControl1.SetTableCellText("TableHyou5", "W2EigyouNensuu", StringTools.ToCommaFormatedString(keisan.EigyoNensu) & "年")
            sKyokaBangou = IIf(keisan.WasSaisei, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou5", "W2MinjiSaiseiKaishakouseiUmu", sKyokaBangou)

            '3.
            sKyokaBangou = IIf(keisan.Bousai, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou5", "W3BousaikyouteiUmu", sKyokaBangou)
            '4.
            sKyokaBangou = IIf(keisan.EigyouTeishi, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou5", "W4EigyouTeisiShobunUmu", sKyokaBangou)
            sKyokaBangou = IIf(keisan.ShijiSyobun, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou5", "W4ShijiShobunUmu", sKyokaBangou)

            Me.PrintControl1.SetTableCellText("TableHyou5", "W5KansaJusin", keisan.KansaJuri)
            Me.PrintControl1.SetTableCellText("TableHyou5", "W5KouninKaikeisiNinzuu", StringTools.ToCommaFormatedString(keisan.KaikeishiSu) & "人")
            Me.PrintControl1.SetTableCellText("TableHyou5", "W5KeiriSikenGoukakushaNinzuu", StringTools.ToCommaFormatedString(keisan.KeiriGoukakuSu) & "人")
            Me.PrintControl1.SetTableCellText("TableHyou5", "W6KenkyuuKaihatuHi", StringTools.ToCommaFormatedString(keisan.KenkyuuKaihatu))
            Me.PrintControl1.SetTableCellText("TableHyou5", "W7KensetuKikaiHoyuuSuu", StringTools.ToCommaFormatedString(keisan.Kensetsukikisu) & "台")
            ' The ISO and eco items go to TableHyou6, while the items above them go to TableHyou5.
            sKyokaBangou = IIf(keisan.HasISO9001, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou6", "W8Iso9001Umu", sKyokaBangou)
            sKyokaBangou = IIf(keisan.HasISO14001, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou6", "W8Iso14001Umu", sKyokaBangou)
            sKyokaBangou = IIf(keisan.EcoAction, "有", "無")
            Me.PrintControl1.SetTableCellText("TableHyou6", "W8EcoActionUmu", sKyokaBangou)
            ' This mirrors the check at the top: only when a recalculation was done there is the
            ' calculator switched to UseKessankiHenkouValue = True and recalculated, which leaves
            ' it in that mode after this page.
            If kessankichangeflg Then
            Else
                keisan.UseKessankiHenkouValue = True
                keisan.CalcALL()
            End If
            keisan = Nothing
        Catch ex As Exception
            ' The message and stack trace go to debug output and the exception is rethrown to the
            ' caller; on this path the end-of-method recalculation does not run.
            Debug.Print(vbLf & "Excetion:" & ex.Message)
            Debug.Print(ex.StackTrace & vbLf)
            Throw ex

        End Try

    End Sub
End Class
