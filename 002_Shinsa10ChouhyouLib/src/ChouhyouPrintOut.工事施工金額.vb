' Builds the portrait pages of the construction-amount report from the shared review data.
' GetData工事施工金額 first calls GetData工事施工金額データ, which appends one period record per accounting
' period to the shared TableData工事施工金額 array: the fourth-prior period only when its period number
' is nonzero, then the third-prior, second-prior and current periods. Each record holds amounts
' indexed directly by KousyuCode. The distinct codes in use are then gathered, in ascending order,
' into the class-level KoushuData array, and one PrintDataTate page is appended for every four
' codes. Each page is filled by SetData工事施工金額, and the last page additionally by SetData最終頁工事施工金額;
' both write into PrintDataTate(intPageNumberTate), so they must run right after that page is
' appended. Two lookups by KousyuCode and a factory for a zeroed total struct sit at the end.
Option Strict Off
Option Explicit On

Partial Public Class ChouhyouPrintOut

    '共通クラス

    '審査データ

    Private Sub GetData工事施工金額データ()
        ' Any exception ends the load silently, leaving whatever period records were already
        ' appended in TableData工事施工金額.
        Try
            ' The loops below run from 0 to one below this upper bound of KojisekoMeisaiList,
            ' sharing this class-level value.
            IntKoushuDataMax = UBound(ShinsaData.KojisekoMeisaiList)

            ' With ShinsaCode zero or negative nothing is appended, and IntTableData工事施工金額 stays
            ' as the caller left it, so GetData工事施工金額 then finds no codes and adds no page.
            If ShinsaData.Kojiseko.ShinsaCode > 0 Then
                '直4工事延面積
                Dim w_Row As Integer
                Dim w_Koushu As Integer
                Dim w_recno As Integer

                ' A zero fourth-prior period number means that period is absent, so the table then
                ' starts with the third-prior record.
                If ShinsaData.Kojiseko.Choku4Kessanki > 0 Then
                    '取得済の会計期数が０でないなら
                    IntTableData工事施工金額 = IntTableData工事施工金額 + 1
                    ReDim Preserve TableData工事施工金額(IntTableData工事施工金額)
                    w_recno = IntTableData工事施工金額
                    TableData工事施工金額(w_recno).Ki = ShinsaData.Kojiseko.Choku4Kessanki
                    TableData工事施工金額(w_recno).StartDate = ShinsaData.Kojiseko.Choku4FromYMD
                    TableData工事施工金額(w_recno).EndDate = ShinsaData.Kojiseko.Choku4ToYMD

                    ' Sizing 0..IntKoushuMax lets KousyuCode serve directly as the index. The
                    ' adjustment below reads slot 990 and GetData工事施工金額 scans up to 990, so
                    ' IntKoushuMax must be at least 990; a code above IntKoushuMax throws and is
                    ' swallowed by the Catch.
                    ReDim TableData工事施工金額(w_recno).KoushuData(IntKoushuMax)
                    For w_Row = 0 To IntKoushuDataMax - 1
                        ' Only rows whose Kessanki is 4 belong to this record. Rows for 3, 2 and 1
                        ' are picked up by the later passes over the same list.
                        If ShinsaData.KojisekoMeisaiList(w_Row).Kessanki = 4 Then
                            w_Koushu = ShinsaData.KojisekoMeisaiList(w_Row).KousyuCode
                            TableData工事施工金額(w_recno).KoushuData(w_Koushu).KoushuCode = ShinsaData.KojisekoMeisaiList(w_Row).KousyuCode
                            ' Names stay blank here; GetData工事施工金額 looks up one name per distinct
                            ' code with Get工種名S.
                            TableData工事施工金額(w_recno).KoushuData(w_Koushu).KoushuName = ""
                            TableData工事施工金額(w_recno).KoushuData(w_Koushu).MotoukeKoukyou = ShinsaData.KojisekoMeisaiList(w_Row).Koukyo
                            TableData工事施工金額(w_recno).KoushuData(w_Koushu).MotoukeMinkan = ShinsaData.KojisekoMeisaiList(w_Row).Minkan
                            TableData工事施工金額(w_recno).KoushuData(w_Koushu).Shitauke = ShinsaData.KojisekoMeisaiList(w_Row).Shitauke
                            TableData工事施工金額(w_recno).KoushuData(w_Koushu).Goukei = ShinsaData.KojisekoMeisaiList(w_Row).Gokei

                            ' When the row carries the IntKoushuMax code, whatever slot 990 holds
                            ' at that moment is subtracted from each amount. Example: a Goukei of
                            ' 1,000 with slot 990 at 200 becomes 800. If the 990 row comes later
                            ' in the list, slot 990 is still unset and the amount is left whole,
                            ' so the result depends on row order.
                            If w_Koushu = IntKoushuMax Then
                                'その他＝その他計−（鉄骨）？
                                TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeKoukyou = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeKoukyou - TableData工事施工金額(w_recno).KoushuData(990).MotoukeKoukyou
                                TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeMinkan = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeMinkan - TableData工事施工金額(w_recno).KoushuData(990).MotoukeMinkan
                                TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Shitauke = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Shitauke - TableData工事施工金額(w_recno).KoushuData(990).Shitauke
                                TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Goukei = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Goukei - TableData工事施工金額(w_recno).KoushuData(990).Goukei
                            End If

                        End If
                    Next
                End If

                '直3工事延面積
                IntTableData工事施工金額 = IntTableData工事施工金額 + 1
                ' Once ShinsaCode is positive the third-prior record is always appended, even when
                ' its period number is zero. The second-prior and current records follow, so
                ' records end in oldest-to-current order.
                ReDim Preserve TableData工事施工金額(IntTableData工事施工金額)
                w_recno = IntTableData工事施工金額
                TableData工事施工金額(w_recno).Ki = ShinsaData.Kojiseko.Choku3Kessanki
                TableData工事施工金額(w_recno).StartDate = ShinsaData.Kojiseko.Choku3FromYMD
                TableData工事施工金額(w_recno).EndDate = ShinsaData.Kojiseko.Choku3ToYMD

                ReDim TableData工事施工金額(w_recno).KoushuData(IntKoushuMax)
                For w_Row = 0 To IntKoushuDataMax - 1
                    ' Kessanki 3 selects this record's rows; the filling and the slot-990
                    ' adjustment match the fourth-prior pass.
                    If ShinsaData.KojisekoMeisaiList(w_Row).Kessanki = 3 Then
                        w_Koushu = ShinsaData.KojisekoMeisaiList(w_Row).KousyuCode
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).KoushuCode = ShinsaData.KojisekoMeisaiList(w_Row).KousyuCode
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).KoushuName = ""
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).MotoukeKoukyou = ShinsaData.KojisekoMeisaiList(w_Row).Koukyo
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).MotoukeMinkan = ShinsaData.KojisekoMeisaiList(w_Row).Minkan
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).Shitauke = ShinsaData.KojisekoMeisaiList(w_Row).Shitauke
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).Goukei = ShinsaData.KojisekoMeisaiList(w_Row).Gokei

                        If w_Koushu = IntKoushuMax Then
                            'その他＝その他計−（雑工事＋鉄骨）？
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeKoukyou = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeKoukyou - TableData工事施工金額(w_recno).KoushuData(990).MotoukeKoukyou
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeMinkan = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeMinkan - TableData工事施工金額(w_recno).KoushuData(990).MotoukeMinkan
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Shitauke = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Shitauke - TableData工事施工金額(w_recno).KoushuData(990).Shitauke
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Goukei = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Goukei - TableData工事施工金額(w_recno).KoushuData(990).Goukei
                        End If

                    End If
                Next

                '直2工事延面積
                IntTableData工事施工金額 = IntTableData工事施工金額 + 1
                ReDim Preserve TableData工事施工金額(IntTableData工事施工金額)
                w_recno = IntTableData工事施工金額
                TableData工事施工金額(w_recno).Ki = ShinsaData.Kojiseko.Choku2Kessanki
                TableData工事施工金額(w_recno).StartDate = ShinsaData.Kojiseko.Choku2FromYMD
                TableData工事施工金額(w_recno).EndDate = ShinsaData.Kojiseko.Choku2ToYMD

                ReDim TableData工事施工金額(w_recno).KoushuData(IntKoushuMax)
                For w_Row = 0 To IntKoushuDataMax - 1
                    ' Kessanki 2 selects the second-prior rows for this record.
                    If ShinsaData.KojisekoMeisaiList(w_Row).Kessanki = 2 Then
                        w_Koushu = ShinsaData.KojisekoMeisaiList(w_Row).KousyuCode
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).KoushuCode = ShinsaData.KojisekoMeisaiList(w_Row).KousyuCode
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).KoushuName = ""
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).MotoukeKoukyou = ShinsaData.KojisekoMeisaiList(w_Row).Koukyo
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).MotoukeMinkan = ShinsaData.KojisekoMeisaiList(w_Row).Minkan
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).Shitauke = ShinsaData.KojisekoMeisaiList(w_Row).Shitauke
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).Goukei = ShinsaData.KojisekoMeisaiList(w_Row).Gokei

                        If w_Koushu = IntKoushuMax Then
                            'その他＝その他計−（雑工事＋鉄骨）？
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeKoukyou = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeKoukyou - TableData工事施工金額(w_recno).KoushuData(990).MotoukeKoukyou
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeMinkan = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeMinkan - TableData工事施工金額(w_recno).KoushuData(990).MotoukeMinkan
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Shitauke = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Shitauke - TableData工事施工金額(w_recno).KoushuData(990).Shitauke
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Goukei = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Goukei - TableData工事施工金額(w_recno).KoushuData(990).Goukei
                        End If

                    End If
                Next


                ' The current-period record is appended last and takes the rows whose Kessanki is
                ' 1.
                IntTableData工事施工金額 = IntTableData工事施工金額 + 1
                ReDim Preserve TableData工事施工金額(IntTableData工事施工金額)
                w_recno = IntTableData工事施工金額
                TableData工事施工金額(w_recno).Ki = ShinsaData.Kojiseko.ToukiKessanki
                TableData工事施工金額(w_recno).StartDate = ShinsaData.Kojiseko.ToukiFromYMD
                TableData工事施工金額(w_recno).EndDate = ShinsaData.Kojiseko.ToukiToYMD

                ReDim TableData工事施工金額(w_recno).KoushuData(IntKoushuMax)
                For w_Row = 0 To IntKoushuDataMax - 1
                    If ShinsaData.KojisekoMeisaiList(w_Row).Kessanki = 1 Then
                        w_Koushu = ShinsaData.KojisekoMeisaiList(w_Row).KousyuCode
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).KoushuCode = ShinsaData.KojisekoMeisaiList(w_Row).KousyuCode
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).KoushuName = ""
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).MotoukeKoukyou = ShinsaData.KojisekoMeisaiList(w_Row).Koukyo
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).MotoukeMinkan = ShinsaData.KojisekoMeisaiList(w_Row).Minkan
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).Shitauke = ShinsaData.KojisekoMeisaiList(w_Row).Shitauke
                        TableData工事施工金額(w_recno).KoushuData(w_Koushu).Goukei = ShinsaData.KojisekoMeisaiList(w_Row).Gokei

                        If w_Koushu = IntKoushuMax Then
                            'その他＝その他計−（鉄骨）？
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeKoukyou = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeKoukyou - TableData工事施工金額(w_recno).KoushuData(990).MotoukeKoukyou
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeMinkan = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).MotoukeMinkan - TableData工事施工金額(w_recno).KoushuData(990).MotoukeMinkan
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Shitauke = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Shitauke - TableData工事施工金額(w_recno).KoushuData(990).Shitauke
                            TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Goukei = TableData工事施工金額(w_recno).KoushuData(IntKoushuMax).Goukei - TableData工事施工金額(w_recno).KoushuData(990).Goukei
                        End If

                    End If
                Next

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Entry point for this report. It loads period records, derives the code list, appends pages
    ''' and fills them, in that order.
    ''' </summary>
    Private Sub GetData工事施工金額()
        ' bl is used only to map the report type to its report file name and is released in
        ' Finally.
        Dim bl As New ChouhyouStruct
        Try

            ' Must run first, because every step below reads TableData工事施工金額 and
            ' IntTableData工事施工金額.
            GetData工事施工金額データ()

            Dim w_Row As Integer
            Dim w_Koushu As Integer

            '工種数を算出
            Dim w_KousyuSuu As Integer = 0
            ' Scanning codes 1 to 990 in ascending order leaves KoushuData sorted by code. 980 and
            ' 990 never become columns; the 980 slot is printed only in the Sonota column of the
            ' last page.
            For w_idx As Integer = 1 To 990
                If w_idx = 980 Or w_idx = 990 Then
                Else
                    For w_Row = 1 To IntTableData工事施工金額

                        ' A code counts as used when the converted KoushuCode of its slot in some
                        ' period record is above zero. Slots no row filled do not add it.
                        w_Koushu = cc.bsVal(TableData工事施工金額(w_Row).KoushuData(w_idx).KoushuCode, 0)
                        ' Exit For stops at the first period that has the code, so each code is
                        ' added once. Example: code 10 present in the third-prior and current
                        ' records gives a single entry.
                        If w_Koushu > 0 Then
                            w_KousyuSuu = w_KousyuSuu + 1
                            ' Entries occupy indices 1 to w_KousyuSuu, so UBound(KoushuData)
                            ' equals the code count used by the page setters.
                            ReDim Preserve KoushuData(w_KousyuSuu)
                            KoushuData(w_KousyuSuu).KoushuCode = w_Koushu
                            KoushuData(w_KousyuSuu).KoushuName = Get工種名S(w_Koushu)
                            Exit For
                        End If

                    Next
                End If
            Next w_idx

            '印刷データを作成
            Dim w_PageCount As Integer
            ' Ceiling of the code count over four codes per page. Nine codes give Fix(2.25) = 2
            ' plus 1 for the remainder, so 3 pages; eight codes give exactly 2.
            w_PageCount = Fix(w_KousyuSuu / 4)
            w_PageCount = w_PageCount + IIf(w_KousyuSuu Mod 4 = 0, 0, 1)

            ' With no codes, no page is appended and both setters are skipped.
            If w_PageCount > 0 Then
                For w_Row = 1 To w_PageCount
                    ' intPageNumberTate is shared with other reports' portrait pages, so this page
                    ' is appended after any already present.
                    intPageNumberTate = intPageNumberTate + 1

                    ReDim Preserve PrintDataTate(intPageNumberTate)
                    PrintDataTate(intPageNumberTate).Landscape = False

                    PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KoujisekoKingaku
                    PrintDataTate(intPageNumberTate).ReportFileName = bl.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)
                    With PrintDataTate(intPageNumberTate).KoujisekoKingaku
                        .Zeikomi = ""
                        .Zeinuki = ""
                        ' Headings use Kousyu(1) to Kousyu(4); index 0 stays unused.
                        ReDim .Kousyu(4)
                        For w_Koushu = 1 To 4
                            .Kousyu(w_Koushu) = ""
                        Next w_Koushu
                        ' Table rows 1 to 6 are period rows, all cleared first. SetData工事施工金額
                        ' fills one row per period record and blanks the rest.
                        ReDim .Table(6)
                        Dim w_RowCount As Integer
                        For w_RowCount = 1 To 6
                            ' Row(0) to Row(3) hold the four amount kinds and Col(0) to Col(3) the
                            ' four codes of the page. Unlike Kousyu, these are zero-based.
                            ReDim .Table(w_RowCount).Row(4)
                            For w_Koushu = 0 To 3
                                ReDim .Table(w_RowCount).Row(w_Koushu).Col(4)
                                Dim w_count As Integer
                                For w_count = 0 To 3
                                    .Table(w_RowCount).Row(w_Koushu).Col(w_count) = ""
                                Next w_count
                                .Table(w_RowCount).Row(w_Koushu).Sonota = ""
                                .Table(w_RowCount).Row(w_Koushu).Goukei = ""
                            Next w_Koushu
                            .Table(w_RowCount).Ki = ""
                            .Table(w_RowCount).StartDate = ""
                            .Table(w_RowCount).EndDate = ""
                        Next w_RowCount
                    End With

                    ' w_Row is the page number, which selects that page's four codes. Writing
                    ' targets the page just appended through intPageNumberTate.
                    SetData工事施工金額(w_Row)
                    If w_Row = w_PageCount Then
                        ' Only the last page gets the Sonota and Goukei columns. This runs after
                        ' SetData工事施工金額, which blanks those columns on every page.
                        SetData最終頁工事施工金額(w_Row)
                    End If

                Next
            End If

        Catch ex As Exception
            ' Unlike the other methods here, which swallow errors, this one passes any failure on
            ' to its caller.
            Throw ex
        Finally
            bl = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the tax mark, the code headings and the period rows of the current page for the codes
    ''' belonging to intPageNo.
    ''' </summary>
    Private Sub SetData工事施工金額(ByVal intPageNo As Integer)
        Dim intStartRecno As Integer
        Dim intEndRecno As Integer
        Dim w_row As Integer
        Dim w_col As Integer
        Dim w_i As Integer

        Try
            With PrintDataTate(intPageNumberTate).KoujisekoKingaku
                ' ZeiKubun 1 puts the mark under Zeikomi; any other value puts it under Zeinuki,
                ' so exactly one of them is marked.
                If ShinsaData.ShinsaTouroku.ZeiKubun = 1 Then
                    .Zeikomi = "○"
                Else
                    .Zeinuki = "○"
                End If

                Dim w_Count As Integer
                ' The upper bound equals the code count because entries start at index 1.
                w_Count = UBound(KoushuData)

                ' Page intPageNo covers codes (intPageNo-1)*4+1 through three later, clipped to
                ' the count. Example: page 3 of nine codes covers 9 to 9 only.
                intStartRecno = (intPageNo - 1) * 4 + 1
                intEndRecno = intStartRecno + 4 - 1
                If intEndRecno > w_Count Then intEndRecno = w_Count

                For w_row = intStartRecno To intEndRecno
                    ' Heading columns are one-based here, matching Kousyu(1..4).
                    w_col = w_row - intStartRecno + 1
                    '工種名の表示処理
                    If KoushuData(w_row).KoushuCode = "990" Or KoushuData(w_row).KoushuCode = "300" Then
                    Else
                        ' Codes 990 and 300 get no heading, but their amounts are still printed in
                        ' the column below.
                        .Kousyu(w_col) = KoushuData(w_row).KoushuName
                    End If
                Next w_row


                'テーブル行1 table表示
                For w_i = 1 To IntTableData工事施工金額

                    ' Period record w_i maps to table row w_i, so records keep their
                    ' oldest-to-current order on the page.
                    Dim w_Ki As String
                    w_Ki = "   "
                    ' A zero period number prints as spaces in the period number text. Otherwise
                    ' Format with "#" prints the bare digits, e.g. 12 as "12".
                    If TableData工事施工金額(w_i).Ki > 0 Then
                        w_Ki = Format(TableData工事施工金額(w_i).Ki, "#")
                    End If

                    .Table(w_i).Ki = "第 " & w_Ki & " 期"  '会計期間
                    '開始日
                    If IsDate(TableData工事施工金額(w_i).StartDate) = True And TableData工事施工金額(w_i).StartDate > #1/1/1753# Then
                        ' Dates that pass IsDate and fall after 1/1/1753 print as the str年月日Ex
                        ' text of cc.bsWAREKI followed by から. Any other value prints the blank
                        ' date template.
                        .Table(w_i).StartDate = cc.bsWAREKI(TableData工事施工金額(w_i).StartDate).str年月日Ex & "から"
                    Else
                        .Table(w_i).StartDate = "      年  月  日から"
                    End If

                    '終了日
                    If IsDate(TableData工事施工金額(w_i).EndDate) = True And TableData工事施工金額(w_i).EndDate > #1/1/1753# Then
                        ' The end date follows the same rule with まで appended.
                        .Table(w_i).EndDate = cc.bsWAREKI(TableData工事施工金額(w_i).EndDate).str年月日Ex & "まで"
                    Else
                        .Table(w_i).EndDate = "      年  月  日まで"
                    End If

                    For w_row = intStartRecno To intEndRecno
                        ' Amount columns are zero-based, so the first code of the page goes to
                        ' Col(0) while its heading went to Kousyu(1).
                        w_col = w_row - intStartRecno
                        Dim w_KoushuCode As Integer
                        ' Amounts are read from the period record by code. A code absent from this
                        ' period gives KanmaNum the unset values of its slot.
                        w_KoushuCode = KoushuData(w_row).KoushuCode
                        ' Rows 0 to 3 take MotoukeKoukyou, MotoukeMinkan, Shitauke and Goukei, in
                        ' that order, for every code column.
                        .Table(w_i).Row(0).Col(w_col) = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_KoushuCode).MotoukeKoukyou, True)
                        .Table(w_i).Row(1).Col(w_col) = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_KoushuCode).MotoukeMinkan, True)
                        .Table(w_i).Row(2).Col(w_col) = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_KoushuCode).Shitauke, True)
                        .Table(w_i).Row(3).Col(w_col) = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_KoushuCode).Goukei, True)
                    Next w_row

                    ' Sonota and Goukei are cleared on every page; the last page refills them
                    ' afterwards, so these blanks survive only on earlier pages.
                    .Table(w_i).Row(0).Sonota = ""
                    .Table(w_i).Row(1).Sonota = ""
                    .Table(w_i).Row(2).Sonota = ""
                    .Table(w_i).Row(3).Sonota = ""

                    .Table(w_i).Row(0).Goukei = ""
                    .Table(w_i).Row(1).Goukei = ""
                    .Table(w_i).Row(2).Goukei = ""
                    .Table(w_i).Row(3).Goukei = ""
                Next w_i

                ' Rows after the last period record, up to row 6, get the blank period, blank date
                ' templates and empty amounts.
                For w_i = IntTableData工事施工金額 + 1 To 6
                    .Table(w_i).Ki = "第    期"  '会計期間
                    '開始日
                    .Table(w_i).StartDate = "      年  月  日から"
                    '終了日
                    .Table(w_i).EndDate = "      年  月  日まで"

                    For w_row = intStartRecno To intEndRecno
                        w_col = w_row - intStartRecno
                        Dim w_KoushuCode As Integer
                        w_KoushuCode = KoushuData(w_row).KoushuCode

                        ' Only the columns this page uses are cleared, matching the filled rows
                        ' above.
                        .Table(w_i).Row(0).Col(w_col) = ""
                        .Table(w_i).Row(1).Col(w_col) = ""
                        .Table(w_i).Row(2).Col(w_col) = ""
                        .Table(w_i).Row(3).Col(w_col) = ""
                    Next w_row

                    .Table(w_i).Row(0).Sonota = ""
                    .Table(w_i).Row(1).Sonota = ""
                    .Table(w_i).Row(2).Sonota = ""
                    .Table(w_i).Row(3).Sonota = ""

                    .Table(w_i).Row(0).Goukei = ""
                    .Table(w_i).Row(1).Goukei = ""
                    .Table(w_i).Row(2).Goukei = ""
                    .Table(w_i).Row(3).Goukei = ""
                Next w_i


            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the 980 slot in Sonota and the IntKoushuMax slot in Goukei for every period row. Run
    ''' only on the last page, after SetData工事施工金額.
    ''' </summary>
    Private Sub SetData最終頁工事施工金額(ByVal intPageNo As Integer)
        Dim w_EndRec As Integer
        Dim w_Koushu As Integer
        Dim w_StartRec As Integer
        Dim w_i As Integer

        Try
            With PrintDataTate(intPageNumberTate).KoujisekoKingaku

                Dim w_Count As Integer
                w_Count = UBound(KoushuData)

                w_StartRec = (intPageNo - 1) * 4 + 1
                w_EndRec = w_StartRec + 4 - 1
                If w_EndRec > w_Count Then w_EndRec = w_Count

                ''インチキ、合計の合計
                w_Koushu = 0
                For w_i = 1 To IntTableData工事施工金額
                    ' The 980 slot is skipped by the column scan in GetData工事施工金額, so its amounts
                    ' appear only here.
                    w_Koushu = 980
                    .Table(w_i).Row(0).Sonota = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_Koushu).MotoukeKoukyou, True)
                    .Table(w_i).Row(1).Sonota = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_Koushu).MotoukeMinkan, True)
                    .Table(w_i).Row(2).Sonota = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_Koushu).Shitauke, True)
                    .Table(w_i).Row(3).Sonota = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_Koushu).Goukei, True)

                    ' This slot holds the IntKoushuMax row's amounts after the slot-990
                    ' subtraction made while loading.
                    w_Koushu = IntKoushuMax
                    .Table(w_i).Row(0).Goukei = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_Koushu).MotoukeKoukyou, True)
                    .Table(w_i).Row(1).Goukei = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_Koushu).MotoukeMinkan, True)
                    .Table(w_i).Row(2).Goukei = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_Koushu).Shitauke, True)
                    .Table(w_i).Row(3).Goukei = KanmaNum(TableData工事施工金額(w_i).KoushuData(w_Koushu).Goukei, True)
                Next w_i

            End With

        Catch ex As Exception

        End Try

    End Sub

    '##########################################################################
    '##　工事経歴その他　Funciton
    '##########################################################################
    Private Function ClearKoujiRirekiGoukei() As StruKoujiRirekiGoukei
        ' Returns a StruKoujiRirekiGoukei with the count and all four amounts set to zero, usable
        ' as a fresh accumulator.
        Dim strWork As StruKoujiRirekiGoukei
        With strWork
            .Kensuu = 0
            .Ukeoi = 0
            .UkeoiUtiwake = 0
            .Motouke = 0
            .MotoukeUtiwake = 0
        End With
        ClearKoujiRirekiGoukei = strWork
    End Function

    '###########################################################################
    '##　工事経歴その他汎用ＫＥＹから物件詳細レコード位置を取得
    '###########################################################################
    Private Function Get工事経歴その他KoushuCodeToRecNo(ByVal intKoushuCode As Integer) As Integer
        ' Returns the index of the first KoujiKeirekiSonotaList row whose KousyuCode equals
        ' intKoushuCode. It returns -1 when no row matches or an exception occurs. The scan stops
        ' one below UBound, so the row at the upper bound is never matched.
        Get工事経歴その他KoushuCodeToRecNo = -1
        Try
            Dim w_Row As Integer
            For w_Row = 0 To UBound(ShinsaData.KoujiKeirekiSonotaList) - 1
                If intKoushuCode = ShinsaData.KoujiKeirekiSonotaList(w_Row).KousyuCode Then
                    Get工事経歴その他KoushuCodeToRecNo = w_Row
                    Exit For
                End If
            Next w_Row
        Catch ex As Exception
        End Try

    End Function

    '###########################################################################
    '##　工事経歴合計汎用ＫＥＹから物件詳細レコード位置を取得
    '###########################################################################
    Private Function Get工事経歴合計KoushuCodeToRecNo(ByVal intKoushuCode As Integer) As Integer
        ' Same lookup over KoujiKeirekiGoukeiList, returning the first matching index, or -1 when
        ' nothing matches or the scan fails.
        Get工事経歴合計KoushuCodeToRecNo = -1
        Try
            Dim w_Row As Integer
            For w_Row = 0 To UBound(ShinsaData.KoujiKeirekiGoukeiList) - 1
                If intKoushuCode = ShinsaData.KoujiKeirekiGoukeiList(w_Row).KousyuCode Then
                    Get工事経歴合計KoushuCodeToRecNo = w_Row
                    Exit For
                End If
            Next w_Row
        Catch ex As Exception
        End Try

    End Function

End Class
