' Fills the print layout in PrintControl1 for several report pages, reading either the calculator
' in _Keisan or the current page's data in PrintData(intPageNumber). Each SetRep method writes
' cell text by table and cell name, or by row and column index. SetRep激変緩和評点予想 reruns the
' calculation four times, with _Keisan.Gekihen set to 1 to 4, and prints the results side by side.
' It sets the original Gekihen back only after that. The roster and accounting-confirmation pages
' share the same date-splitting and addressee-marking steps. The JV page walks a fixed list of 33
' industry codes into fixed table rows. Exceptions from any step are passed on to the caller.
Option Strict Off
Option Explicit On
Imports Shinsa10CalcLib

Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Builds a comparison page with four columns, one per pattern. For each pattern it sets
    ''' Gekihen, runs CalcALL, and collects P, X1, Z, Z1 and Z2 for every industry for which Gyoushu
    ''' is true, plus the company-wide X21, X22, X2 and W. In each industry row, the highest P
    ''' across the four patterns is marked with "*".
    ''' </summary>
    Private Sub SetRep激変緩和評点予想()
        Try
            With _Keisan


                Dim work_blnGekihen As Integer
                ' Kept so that the Gekihen value in effect on entry can be written back at the
                ' end, after the loop has overwritten it with 4.
                work_blnGekihen = .Gekihen

                Dim strWork As String = ""
                Dim lngWork As Long = 0

                Dim work_point As Long = 0

                PrintControl1.SetText("TextAppName", AppName)
                PrintControl1.SetTableCellText("TableLeft", "Kigyoumei", .Shougou)

                strWork = .Kyokabangou
                ' An empty permit number becomes eight spaces, so the cell shows a blank area
                ' before 号 rather than 号 on its own.
                If strWork.Length < 1 Then
                    strWork = "        "
                End If
                PrintControl1.SetTableCellText("TableLeft", "Kyokabangou", strWork & "号")

                PrintControl1.SetTableCellText("TableLeft", "Kessanki", .Kessanki)

                PrintControl1.SetText("TextDate", GetShutsuryokubi() & "出力")

                ' Fixed column labels for the four patterns. P1 to P4 match loop passes 0 to 3,
                ' which means Gekihen 1 to 4. The pairs are 2年/1年, 3年/1年, 2年/2年 and 3年/2年.
                PrintControl1.SetTableCellText("Table1", "NenkanHeukinKankoudakaP1", "2年")
                PrintControl1.SetTableCellText("Table1", "NenkanHeukinKankoudakaP2", "3年")
                PrintControl1.SetTableCellText("Table1", "NenkanHeukinKankoudakaP3", "2年")
                PrintControl1.SetTableCellText("Table1", "NenkanHeukinKankoudakaP4", "3年")
                PrintControl1.SetTableCellText("Table1", "JikoShihongakuP1", "1年")
                PrintControl1.SetTableCellText("Table1", "JikoShihongakuP2", "1年")
                PrintControl1.SetTableCellText("Table1", "JikoShihongakuP3", "2年")
                PrintControl1.SetTableCellText("Table1", "JikoShihongakuP4", "2年")
                ' Y is read before the loop, so it reflects the Gekihen value that was set when
                ' this method was called.
                PrintControl1.SetTableCellText("Table3", "HyoutenY", StringTools.ToCommaFormatedString(.Y))

                ' Clears rows 2 to 32 and columns 0 to 21 of Table4 so that no cells are left over
                ' from an earlier fill. The 22 columns are two label columns plus 4 patterns × 5
                ' values.
                For i As Integer = 2 To 32
                    For j As Integer = 0 To 21
                        PrintControl1.SetTableCellText("Table4", i, j, "")
                    Next
                Next

                Dim lo As New List(Of Long())
                Dim rieki As New List(Of Long())
                Dim genka As New List(Of Long())
                Dim hanku As New List(Of Long())
                ' Plist holds the four pattern lists in pass order, so Plist(nn) is the list for
                ' pass nn. The max loop below also reads the same lists by their names lo, rieki,
                ' genka and hanku.
                Dim Plist As New List(Of List(Of Long()))
                ' Codes are appended on every pass, so this list ends up with four copies of the
                ' sequence. Only the first max.Count entries, from pass 0, are read.
                Dim listKoshuCode As New List(Of Long)
                Dim listKoshuName As New List(Of String)
                Dim w() As Long
                Plist.Add(lo)
                Plist.Add(rieki)
                Plist.Add(genka)
                Plist.Add(hanku)

                ' max gets one entry per selected industry, and only on pass 0, so its count fixes
                ' the number of printed rows. The rows line up across patterns only if Gyoushu
                ' selects the same industries on every pass.
                Dim max As New List(Of Long)
                ' One array per pass: index 0 is X21, 1 is X22, 2 is X2 and 3 is W.
                Dim listHyouka As New List(Of Long())

                lngWork = 0

                Const pageMaxP As Integer = 3


                ' lngWork is 0 here, so this runs four passes, nn = 0 to 3.
                For nn As Long = lngWork To pageMaxP

                    ' Every value read later in this pass depends on CalcALL running after Gekihen
                    ' has been set.
                    .Gekihen = nn + 1
                    .CalcALL()


                    Plist(nn).Clear()

                    ' Rows are added in the order of arrayKoshuCode, so index n refers to the same
                    ' industry in all four pattern lists.
                    For Each v As Integer In arrayKoshuCode
                        If .Gyoushu(v) Then
                            If nn = 0 Then
                                max.Add(0)
                            End If

                            listKoshuCode.Add(v)
                            ' ReDim without Preserve creates a new array each time. Reusing one
                            ' array would make every list entry share the same values.
                            ReDim w(4)
                            w(0) = 0
                            w(1) = 0
                            w(2) = 0
                            w(3) = 0
                            w(4) = 0

                            ' Layout: 0 is P, 1 is X1, 2 is Z, 3 is Z1 and 4 is Z2. These match
                            ' the column offsets +2 to +6 used when printing.
                            w(0) = .P(v)
                            w(1) = .X1(v)
                            w(2) = .Z(v)
                            w(3) = .Z1(v)
                            w(4) = .Z2(v)
                            Plist(CInt(nn)).Add(w)


                        End If
                    Next

                    ' A new array again, so each listHyouka entry stays separate.
                    ReDim w(3)
                    w(0) = 0
                    w(1) = 0
                    w(2) = 0
                    w(3) = 0
                    w(0) = .X21
                    w(1) = .X22
                    w(2) = .X2
                    w(3) = .W
                    listHyouka.Add(w)

                Next

                ' listHyouka(k) comes from pass k, which is Gekihen k+1. All four indexes exist
                ' because the loop always makes four passes.
                PrintControl1.SetTableCellText("Table2", "JikoShihongakuTensuuP1", StringTools.ToCommaFormatedString(listHyouka(0)(0)))
                PrintControl1.SetTableCellText("Table2", "JikoShihongakuTensuuP2", StringTools.ToCommaFormatedString(listHyouka(1)(0)))
                PrintControl1.SetTableCellText("Table2", "JikoShihongakuTensuuP3", StringTools.ToCommaFormatedString(listHyouka(2)(0)))
                PrintControl1.SetTableCellText("Table2", "JikoShihongakuTensuuP4", StringTools.ToCommaFormatedString(listHyouka(3)(0)))

                PrintControl1.SetTableCellText("Table2", "RiekigakuTensuuP1", StringTools.ToCommaFormatedString(listHyouka(0)(1)))
                PrintControl1.SetTableCellText("Table2", "RiekigakuTensuuP2", StringTools.ToCommaFormatedString(listHyouka(1)(1)))
                PrintControl1.SetTableCellText("Table2", "RiekigakuTensuuP3", StringTools.ToCommaFormatedString(listHyouka(2)(1)))
                PrintControl1.SetTableCellText("Table2", "RiekigakuTensuuP4", StringTools.ToCommaFormatedString(listHyouka(3)(1)))

                PrintControl1.SetTableCellText("Table2", "X2P1", StringTools.ToCommaFormatedString(listHyouka(0)(2)))
                PrintControl1.SetTableCellText("Table2", "X2P2", StringTools.ToCommaFormatedString(listHyouka(1)(2)))
                PrintControl1.SetTableCellText("Table2", "X2P3", StringTools.ToCommaFormatedString(listHyouka(2)(2)))
                PrintControl1.SetTableCellText("Table2", "X2P4", StringTools.ToCommaFormatedString(listHyouka(3)(2)))

                ' The YP cells receive index 3, which holds W.
                PrintControl1.SetTableCellText("Table2", "YP1", StringTools.ToCommaFormatedString(listHyouka(0)(3)))
                PrintControl1.SetTableCellText("Table2", "YP2", StringTools.ToCommaFormatedString(listHyouka(1)(3)))
                PrintControl1.SetTableCellText("Table2", "YP3", StringTools.ToCommaFormatedString(listHyouka(2)(3)))
                PrintControl1.SetTableCellText("Table2", "YP4", StringTools.ToCommaFormatedString(listHyouka(3)(3)))


                ' For each industry row, gathers P from the four patterns, sorts them ascending,
                ' and takes the last value as the maximum. For example, 700, 712, 705, 712 sorts
                ' to 700, 705, 712, 712, so max is 712.
                For n As Long = 0 To max.Count - 1
                    ReDim w(3)
                    w(0) = 0
                    w(1) = 0
                    w(2) = 0
                    w(3) = 0

                    w(0) = lo(n)(0)
                    w(1) = rieki(n)(0)
                    w(2) = genka(n)(0)
                    w(3) = hanku(n)(0)
                    Dim sortary1 As ArrayList
                    ' ArrayList copies the Long array as boxed values. Sort then uses the default
                    ' comparer, which orders them numerically.
                    sortary1 = New ArrayList(w)
                    sortary1.Sort()
                    max(n) = CLng(sortary1(sortary1.Count - 1))
                Next

                For n As Integer = 0 To max.Count - 1

                    ' The industry code is passed through StringTools.ZeroUme with width 3 before
                    ' it is printed in column 0.
                    strWork = StringTools.ZeroUme(CStr(listKoshuCode(n)), 3)

                    ' Data rows start at table row 2, the first row of the cleared range.
                    PrintControl1.SetTableCellText("Table4", n + 2, 0, strWork)
                    strWork = .GyoushuName(CInt(listKoshuCode(n)))
                    PrintControl1.SetTableCellText("Table4", n + 2, 1, strWork)

                    ' Pattern m fills the five columns starting at m*5+2. For example, m = 2
                    ' writes columns 12 to 16.
                    For m As Integer = 0 To Plist.Count - 1
                        strWork = StringTools.ToCommaFormatedString(Plist(m)(n)(0))
                        ' Every pattern whose P equals the maximum gets the star. In the
                        ' 700/712/705/712 example, both 712 cells are starred.
                        If Plist(m)(n)(0) = max(n) Then
                            strWork = "*" & strWork
                        End If
                        PrintControl1.SetTableCellText("Table4", n + 2, (m * 5) + 2, strWork)

                        strWork = StringTools.ToCommaFormatedString(Plist(m)(n)(1))
                        PrintControl1.SetTableCellText("Table4", n + 2, (m * 5) + 3, strWork)
                        strWork = StringTools.ToCommaFormatedString(Plist(m)(n)(2))
                        PrintControl1.SetTableCellText("Table4", n + 2, (m * 5) + 4, strWork)
                        strWork = StringTools.ToCommaFormatedString(Plist(m)(n)(3))
                        PrintControl1.SetTableCellText("Table4", n + 2, (m * 5) + 5, strWork)
                        strWork = StringTools.ToCommaFormatedString(Plist(m)(n)(4))
                        PrintControl1.SetTableCellText("Table4", n + 2, (m * 5) + 6, strWork)

                    Next
                Next

                ' Only the Gekihen setting is restored. The computed values in _Keisan stay as
                ' calculated for Gekihen = 4 until CalcALL is run again.
                .Gekihen = work_blnGekihen

            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the continued-employment technical staff roster from the current page's
    ''' KeizokuGijutushaMeibo. It prints the split date, address and names, the addressee markings,
    ''' and up to 17 roster rows.
    ''' </summary>
    Private Sub SetRep継続雇用制度の適用を受けている技術職員名簿()
        Try

            ''企業情報
            Dim cls As Cls継続雇用制度の適用を受けている技術職員の名簿
            cls = PrintData(intPageNumber).KeizokuGijutushaMeibo
            ' The fixed Substring positions assume the date string has at least 10 characters.
            ' Characters 0–1 go to Gengou, 2–3 to y, 5–6 to m and 8–9 to d, skipping single
            ' characters at 4 and 7. A shorter string throws ArgumentOutOfRangeException.
            Dim strYMD As String = GetShutsuryokubi(cls.Hiduke)
            PrintControl1.SetTableCellText("TableYmd", "Gengou", strYMD.Substring(0, 2))
            PrintControl1.SetTableCellText("TableYmd", "y", strYMD.Substring(2, 2))
            PrintControl1.SetTableCellText("TableYmd", "m", strYMD.Substring(5, 2))
            PrintControl1.SetTableCellText("TableYmd", "d", strYMD.Substring(8, 2))
            PrintControl1.SetTableCellText("TableJushoShimei", "Jusho", cls.Jusho)
            PrintControl1.SetTableCellText("TableJushoShimei", "Shougou", cls.Shougou)
            PrintControl1.SetTableCellText("TableJushoShimei", "DaihyoshaMei", cls.DaihyoshaShimei)


            Dim strYokobo As String = "============================================="

            Select Case cls.ToDono

                Case 0
                    PrintControl1.SetText("TxtYokobo1", "")
                    PrintControl1.SetText("TxtYokobo2", "")
                    PrintControl1.SetText("TxtYokobo3", "")

                Case 1
                    PrintControl1.SetText("TxtYokobo1", "")
                    PrintControl1.SetText("TxtYokobo2", strYokobo)
                    PrintControl1.SetText("TxtYokobo3", strYokobo)
                    PrintControl1.SetTableCellText("TableDaijinChiji", "Kyokucho", cls.KyokuchoName)

                Case 2
                    PrintControl1.SetText("TxtYokobo1", strYokobo)
                    PrintControl1.SetText("TxtYokobo2", "")
                    PrintControl1.SetText("TxtYokobo3", strYokobo)

                Case 3
                    PrintControl1.SetText("TxtYokobo1", strYokobo)
                    PrintControl1.SetText("TxtYokobo2", strYokobo)
                    PrintControl1.SetText("TxtYokobo3", "")
                    PrintControl1.SetTableCellText("TableDaijinChiji", "Todofuken", cls.Todofuken)

            End Select

            Dim strWork As String
            ' Prints exactly 17 rows, into table rows 1 to 17. Each of the three lists is checked
            ' on its own, so lists of different lengths are fine. Cells past the end of a list are
            ' set to "", and entries after the 17th are not printed.
            For i As Integer = 0 To 16

                strWork = ""
                If i < cls.lstTsuuban.Count Then
                    strWork = cls.lstTsuuban(i)
                End If
                PrintControl1.SetTableCellText("TableMeibo", i + 1, 0, strWork)

                strWork = ""
                If i < cls.lstShimei.Count Then
                    strWork = cls.lstShimei(i)
                End If
                PrintControl1.SetTableCellText("TableMeibo", i + 1, 1, strWork)

                strWork = ""
                If i < cls.lstSeinengappi.Count Then
                    strWork = cls.lstSeinengappi(i)
                End If
                PrintControl1.SetTableCellText("TableMeibo", i + 1, 2, strWork)

            Next


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub SetRep経理処理の適正を確認した旨の書類1()
        Try
            Dim cls As Cls経理処理の適正を確認した旨の書類

            cls = PrintData(intPageNumber).KeirishorinoTekisei

            Dim strYMD As String = GetShutsuryokubi(cls.Hiduke)
            PrintControl1.SetTableCellText("TableYmd", "Gengou", strYMD.Substring(0, 2))
            PrintControl1.SetTableCellText("TableYmd", "y", strYMD.Substring(2, 2))
            PrintControl1.SetTableCellText("TableYmd", "m", strYMD.Substring(5, 2))
            PrintControl1.SetTableCellText("TableYmd", "d", strYMD.Substring(8, 2))
            PrintControl1.SetTableCellText("Table", "Namae", cls.Namae)
            PrintControl1.SetTableCellText("Table", "fy", cls.FromY)
            PrintControl1.SetTableCellText("Table", "fm", cls.FromM)
            PrintControl1.SetTableCellText("Table", "fd", cls.FromD)
            PrintControl1.SetTableCellText("Table", "ty", cls.ToY)
            PrintControl1.SetTableCellText("Table", "tm", cls.ToM)
            PrintControl1.SetTableCellText("Table", "td", cls.ToD)
            PrintControl1.SetTableCellText("Table", "Nendo", cls.Nendo)
            PrintControl1.SetTableCellText("TableJushoShimei", "Shougou", cls.Shougou)
            PrintControl1.SetTableCellText("TableJushoShimei", "Yakushoku", cls.Yakushoku)
            PrintControl1.SetTableCellText("TableJushoShimei", "Shimei", cls.DaihyoshaShimei)

            ' Works like the roster page, but with a longer run of "=" for this layout's fields.
            Dim strYokobo As String = "======================================================"


            Select Case cls.ToDono

                Case 0
                    PrintControl1.SetText("TxtYokobo1", "")
                    PrintControl1.SetText("TxtYokobo2", "")
                    PrintControl1.SetText("TxtYokobo3", "")

                Case 1
                    PrintControl1.SetText("TxtYokobo1", "")
                    PrintControl1.SetText("TxtYokobo2", strYokobo)
                    PrintControl1.SetText("TxtYokobo3", strYokobo)
                    PrintControl1.SetTableCellText("TableDaijinChiji", "Kyokucho", cls.KyokuchoName)

                Case 2
                    PrintControl1.SetText("TxtYokobo1", strYokobo)
                    PrintControl1.SetText("TxtYokobo2", "")
                    PrintControl1.SetText("TxtYokobo3", strYokobo)

                Case 3
                    PrintControl1.SetText("TxtYokobo1", strYokobo)
                    PrintControl1.SetText("TxtYokobo2", strYokobo)
                    PrintControl1.SetText("TxtYokobo3", "")
                    PrintControl1.SetTableCellText("TableDaijinChiji", "Todofuken", cls.Todofuken)

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub SetRep経理処理の適正を確認した旨の書類2()

    End Sub

    Private Sub SetRep経理処理の適正を確認した旨の書類3()

    End Sub

    Private Sub SetRep経理処理の適正を確認した旨の書類4()

    End Sub

    Private Sub SetRep経理処理の適正を確認した旨の書類5()

    End Sub

    ''' <summary>
    ''' Fills the JV score sheet. It lists the member companies, prints one row per industry code
    ''' from row 4, puts the two summed columns in row 38, and then prints Y, the X2 parts and W.
    ''' </summary>
    Private Sub SetRepＪＶ評点計算結果()

        Try

            Dim cal As Shinsa10CalcLib.KeisanJV

            ' Under Option Strict Off this assignment converts implicitly. It relies on _Keisan
            ' holding a KeisanJV at run time.
            cal = _Keisan

            PrintControl1.SetText("TextAppName", AppName)

            '企業名
            Dim cnt As Integer = 0
            ' Index 0 is empty because cnt is incremented before use, so companies 1 to 5 map
            ' directly to titles and to cell names KigyoTitle1 to KigyoTitle5. A sixth company
            ' would index past the array and throw.
            Dim arrGyoushu() As String = {"", _
                                          "企業名１：", _
                                          "企業名２：", _
                                          "企業名３：", _
                                          "企業名４：", _
                                          "企業名５："}
            For Each k As Shinsa10CalcLib.KeisanHoujin In cal.Kigyous


                cnt += 1
                PrintControl1.SetTableCellText("TableKigyo", "KigyoTitle" & cnt, arrGyoushu(cnt))
                PrintControl1.SetTableCellText("TableKigyo", "KigyoName" & cnt, k.ShinsaName)

            Next

            ' This page builds the date from the current time with a two-digit year, not through
            ' GetShutsuryokubi.
            PrintControl1.SetText("TextDate", Now.ToString("yy年MM月dd日 ") & "出力")

            ' 33 codes, printed in this order into rows 4 to 36, one row per code.
            Dim aryGyoushumei() As Integer =
                {10, 11, 20, 30, 40, 50, _
                 51, 60, 70, 80, 90, 100, _
                 110, 111, 120, 130, 140, 150, _
                 160, 170, 180, 190, 200, _
                 210, 220, 230, 240, 250, _
                 260, 270, 280, 290, 990}

            Dim kArea1 As Long = 0
            Dim kArea2 As Long = 0
            Dim v As Long = 0
            cnt = 4
            For Each rKoshuCode As Integer In aryGyoushumei

                ' The 990 row has columns 2 to 16 blanked, and no calculator values are read for
                ' it, so it also adds nothing to the totals.
                If rKoshuCode = 990 Then

                    For i As Integer = 2 To 16
                        PrintControl1.SetTableCellText("TableHyou1", cnt, i, "")
                    Next

                Else

                    v = cal.P(rKoshuCode)
                    ' Zero is shown as a blank cell and any other value is comma-formatted. IIf
                    ' evaluates both branches, so the formatter runs even when v is 0.
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 2, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.PDash(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 3, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))

                    v = cal.X1KankoudakaZenki(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 4, "")
                    v = cal.X1KankoudakaTouki(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 5, "")
                    ' kArea1 adds up X1KankoudakaHeikin over the printed codes. For example, 1,200
                    ' for code 10 and 800 for code 20 with all others 0 gives 2,000 in row 38,
                    ' column 6.
                    v = cal.X1KankoudakaHeikin(rKoshuCode)

                    If Not rKoshuCode = 990 Then
                        kArea1 += v
                    End If

                    PrintControl1.SetTableCellText("TableHyou1", cnt, 6, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.X1(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 7, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.Z1C1(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 8, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.Z1KoshuUke(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 9, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.Z1Kikan(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 10, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.Z1C2(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 11, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.Z1Sonota(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 12, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.Z1(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 13, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    ' kArea2 adds up ZMotoukeKankoudakaHeikin in the same way and is printed in
                    ' row 38, column 14.
                    v = cal.ZMotoukeKankoudakaHeikin(rKoshuCode)

                    If Not rKoshuCode = 990 Then
                        kArea2 += v
                    End If

                    PrintControl1.SetTableCellText("TableHyou1", cnt, 14, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.Z2(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 15, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))
                    v = cal.Z(rKoshuCode)
                    PrintControl1.SetTableCellText("TableHyou1", cnt, 16, IIf(v = 0, "", StringTools.ToCommaFormatedString(v)))

                End If

                ' cnt also advances for 990, so each code's row number stays at its position in
                ' the array plus 4.
                cnt += 1
            Next

            PrintControl1.SetTableCellText("TableHyou1", 38, 6, StringTools.ToCommaFormatedString(kArea1))
            PrintControl1.SetTableCellText("TableHyou1", 38, 14, StringTools.ToCommaFormatedString(kArea2))

            PrintControl1.SetTableCellText("TableGekihen", "Gekihen", "")

            PrintControl1.SetTableCellText("TableY", "Y", StringTools.ToCommaFormatedString(cal.Y))
            ' The X21 and X22 cells show the Shihon and Rieki amounts, and the matching Point
            ' cells show the X21 and X22 scores.
            PrintControl1.SetTableCellText("TableX2", "X21", StringTools.ToCommaFormatedString(cal.Shihon))
            PrintControl1.SetTableCellText("TableX2", "X21Point", StringTools.ToCommaFormatedString(cal.X21))
            PrintControl1.SetTableCellText("TableX2", "X22", StringTools.ToCommaFormatedString(cal.Rieki))
            PrintControl1.SetTableCellText("TableX2", "X22Point", StringTools.ToCommaFormatedString(cal.X22))
            PrintControl1.SetTableCellText("TableX2", "X2", StringTools.ToCommaFormatedString(cal.X2))
            PrintControl1.SetTableCellText("TableW10", "W", StringTools.ToCommaFormatedString(cal.W))


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

End Class
