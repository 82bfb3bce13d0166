Imports Shinsa10CalcLib

Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills one preview page from the calculation object. It writes the per-trade amounts and
    ''' counts with their totals, three periods of balance-sheet and income figures, and the social
    ''' and certification items.
    ''' </summary>
    Private Sub SetRep経営事項審査予想データリスト()
        ' The same flag decides both recalculation points, the one before the tables and the one
        ' after them. Either both run or neither does, so the two steps stay paired for every
        ' page.
        Dim has決算期変更入力表 As Boolean = False
        ' The Catch below only passes the exception on. Nothing in this method undoes the cell
        ' writes that were made before a failure.
        Try
            '表紙
            With PrintData(intPageNumber)
                '決算期変更の有無をチェック

                has決算期変更入力表 = (.KeieijikouShinsaNyuuryokuDataList.TextTitle = "【経営事項審査入力データリスト(決算期変更)】")

                ' The period-change flag was taken from the title before this Replace and is an
                ' exact match, so a title with any other spacing or wording counts as no period
                ' change. The printed heading swaps 入力 for 予想.
                Me.PrintControl1.SetText("TextTitle",
                                        .KeieijikouShinsaNyuuryokuDataList.TextTitle.Replace("入力", "予想"))

                ' Inside this block a leading dot refers to _Keisan, although most lines below
                ' still name _Keisan in full. The outer page record is used only for the title.
                With _Keisan

                    ' Unless the input title marks a fiscal-period change, the calculation is
                    ' rerun without period-change values, so the printed figures come from the
                    ' normal period. The end of this method switches the flag back on and
                    ' recalculates again.
                    If has決算期変更入力表 Then
                        '決算期変更情報がある時は】、「当期(決算期変更)」なので、変更しない。        
                    Else
                        ' The flag is switched off before CalcALL so that the recalculation runs
                        ' in normal-period mode.
                        .UseKessankiHenkouValue = False
                        ' This call runs only when the title is not the period-change title. A
                        ' period-change page prints whatever the object last computed, with no
                        ' recalculation here.
                        .CalcALL()
                    End If

                    ' This starts empty and is replaced by the object's license number before
                    ' anything is printed.
                    Dim Kyokabangou As String = ""

                    '基本情報
                    Dim 前々期完工高, 全前期完工高, 全期完工高, 当期完工高, 前々期元請完工高, 全前期元請完工高 As Long
                    ' This variable holds work counts in the first table and money amounts in the
                    ' balance-sheet and income tables, so every value read here is held as a Long.
                    Dim transactionCount As Long = 0
                    ' Starts as the printed code for the amount columns and is remapped for the
                    ' count columns.
                    Dim sKoushuCode As Integer
                    ' This is declared outside the loop, so the For Each below reuses it and takes
                    ' each code of arrayKoshuCode_TaKeikaAdd in turn.
                    Dim KoshuCodeForPrint As Integer
                    ' Used as the table column inside the trade loop and as the period counter, 0
                    ' to 2, in the balance-sheet loop.
                    Dim col As Integer
                    ' This is the row cursor for TableHyou1. Its starting 0 is replaced by 3
                    ' before the trade loop.
                    Dim Gyo As Long = 0
                    ' This is the period index passed to every getter in TableHyou2 and
                    ' TableHyou3. It runs from 2 down to 0 as col rises.
                    Dim mm As Integer
                    ' This holds the text of each TableHyou4 to TableHyou6 cell between reading it
                    ' from _Keisan and printing it.
                    Dim j_text As String



                    ' The header text cells are written before any table. Their values come from
                    ' the form's AppName and from _Keisan.
                    Me.PrintControl1.SetText("TextAppName", Me.AppName)
                    ' The company name goes through as stored, with no padding or formatting.
                    Me.PrintControl1.SetText("TextKigyoumei", _Keisan.Shougou)
                    ' The number is copied into a local so that an empty value can be replaced
                    ' before printing.
                    Kyokabangou = _Keisan.Kyokabangou
                    ' An empty license number is printed as eight spaces instead of empty text.
                    If Kyokabangou.Length < 1 Then
                        ' Only a zero-length value reaches this line. Any non-empty number, even a
                        ' single character, is printed unchanged.
                        Kyokabangou = "        "
                    End If
                    ' The padded or original license number goes into the header cell.
                    Me.PrintControl1.SetText("TextKyokabangou", Kyokabangou)
                    ' Kessanki is printed as stored, with no date or comma formatting.
                    Me.PrintControl1.SetText("TextKessanki", _Keisan.Kessanki)
                    ' The output date is printed with 出力 appended.
                    Me.PrintControl1.SetText("TextDate", GetShutsuryokubi() & "出力")


                    ' Rows 3 to 34 take one trade each, in the order of arrayKoshuCode_TaKeikaAdd.
                    ' Row 35 is the remainder row and row 36 the totals row, both written after
                    ' the loop. Because Gyo starts at 3, a 32-entry array ends on row 34, and a
                    ' 33rd entry would land on row 35, where the remainder row overwrites it.
                    Gyo = 3
                    ' Slot 0 is never used. Slot 1 holds 当期, 2 holds 全期, 3 holds 全前期 and 4 holds
                    ' 前々期. This runs opposite to the column order: slot 4 prints in column 2 (12
                    ' for 元請) and slot 1 in column 5 (15 for 元請).
                    Dim 完工高計 = New Long() {0, 0, 0, 0, 0}
                    ' This array has the same slot layout as 完工高計 but is filled from the 元請
                    ' columns 12 to 15. Both arrays are only added to in the trade loop and the
                    ' row-35 block, and they are read only when row 36 is printed.
                    Dim 元請完工高計 = New Long() {0, 0, 0, 0, 0}

                    ' This sets the flag on the shared _Keisan object. Nothing here or at the end
                    ' of the method resets it, so it stays set after this method returns.
                    If (_Keisan.Gyoushu(50) = True) Or (_Keisan.Gyoushu(290) = True) Then
                        ' Code 990's flag is raised when either code 50 or code 290 is flagged.
                        ' When neither is flagged, 990 keeps whatever value it already had on the
                        ' object.
                        _Keisan.Gyoushu(990) = True
                    End If

                    ' Each pass writes exactly one row of TableHyou1 and then advances Gyo,
                    ' whether the row is filled or blanked. Array positions therefore map one to
                    ' one onto rows: the fifth code lands on row 7.
                    For Each KoshuCodeForPrint In arrayKoshuCode_TaKeikaAdd


                        ' These two codes blank every column from 2 to 15 on their row and add
                        ' nothing to either total, but Gyo still advances past them.
                        If KoshuCodeForPrint = 970 Or KoshuCodeForPrint = 990 Then
                            ' Only columns 2 to 15 are cleared. Column 1 is not written by this
                            ' method on any row of TableHyou1.
                            For col = 2 To 15
                                ' Each of the fourteen cells is set to empty text. No value is
                                ' read from _Keisan for these two codes.
                                Me.PrintControl1.SetTableCellText("TableHyou1", Gyo, col, "")
                            Next
                        Else
                            ' The amount columns use the printed code itself, both for the lookup
                            ' and for the blank-on-zero flag.
                            sKoushuCode = KoshuCodeForPrint

                            前々期完工高 = _Keisan.X1KankoudakaZenZenZenki(KoshuCodeForPrint)
                            ' An amount is left blank only when it is zero and the trade's Gyoushu
                            ' flag is off, so a flagged trade prints its zero. IIf evaluates both
                            ' branches, so the formatting call always runs.
                            Me.PrintControl1.SetTableCellText("TableHyou1",
                                                               Gyo, '不要な１行を除いてループしていることに留意すること
                                                               2,
                                                                IIf((前々期完工高 = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                 StringTools.ToCommaFormatedString(前々期完工高))
                                                               )
                            ' An ignored code is printed in the cell above but not summed.
                            If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                                完工高計(4) += 前々期完工高
                            End If

                            全前期完工高 = _Keisan.X1KankoudakaZenZenki(KoshuCodeForPrint)
                            ' Column 3 takes the 全前期 amount under the same blank test as column 2,
                            ' which checks the zero value and the code's Gyoushu flag.
                            Me.PrintControl1.SetTableCellText("TableHyou1",
                                                               Gyo, '不要な１行を除いてループしていることに留意すること
                                                               3,
                                                                IIf((全前期完工高 = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                   StringTools.ToCommaFormatedString(全前期完工高))
                                                               )
                            ' The ignore-list search is repeated for each of the eight amount
                            ' cells. sKoushuCode is not remapped until after the amount columns,
                            ' so an ignored code is left out of all eight sums together.
                            If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                                完工高計(3) += 全前期完工高
                            End If


                            全期完工高 = _Keisan.X1KankoudakaZenki(KoshuCodeForPrint)
                            ' Column 4 takes the 全期 amount and uses the unmapped code for its flag
                            ' test.
                            Me.PrintControl1.SetTableCellText("TableHyou1",
                                                               Gyo, '不要な１行を除いてループしていることに留意すること
                                                               4,
                                                                 IIf((全期完工高 = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                    StringTools.ToCommaFormatedString(全期完工高))
                                                               )

                            ' This adds to slot 2, which is later printed in column 4 of row 36.
                            If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                                完工高計(2) += 全期完工高
                            End If


                            当期完工高 = _Keisan.X1KankoudakaTouki(KoshuCodeForPrint)
                            ' Column 5 holds 当期, the last amount column before the six count
                            ' columns.
                            Me.PrintControl1.SetTableCellText("TableHyou1",
                                                               Gyo,
                                                               5,
                                                                IIf((当期完工高 = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                   StringTools.ToCommaFormatedString(当期完工高))
                                                               )

                            ' Slot 1 feeds column 5 of row 36. For example, 当期 amounts of 100 and
                            ' 250 with the 250 trade on lstIgnoreKoshuCode leave this slot at 100
                            ' before the remainder row adds its share.
                            If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then

                                完工高計(1) += 当期完工高


                            End If


                            '元請
                            前々期元請完工高 = _Keisan.Z1MotoukeKankoudakaZenZenZenki(KoshuCodeForPrint)
                            ' 元請 amounts go to columns 12 to 15, in the same period order as
                            ' columns 2 to 5.
                            Me.PrintControl1.SetTableCellText("TableHyou1",
                                                              Gyo, '不要な１行を除いてループしていることに留意すること
                                                              12,
                                                               IIf((前々期元請完工高 = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                StringTools.ToCommaFormatedString(前々期元請完工高))
                                                              )
                            ' 元請 sums go into 元請完工高計, kept apart from 完工高計, so row 36 gets its own
                            ' totals in columns 12 to 15.
                            If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                                元請完工高計(4) += 前々期元請完工高
                            End If

                            全前期元請完工高 = _Keisan.Z1MotoukeKankoudakaZenZenki(KoshuCodeForPrint)
                            ' Column 13 takes the 全前期 元請 amount, with the same zero-and-flag blank
                            ' test as the other amount cells.
                            Me.PrintControl1.SetTableCellText("TableHyou1",
                                                              Gyo, '不要な１行を除いてループしていることに留意すること
                                                              13,
                                                               IIf((全前期元請完工高 = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                StringTools.ToCommaFormatedString(全前期元請完工高))
                                                              )
                            ' This adds to slot 3 of the 元請 totals, which is printed in column 13
                            ' of row 36.
                            If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                                元請完工高計(3) += 全前期元請完工高
                            End If

                            全期完工高 = _Keisan.Z1MotoukeKankoudakaZenki(KoshuCodeForPrint)
                            ' 全期完工高 and 当期完工高 are reused here for 元請 figures. Their values for
                            ' columns 4 and 5 have already been written and summed by this point.
                            Me.PrintControl1.SetTableCellText("TableHyou1",
                                                              Gyo, '不要な１行を除いてループしていることに留意すること
                                                              14,
                                                                IIf((全期完工高 = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                   StringTools.ToCommaFormatedString(全期完工高))
                                                              )
                            ' This adds to slot 2 of the 元請 totals, which is printed in column 14
                            ' of row 36.
                            If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                                元請完工高計(2) += 全期完工高
                            End If

                            当期完工高 = _Keisan.Z1MotoukeKankoudakaTouki(KoshuCodeForPrint)
                            ' Column 15 is the last 元請 column and the right-most cell this loop
                            ' writes on a row.
                            Me.PrintControl1.SetTableCellText("TableHyou1",
                                                              Gyo,
                                                              15,
                                                               IIf((当期完工高 = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                  StringTools.ToCommaFormatedString(当期完工高))
                                                              )

                            ' For example, 当期 元請 values of 300, 0 and 700 on three rows, with none
                            ' ignored, leave slot 1 at 1,000 before the remainder row. The zero
                            ' row still prints 0 when that trade is flagged.
                            If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                                元請完工高計(1) += 当期完工高

                            End If

                            ' From here sKoushuCode serves the count columns 6 to 11. Codes 11, 51
                            ' and 111 read their counts under 10, 50 and 110. The blank-on-zero
                            ' test for these columns uses the mapped code's Gyoushu flag, not the
                            ' printed row's. This step must stay after the amount columns, which
                            ' still need the unmapped code.
                            Select Case KoshuCodeForPrint
                                ' Code 11's count cells show code 10's counts, and are blanked on
                                ' zero according to code 10's flag.
                                Case 11
                                    sKoushuCode = 10
                                ' Code 51 reads its counts and its blank test under code 50.
                                Case 51
                                    sKoushuCode = 50
                                ' Code 111 reads under code 110. Any code not listed keeps its own
                                ' value for the count columns.
                                Case 111
                                    sKoushuCode = 110
                            End Select

                            ' When sKoushuCode is 970, all six count cells are set to empty text.
                            ' Otherwise each count is read with the mapped code and shown blank
                            ' only when it is zero and the mapped trade's flag is off.
                            If sKoushuCode <> 970 Then

                                '元受工事件数
                                transactionCount = _Keisan.GetC1Count(sKoushuCode)
                                ' Column 6 takes GetC1Count and uses the same
                                ' ToCommaFormatedString call as the amount cells.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                      Gyo, '不要な１行を除いてループしていることに留意すること
                                                                   6,
                                                                   IIf((transactionCount = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                       StringTools.ToCommaFormatedString(transactionCount))
                                                                   )

                                '工事件数
                                transactionCount = _Keisan.GetKousyuuCount(sKoushuCode)
                                ' Column 7 takes GetKousyuuCount for the same mapped code.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                      Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    7,
                                                                    IIf((transactionCount = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                    StringTools.ToCommaFormatedString(transactionCount))
                                                                   )


                                '管理技術者専任補佐者
                                transactionCount = _Keisan.GetKanriHosaCount(sKoushuCode)
                                ' Column 8 takes GetKanriHosaCount. A zero here prints as 0 when
                                ' the mapped trade is flagged.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                       Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    8,
                                                                    IIf((transactionCount = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                    StringTools.ToCommaFormatedString(transactionCount))
                                                                   )


                                '予算基準件数
                                transactionCount = _Keisan.GetKikanCount(sKoushuCode)
                                ' Column 9 takes GetKikanCount under the same blank rule.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                       Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    9,
                                                                    IIf((transactionCount = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                    StringTools.ToCommaFormatedString(transactionCount))
                                                                   )


                                'C2件数
                                transactionCount = _Keisan.GetC2Count(sKoushuCode)
                                ' Column 10 takes GetC2Count.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                      Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    10,
                                                                    IIf((transactionCount = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                    StringTools.ToCommaFormatedString(transactionCount))
                                                                   )


                                'その他
                                transactionCount = _Keisan.GetSonotaCount(sKoushuCode)
                                ' Column 11 takes GetSonotaCount and is the last count column. No
                                ' count is added to either totals array, so row 36 has no count
                                ' totals.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                       Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    11,
                                                                    IIf((transactionCount = 0 And _Keisan.Gyoushu(sKoushuCode) = False), "",
                                                                    StringTools.ToCommaFormatedString(transactionCount))
                                                                   )

                            Else
                                ' In this branch, columns 6 to 11 get empty text one by one
                                ' instead of through a loop, while the amount cells of the row
                                ' keep what was written above.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                       Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    6, ""
                                                                   )
                                ' Column 7 is set to empty text.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                       Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    7, ""
                                                                   )
                                ' Column 8 is set to empty text.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                       Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    8, ""
                                                                   )
                                ' Column 9 is set to empty text.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                       Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    9, ""
                                                                   )
                                ' Column 10 is set to empty text.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                       Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    10, ""
                                                                   )
                                ' Column 11 is set to empty text, which completes the blank count
                                ' block.
                                Me.PrintControl1.SetTableCellText("TableHyou1",
                                                                       Gyo, '不要な１行を除いてループしていることに留意すること
                                                                    11, ""
                                                                   )
                            End If
                        End If

                        ' Gyo is incremented after both branches, so blanked rows still use up a
                        ' row number. An array of n codes ends on row 2 + n.
                        Gyo += 1
                    Next

                    ' Row 35 prints code 980 less code 970 for each period. With 980 at 5,000 and
                    ' 970 at 1,200, the row prints 3,800, and that difference, not the 980 figure,
                    ' goes into the totals. sKoushuCode is set to 980 so that the ignore-list
                    ' checks below test that code.
                    sKoushuCode = 980
                    前々期完工高 = _Keisan.X1KankoudakaZenZenZenki(980) - _Keisan.X1KankoudakaZenZenZenki(970)
                    ' The remainder row tests the 980 flag alone, whatever the 970 flag holds. If
                    ' 980 and 970 both hold 2,000, the cell is blank when 980's flag is off and
                    ' shows 0 when it is on.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                       35,
                                                       2,
                                                        IIf((前々期完工高 = 0 And _Keisan.Gyoushu(980) = False), "",
                                                            StringTools.ToCommaFormatedString(前々期完工高))
                                                       )
                    ' The remainder is left out of the totals only when 980 itself is on
                    ' lstIgnoreKoshuCode. Whether 970 is on that list makes no difference here.
                    If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                        完工高計(4) += 前々期完工高
                    End If

                    全前期完工高 = _Keisan.X1KankoudakaZenZenki(980) - _Keisan.X1KankoudakaZenZenki(970)
                    ' Column 3 of row 35 takes the 全前期 difference under the same 980-only blank
                    ' test.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                       35,
                                                       3,
                                                        IIf((全前期完工高 = 0 And _Keisan.Gyoushu(980) = False), "",
                                                            StringTools.ToCommaFormatedString(全前期完工高))
                                                       )
                    ' This adds the 全前期 remainder to slot 3, next to the per-trade 全前期 sums.
                    If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                        完工高計(3) += 全前期完工高
                    End If


                    'ひとつ上の場所と合計するときは-1する
                    全期完工高 = _Keisan.X1KankoudakaZenki(980) - _Keisan.X1KankoudakaZenki(970)
                    ' A negative difference, when 970 is larger than 980, is neither blanked nor
                    ' clamped. It is printed and summed like any other value.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                           35,
                                                           4,
                                                            IIf((全期完工高 = 0 And _Keisan.Gyoushu(980) = False), "",
                                                                StringTools.ToCommaFormatedString(全期完工高))
                                                           )
                    ' The 全期 remainder joins slot 2, so column 4 of row 36 equals the row-3-to-34
                    ' sum plus this difference.
                    If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                        完工高計(2) += 全期完工高
                    End If


                    当期完工高 = _Keisan.X1KankoudakaTouki(980) - _Keisan.X1KankoudakaTouki(970)
                    ' Column 5 of row 35 takes the 当期 difference of the two codes.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                       35,
                                                       5,
                                                        IIf((当期完工高 = 0 And _Keisan.Gyoushu(980) = False), "",
                                                            StringTools.ToCommaFormatedString(当期完工高))
                                                       )
                    ' This is the last addition to 完工高計. Slot 1 is complete after this line.
                    If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                        完工高計(1) += 当期完工高
                    End If


                    '元受工事件数
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                       35,
                                                       6,
                                                       ""
                                                       )

                    '工事件数
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                           35,
                                                           7,
                                                            ""
                                                           )


                    '管理技術者専任補佐者
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                           35,
                                                           8,
                                                            ""
                                                           )


                    '予算基準件数
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                           35,
                                                           9,
                                                            ""
                                                           )


                    'C2件数
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                           35,
                                                           10,
                                                            ""
                                                           )


                    'その他
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                           35,
                                                           11,
                                                            ""
                                                           )

                    '元請
                    前々期元請完工高 = _Keisan.Z1MotoukeKankoudakaZenZenZenki(980) - _Keisan.Z1MotoukeKankoudakaZenZenZenki(970)
                    ' Columns 6 to 11 of row 35 are always blank, so only amounts appear on the
                    ' remainder row.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                       35,
                                                       12,
                                                        IIf((前々期元請完工高 = 0 And _Keisan.Gyoushu(980) = False), "",
                                                            StringTools.ToCommaFormatedString(前々期元請完工高))
                                                       )
                    ' The 元請 remainder is summed under the same 980 ignore test as the other
                    ' remainder cells.
                    If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                        元請完工高計(4) += 前々期元請完工高
                    End If

                    全前期元請完工高 = _Keisan.Z1MotoukeKankoudakaZenZenki(980) - _Keisan.Z1MotoukeKankoudakaZenZenki(970)
                    ' Column 13 of row 35 takes the 全前期 元請 difference.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                       35,
                                                       13,
                                                        IIf((全前期元請完工高 = 0 And _Keisan.Gyoushu(980) = False), "",
                                                            StringTools.ToCommaFormatedString(全前期元請完工高))
                                                       )
                    ' Slot 3 of the 元請 totals is complete after this addition.
                    If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                        元請完工高計(3) += 全前期元請完工高
                    End If


                    'ひとつ上の場所と合計するときは-1する
                    全期完工高 = _Keisan.Z1MotoukeKankoudakaZenki(980) - _Keisan.Z1MotoukeKankoudakaZenki(970)
                    ' Column 14 of row 35 takes the 全期 元請 difference and follows the same blank
                    ' rule.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                           35,
                                                           14,
                                                            IIf((全期完工高 = 0 And _Keisan.Gyoushu(980) = False), "",
                                                                StringTools.ToCommaFormatedString(全期完工高))
                                                           )
                    ' Slot 2 of the 元請 totals is complete after this addition.
                    If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                        元請完工高計(2) += 全期完工高
                    End If

                    当期完工高 = _Keisan.Z1MotoukeKankoudakaTouki(980) - _Keisan.Z1MotoukeKankoudakaTouki(970)
                    ' Column 15 of row 35 takes the 当期 元請 difference. It is the last cell written
                    ' before the totals row.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                                       35,
                                                       15,
                                                        IIf((当期完工高 = 0 And _Keisan.Gyoushu(980) = False), "",
                                                            StringTools.ToCommaFormatedString(当期完工高))
                                                       )
                    ' This is the last addition to 元請完工高計, so every 元請 slot is final when the
                    ' totals below are printed.
                    If lstIgnoreKoshuCode.IndexOf(sKoushuCode) = -1 Then
                        元請完工高計(1) += 当期完工高
                    End If

                    '元請合計
                    当期完工高 = 元請完工高計(4)
                    ' Totals are printed without the blank-on-zero test, so a zero total shows as
                    ' 0. They cover rows 3 to 35 but leave out the 970 and 990 rows and any
                    ' ignored code.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                            36,
                                            12,
                                             StringTools.ToCommaFormatedString(当期完工高)
                                            )

                    当期完工高 = 元請完工高計(3)
                    ' 当期完工高 is reused only as a holder for each total in turn. Slot 3 goes to
                    ' column 13.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                            36,
                                            13,
                                              StringTools.ToCommaFormatedString(当期完工高)
                                            )

                    当期完工高 = 元請完工高計(2)
                    ' Slot 2 of the 元請 totals goes to column 14.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                            36,
                                            14,
                                            StringTools.ToCommaFormatedString(当期完工高)
                                            )

                    当期完工高 = 元請完工高計(1)
                    ' Slot 1 of the 元請 totals goes to column 15.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                            36,
                                            15,
                                            StringTools.ToCommaFormatedString(当期完工高)
                                            )

                    '完工高合計
                    当期完工高 = 完工高計(4)
                    ' Column 2 gets slot 4, so across columns 2 to 5 the slots run 4, 3, 2, 1,
                    ' matching the per-row layout above.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                            36,
                                            2,
                                            StringTools.ToCommaFormatedString(当期完工高)
                                            )

                    当期完工高 = 完工高計(3)
                    ' Slot 3 (全前期) goes to column 3 of row 36.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                            36,
                                            3,
                                             StringTools.ToCommaFormatedString(当期完工高)
                                            )

                    当期完工高 = 完工高計(2)
                    ' Slot 2 (全期) goes to column 4 of row 36.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                            36,
                                            4,
                                            StringTools.ToCommaFormatedString(当期完工高)
                                            )

                    当期完工高 = 完工高計(1)
                    ' Slot 1 (当期) goes to column 5. This is the last write to TableHyou1. Columns
                    ' 6 to 11 of row 36 are not written by this method.
                    Me.PrintControl1.SetTableCellText("TableHyou1",
                                            36,
                                            5,
                                            StringTools.ToCommaFormatedString(当期完工高)
                                            )



                    '2行目
                    For col = 0 To 2
                        ' This reverses the period order. col 0 reads index 2, col 1 reads index 1
                        ' and col 2 reads index 0, and each is written to column col + 2.
                        mm = Math.Abs(col - 2)
                        ' None of the TableHyou2 and TableHyou3 cells use a blank-on-zero test, so
                        ' a zero value prints as 0.
                        transactionCount = _Keisan.Uketoritegata(mm)
                        ' The row numbers in TableHyou2 are fixed per item, from 1 to 15. Only the
                        ' column changes across the three passes, so each pass fills one column.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            1,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '3行目

                        transactionCount = _Keisan.KanseikoujiMishunyukin(mm)

                        ' Row 2 takes KanseikoujiMishunyukin for the same period index.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            2,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '4行目
                        transactionCount = _Keisan.MiseikoujiShishutukin(mm)

                        ' Row 3 takes MiseikoujiShishutukin.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            3,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '5行目
                        transactionCount = _Keisan.ZairyoChozohin(mm)

                        ' Row 4 takes ZairyoChozohin.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            4,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '6行目
                        transactionCount = _Keisan.KashitaoshiHikiatekin(mm)

                        ' Row 5 takes KashitaoshiHikiatekin.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            5,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '7行目
                        transactionCount = _Keisan.ToushinadoKashitaoshiHikiatekin(mm)

                        ' Row 6 takes ToushinadoKashitaoshiHikiatekin, which is read separately
                        ' from the row-5 value.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            6,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '8行目
                        transactionCount = _Keisan.KoteishisanGoukei(mm)

                        ' Row 7 takes KoteishisanGoukei as the object supplies it, with nothing
                        ' summed on this page.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            7,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '9行目
                        transactionCount = _Keisan.ShisanGoukei(mm)

                        ' Row 8 takes ShisanGoukei, which is likewise read and not computed from
                        ' the rows above.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            8,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '10行目
                        transactionCount = _Keisan.ShiharaiTegata(mm)

                        ' Row 9 takes ShiharaiTegata.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            9,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '11行目
                        transactionCount = _Keisan.KoujiMibaraikin(mm)

                        ' Row 10 takes KoujiMibaraikin.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            10,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '12行目
                        transactionCount = _Keisan.MiseikoujiUkeirekin(mm)

                        ' Row 11 takes MiseikoujiUkeirekin.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            11,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '13行目
                        transactionCount = _Keisan.RyudoFusaiGoukei(mm)

                        ' Row 12 takes RyudoFusaiGoukei directly from the object.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            12,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '14行目
                        transactionCount = _Keisan.KoteiFusaiGoukei(mm)

                        ' Row 13 takes KoteiFusaiGoukei.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            13,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '15行目
                        transactionCount = _Keisan.RiekiJoyokinGokei(mm)

                        ' Row 14 takes RiekiJoyokinGokei.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            14,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '16行目
                        transactionCount = _Keisan.JunShisanGoukei(mm)

                        ' Row 15 takes JunShisanGoukei and is the last TableHyou2 row written in
                        ' each pass.
                        Me.PrintControl1.SetTableCellText("TableHyou2",
                                                            15,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '17行目
                        transactionCount = _Keisan.Kanseikoujidaka(mm)


                        ' TableHyou3 starts again at row 1 inside the same pass. Each period
                        ' therefore fills its column in both tables before col moves on.
                        Me.PrintControl1.SetTableCellText("TableHyou3",
                                                            1,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '18行目
                        transactionCount = _Keisan.KengyojigyoUriagedaka(mm)

                        ' Row 2 of TableHyou3 takes KengyojigyoUriagedaka.
                        Me.PrintControl1.SetTableCellText("TableHyou3",
                                                            2,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '19行目
                        transactionCount = _Keisan.Uriagesorieki(mm)
                        ' Row 3 takes Uriagesorieki.
                        Me.PrintControl1.SetTableCellText("TableHyou3",
                                                            3,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '20行目
                        transactionCount = _Keisan.EigyoRieki(mm)

                        ' Row 4 takes EigyoRieki, and a negative value passes straight to the
                        ' formatter.
                        Me.PrintControl1.SetTableCellText("TableHyou3",
                                                            4,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount)
                                                            )

                        '21行目
                        transactionCount = _Keisan.UketoriRisokuHaitoukin(mm) '受取利息及び配当金

                        ' Row 5 takes UketoriRisokuHaitoukin.
                        Me.PrintControl1.SetTableCellText("TableHyou3",
                                                            5,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount) '受取利息及び配当金
                                                            )

                        '22行目
                        transactionCount = _Keisan.ShiharaiRisoku(mm)       '支払利息

                        ' Row 6 takes ShiharaiRisoku.
                        Me.PrintControl1.SetTableCellText("TableHyou3",
                                                            6,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount) '支払利息
                                                            )

                        '23行目
                        transactionCount = _Keisan.Keijorieki(mm)       '経常利益の額

                        ' Row 7 takes Keijorieki.
                        Me.PrintControl1.SetTableCellText("TableHyou3",
                                                            7,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount) '経常利益の額
                                                            )

                        '24行目
                        transactionCount = _Keisan.HojinzeiJuminzeiJigyouzei(mm)       '法人税、住民税及び事業税

                        ' Row 8 takes HojinzeiJuminzeiJigyouzei.
                        Me.PrintControl1.SetTableCellText("TableHyou3",
                                                            8,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount) '法人税、住民税及び事業税
                                                            )

                        '25行目
                        transactionCount = _Keisan.GenkaShokyakuJisshigaku(mm)        '減価償却実施額

                        ' Row 9 takes GenkaShokyakuJisshigaku. It is the last cell of the period
                        ' loop, so three passes write 72 cells across both tables.
                        Me.PrintControl1.SetTableCellText("TableHyou3",
                                                            9,
                                                            col + 2,
                                                            StringTools.ToCommaFormatedString(transactionCount) '減価償却実施額
                                                            )

                    Next

                    ' The length test comes first because Substring(2) would throw on a
                    ' one-character value and would return empty text on a two-character one. The
                    ' > 2 test keeps both printed whole.
                    j_text = _Keisan.HokenKanyuUmu

                    'もし、「適用法令　」のように記載されている場合は、
                    '「適用法令　」の部分を除外する
                    If j_text.Length > 2 Then
                        ' Exactly the first two characters are dropped from any value longer than
                        ' two characters, so a five-character value prints its last three. A value
                        ' of one or two characters, or an empty one, is printed unchanged.
                        j_text = j_text.Substring(2)
                    End If

                    ' From here on, cells are addressed by name instead of by row and column,
                    ' unlike TableHyou1 to TableHyou3.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W1KoyouhokenUmu", j_text)

                    ' The health and pension value gets the same length-guarded strip as the value
                    ' above.
                    j_text = _Keisan.KenpoNenkin

                    'もし、「適用法令　」のように記載されている場合は、
                    '「適用法令　」の部分を除外する
                    If j_text.Length > 2 Then
                        ' Same two-character strip as for the employment insurance value.
                        j_text = j_text.Substring(2)
                    End If

                    ' The stripped text is written to the first health and pension cell.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W1KenkouhokenKouseinennkinhokenUmu", j_text)

                    ' KenpoNenkin2 is handled apart from KenpoNenkin and goes to a cell whose name
                    ' ends in 2.
                    j_text = _Keisan.KenpoNenkin2
                    'もし、「適用法令　」のように記載されている場合は、
                    '「適用法令　」の部分を除外する
                    If j_text.Length > 2 Then
                        ' Same two-character strip as for the employment insurance value.
                        j_text = j_text.Substring(2)
                    End If
                    ' The stripped KenpoNenkin2 text is written to its own cell.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W1KenkouhokenKouseinennkinhokenUmu2", j_text)


                    '建設業退職金共済制度（建労共）加入の有無
                    j_text = IIf(_Keisan.TaisyokuKyousai, "有", "無")
                    ' Each Boolean maps to 有 when True and 無 when False. IIf returns an Object,
                    ' which is turned into a String when it is stored in j_text.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W1KensetugyouTaishokukinUmu", j_text)


                    '中小企業退職金共済制度（中退共制度）加入の有無
                    j_text = IIf(_Keisan.ItijikinNenkin, "有", "無")
                    ' ItijikinNenkin drives the 中退共 cell through the same 有/無 mapping.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W1TaishokukinKigyounenkinUmu", j_text)

                    '労災保険
                    j_text = IIf(_Keisan.RousaiHosyou, "有", "無")
                    ' RousaiHosyou is shown as 有 or 無 in the labour-accident cell.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W1HouteigaiRoudouSaigaiUmu", j_text)

                    'Ｘ２営業年数
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W2EigyouNensuu", StringTools.ToCommaFormatedString(_Keisan.EigyoNensu) & "年")

                    '民事再生、会社更生等の手続き
                    j_text = IIf(_Keisan.WasSaisei, "有", "無")
                    ' WasSaisei is mapped to 有 or 無. The years cell above it gets a 年 suffix after
                    ' formatting.
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W2MinjiSaiseiKaishakouseiUmu", j_text)

                    '3 Ｘ３法令遵守　防災協定の有無
                    j_text = IIf(_Keisan.Bousai, "有", "無")
                    ' Bousai drives the disaster-agreement cell.
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W3BousaikyouteiUmu", j_text)

                    '4 Ｘ４－１－２　経営状況　営業等の停止処分
                    j_text = IIf(_Keisan.EigyouTeishi, "有", "無")
                    ' EigyouTeishi drives the suspension-order cell of TableHyou5.
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W4EigyouTeisiShobunUmu", j_text)


                    '4 Ｘ４－１　指示処分
                    j_text = IIf(_Keisan.ShijiSyobun, "有", "無")
                    ' ShijiShobun drives the instruction-order cell, which is separate from the
                    ' suspension cell.
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W4ShijiShobunUmu", j_text)


                    '5 Ｘ５　監査受審　有無
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W5KansaJusin", _Keisan.KansaJuri)

                    'Ｘ５-1　公認会計士等の人数
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W5KouninKaikeisiNinzuu", StringTools.ToCommaFormatedString(_Keisan.KaikeishiSu) & "人")

                    'Ｘ５-2　経理責任者が試験等の資格を有する者の数
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W5KeiriSikenGoukakushaNinzuu", StringTools.ToCommaFormatedString(_Keisan.KeiriGoukakuSu) & "人")


                    '6 Ｘ６　研究開発費
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W6KenkyuuKaihatuHi", StringTools.ToCommaFormatedString(_Keisan.KenkyuuKaihatu))


                    '7 Ｘ７　建設機械の保有台数
                    Me.PrintControl1.SetTableCellText("TableHyou5", "W7KensetuKikaiHoyuuSuu", StringTools.ToCommaFormatedString(_Keisan.Kensetsukikisu) & "台")

                    'Ｘ８　ISO等の登録の有無
                    j_text = IIf(_Keisan.HasISO9001, "有", "無")
                    ' HasISO9001 is the first of three certification flags written to TableHyou6.
                    Me.PrintControl1.SetTableCellText("TableHyou6", "W8Iso9001Umu", j_text)

                    ' The 14001 flag gets its own cell under the same mapping.
                    j_text = IIf(_Keisan.HasISO14001, "有", "無")
                    ' This writes the 14001 cell.
                    Me.PrintControl1.SetTableCellText("TableHyou6", "W8Iso14001Umu", j_text)

                    ' EcoAction uses the same 有/無 mapping as the ISO flags.
                    j_text = IIf(_Keisan.EcoAction, "有", "無")
                    ' This is the last TableHyou6 cell. Nothing else on this page writes to that
                    ' table.
                    Me.PrintControl1.SetTableCellText("TableHyou6", "W8EcoActionUmu", j_text)
                    ' These staff, CPD and certification cells belong to TableHyou4 even though
                    ' they follow the TableHyou6 calls. Counts get their unit suffix appended
                    ' after comma formatting.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W9StaffSu", StringTools.ToCommaFormatedString(_Keisan.StaffSu) & "人")
                    ' Young staff counts get 人 appended, in the same way as the total staff count.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W9YouthStaffSu", StringTools.ToCommaFormatedString(_Keisan.YouthStaffSu) & "人")
                    ' NewYouthStaffSu is written next to YouthStaffSu under the same format.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W9NewYouthStaffSu", StringTools.ToCommaFormatedString(_Keisan.NewYouthStaffSu) & "人")
                    ' CPD points take the unit 単位 instead of 人. This is the only count here with
                    ' that suffix.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W10CPDPoint", StringTools.ToCommaFormatedString(_Keisan.CPDPts) & "単位")
                    ' GijutuSu is formatted and given 人.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W10GijutsuSu", StringTools.ToCommaFormatedString(_Keisan.GijutuSu) & "人")
                    ' LevelupSu is formatted and given 人.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W10LevelUpSu", StringTools.ToCommaFormatedString(_Keisan.LevelupSu) & "人")
                    ' GinouSu is formatted and given 人.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W10GinouSu", StringTools.ToCommaFormatedString(_Keisan.GinouSu) & "人")
                    ' KoujoSu is the last suffixed count in TableHyou4.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W10KoujoSu", StringTools.ToCommaFormatedString(_Keisan.KoujoSu) & "人")
                    ' The 認定 values are passed through as they are, with no 有/無 mapping and no
                    ' two-character strip.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W1_9JoseiNintei", _Keisan.JoseiNintei)

                    ' JisedaiNintei is written as stored, like JoseiNintei.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W1_9JisedaiNintei", _Keisan.JisedaiNintei)
                    ' WakamonoNintei goes to the cell named W1_9WakamonoKoyou, with no conversion.
                    Me.PrintControl1.SetTableCellText("TableHyou4", "W1_9WakamonoKoyou", _Keisan.WakamonoNintei)


                    ' Only the exact text 適用しない takes this branch, which prints the setting itself
                    ' and sets the note text. Any other value prints RirekiSochi and clears the
                    ' note, so TextW1_10Tekiyou is written on every page either way.
                    If _Keisan.RirekiSochiTekiyo = "適用しない" Then
                        ' In this branch the cell shows the RirekiSochiTekiyo setting itself, so
                        ' it reads 適用しない.
                        Me.PrintControl1.SetTableCellText("TableHyou4", "W1_10SyuugyouRireki", _Keisan.RirekiSochiTekiyo)
                        ' The note is a fixed literal and is not read from _Keisan.
                        Me.PrintControl1.SetText("TextW1_10Tekiyou", "[令和５年８月13日までの計算]")
                    Else
                        ' RirekiSochi is printed as stored when the setting is anything other than
                        ' 適用しない.
                        Me.PrintControl1.SetTableCellText("TableHyou4", "W1_10SyuugyouRireki", _Keisan.RirekiSochi)
                        ' Empty text leaves the note cell blank on this page.
                        Me.PrintControl1.SetText("TextW1_10Tekiyou", "")

                    End If


                    '決算期変更情報がある時は】、「当期(決算期変更)」なので、変更しない。
                    If has決算期変更入力表 Then
                    Else
                        ' This sets the flag to True and recalculates whatever value it held
                        ' before the method ran, so _Keisan is left in period-change mode for
                        ' later callers. When the title marks a period change, the object is not
                        ' recalculated at either point.
                        _Keisan.UseKessankiHenkouValue = True
                        ' This recalculation runs after every cell has been written, so it cannot
                        ' change what this page shows. It affects only code that reads _Keisan
                        ' afterwards.
                        _Keisan.CalcALL()
                    End If

                End With

            End With
        Catch ex As System.Exception
            ' The caught exception is passed to the caller unchanged. The Catch does nothing else.
            Throw ex
        End Try
    End Sub

End Class
