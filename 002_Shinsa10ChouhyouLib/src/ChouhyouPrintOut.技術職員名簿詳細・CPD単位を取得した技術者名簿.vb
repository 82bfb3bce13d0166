' Builds the page data for three portrait staff reports inside the shared PrintDataTate array: a
' detailed staff roster of 30 rows per page, a list of staff without qualification codes showing
' their CPD points at 20 rows per page, and a skill-worker list at 18 rows per page. Each GetData
' method counts matching entries in ShinsaData.GijutusyaList and works out how many pages are
' needed. For each page it appends a typed, blanked page to PrintDataTate by advancing
' intPageNumberTate, then calls the matching SetData method, which writes rows into the page at
' intPageNumberTate. SetData技術職員名簿詳細 instead expects its caller to have prepared that page
' already. Every list scan treats indices 0 through UBound-1 as entries. The CPD list temporarily
' recodes GijutusyaKbn to mark scanned staff and restores the codes on its last page, where the
' point totals are computed.
Option Strict Off
Option Explicit On

Imports Shinsa16ChouhyouLib.ChouhyouStruct
Imports Shinsa16ChouhyouLib.ChouhyouCommon
Imports Shinsa16CalcLib.CalcSinsa.CalcSinsaModule
Imports Shinsa16CalcLib.Kanni
Imports Shinsa16CalcLib.Riyu
Imports Shinsa16CalcLib.Kakuteikyotei
Imports Shinsa16CalcLib.GijutuSyaKanni
Imports Shinsa16CalcLib.GijutuSyaRiyu
Imports Shinsa16CalcLib.GijutuSyaKakuteikyotei


Partial Public Class ChouhyouPrintOut

    '帳票出力年月日

#Region "帳票データ属性取得処理＆項目出力処理（技術職員名簿(詳細)（21）)"

    ''' <summary><para>
    ''' SetData技術職員名簿詳細</para><para>
    ''' 帳票データ属性取得処理＆項目出力処理（技術職員名簿(詳細)（21）)</para>
    ''' </summary>
    ''' <param name="iPageNo">該当頁目</param>
    ''' <remarks></remarks>
    Private Sub SetData技術職員名簿詳細(ByVal iPageNo As Integer)

        ' Loads the registration record for ShinsaCode so that ages can be measured at the end
        ' date of its settlement period (KessankiTo) rather than at the print date.
        Dim DbTable As New DbTableShinsaTouroku
        DbTable.GetData(ShinsaCode)
        Dim KessankiTo As Date = DbTable.DataShinsaTourokuData.KessankiTo

        Dim StruHanteiData As New ChouhyouStruct

        Try

            '1ページ当たりの出力最大行数：（整数部30+小数部0）
            Dim iGyomax As Integer = 30

            '配列添字
            Dim i As Integer

            '添字
            Dim j As Integer

            ' Writes into the page at intPageNumberTate, which must already be allocated, typed
            ' and sized for this report before this method runs.
            With PrintDataTate(intPageNumberTate)
                '********************************************************************************
                '審査会データ
                '--------------------------------------------------------------------------------
                '申請者
                .GijutuShokuinMeiboShousai.TextSinseisha = ShinsaData.ShinsaTouroku.Syougou
                '頁
                'ページ番号セット
                .GijutuShokuinMeiboShousai.PageNo = iPageNo
                '処理進捗年月日
                .GijutuShokuinMeiboShousai.TextDate = Set年月日空対応平成付(PrintOutDate)

                '申請者
                For j = 1 To iGyomax
                    ' Maps row j of page iPageNo to a list index: with 30 rows, page 2 row 1 gives
                    ' i = 0 + 30 = 30, so each page covers its own 30-entry slice of the list.
                    i = j - 1 + (iPageNo - 1) * iGyomax
                    ' Entries run from 0 to UBound-1, so the element at UBound is never printed.
                    ' Rows past the data fall to the Else branch and keep only their row label.
                    If i < UBound(ShinsaData.GijutusyaList) Then
                        .GijutuShokuinMeiboShousai.Hyou1No(j) = ShinsaData.GijutusyaList(i).NameCode
                        ' The row label pairs the two-digit page and row numbers, e.g. page 3 row
                        ' 7 gives "03-07".
                        .GijutuShokuinMeiboShousai.Hyou1Renban(j) = Format(iPageNo, "0#") & "-" & Format(j, "0#")
                        .GijutuShokuinMeiboShousai.Hyou1Shimei(j) = ShinsaData.GijutusyaList(i).GijutusyaName

                        '-------------------------------------------
                        .GijutuShokuinMeiboShousai.Hyou1Seinengappi(j) = cc.bsWAREKI(ShinsaData.GijutusyaList(i).Birthday).str年月日

                        ' A circle marks staff whose ZenShinseikijunbi is 0; any other value
                        ' leaves the column blank.
                        .GijutuShokuinMeiboShousai.Hyou1ShinkiKeisai(j) = IIf((ShinsaData.GijutusyaList(i).ZenShinseikijunbi = 0), "○", "")

                        ' Age is taken at the KessankiTo loaded above, not at PrintOutDate.
                        .GijutuShokuinMeiboShousai.Hyou1ManNenrei(j) = CalcAge(KessankiTo, ShinsaData.GijutusyaList(i).Birthday)
                        ' The trade 1 columns are filled only for a positive KousyuCode1; a code
                        ' of 0 or less leaves the trade, qualification and course columns
                        ' untouched. The code is padded to two digits before the name lookup, e.g.
                        ' 5 becomes "05".
                        If ShinsaData.GijutusyaList(i).KousyuCode1 > 0 Then
                            .GijutuShokuinMeiboShousai.Hyou1Gyoushu1(j).Code = Format(ShinsaData.GijutusyaList(i).KousyuCode1, "0#")
                            .GijutuShokuinMeiboShousai.Hyou1Gyoushu1(j).Name = GetKoushuName(.GijutuShokuinMeiboShousai.Hyou1Gyoushu1(j).Code)
                            ' Qualification codes "-1" and "0" mean none, so in that case the
                            ' qualification columns stay as they were.
                            If ShinsaData.GijutusyaList(i).ShikakuCode1 <> "-1" And ShinsaData.GijutusyaList(i).ShikakuCode1 <> "0" Then
                                .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun1(j).Code = ShinsaData.GijutusyaList(i).ShikakuCode1
                                .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun1(j).Name = GetShikakuName(.GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun1(j).Code)
                            End If
                            ' A positive course count is printed as it is; a count of 0 or less
                            ' prints as 2 instead.
                            If ShinsaData.GijutusyaList(i).Kousyuu1 > 0 Then
                                .GijutuShokuinMeiboShousai.Hyou1KoushuuJukou1(j) = KanmaNum(ShinsaData.GijutusyaList(i).Kousyuu1, True)
                            Else
                                '2018年度業種別審査基準
                                '資格もどきの区分外は、実務要件不要とする
                                .GijutuShokuinMeiboShousai.Hyou1KoushuuJukou1(j) = KanmaNum(2, True)
                            End If
                        End If
                        ' Applies the same rules as trade 1 to the second trade and its
                        ' qualification and course columns.
                        If ShinsaData.GijutusyaList(i).KousyuCode2 > 0 Then
                            .GijutuShokuinMeiboShousai.Hyou1Gyoushu2(j).Code = Format(ShinsaData.GijutusyaList(i).KousyuCode2, "0#")
                            .GijutuShokuinMeiboShousai.Hyou1Gyoushu2(j).Name = GetKoushuName(.GijutuShokuinMeiboShousai.Hyou1Gyoushu2(j).Code)
                            If ShinsaData.GijutusyaList(i).ShikakuCode2 <> "-1" And ShinsaData.GijutusyaList(i).ShikakuCode2 <> "0" Then
                                .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun2(j).Code = ShinsaData.GijutusyaList(i).ShikakuCode2
                                .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun2(j).Name = GetShikakuName(.GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun2(j).Code)
                            End If

                            If ShinsaData.GijutusyaList(i).Kousyuu2 > 0 Then
                                .GijutuShokuinMeiboShousai.Hyou1KoushuuJukou2(j) = KanmaNum(ShinsaData.GijutusyaList(i).Kousyuu2, True)
                            Else
                                '2018年度業種別審査基準
                                '資格もどきの区分外は、実務要件不要とする
                                .GijutuShokuinMeiboShousai.Hyou1KoushuuJukou2(j) = KanmaNum(2, True)
                            End If
                        End If

                        '2018年度業種別審査基準
                        .GijutuShokuinMeiboShousai.Hyou1KanriGijutushaShikakushaKoufuBangou(j) = ShinsaData.GijutusyaList(i).KouhuNo

                        '2018肯定文追加
                        .GijutuShokuinMeiboShousai.Hyou1GijutushakbnCPDptsLevelLevelupYMD(j) = ShinsaData.GijutusyaList(i).KbnCPDLevel

                    Else
                        ' Rows with no entry still get their page-row label, so the printed grid
                        ' is numbered down to row 30.
                        .GijutuShokuinMeiboShousai.Hyou1Renban(j) = Format(iPageNo, "0#") & "-" & Format(j, "0#")
                    End If
                Next
            End With
        Catch ex As Exception
            Throw ex
        Finally
            StruHanteiData = Nothing
        End Try

    End Sub

#End Region

#Region "帳票データ属性取得処理＆項目出力処理（技術者あるかCPD単位を取得した者の数）"

    ''' <summary><para>
    ''' GetDataCPD単位を取得した取得技術者名簿</para><para>
    ''' 帳票データ属性取得処理＆項目出力処理（CPD単位を取得した技術者名簿）</para>
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetDataCPD単位を取得した取得技術者名簿()

        Dim StruHanteiData As New ChouhyouStruct

        Try

            '1ページ当たりの出力最大行数：（整数部20+小数部0）
            Dim iGyomax As Integer = 20

            '項目に必要な頁数
            Dim iPagemax As Integer

            '配列添字
            Dim i As Integer
            Dim strShikakuCode1 As String = ""
            Dim strShikakuCode2 As String = ""
            Dim strGijutusyaKbn As String = ""

            Dim intCount As Integer = 0

            '条件に一致するデータの数を取得します。
            For i = 0 To UBound(ShinsaData.GijutusyaList) - 1
                strShikakuCode1 = ShinsaData.GijutusyaList(i).ShikakuCode1
                strShikakuCode2 = ShinsaData.GijutusyaList(i).ShikakuCode2
                strGijutusyaKbn = ShinsaData.GijutusyaList(i).GijutusyaKbn
                ' An entry counts when its GijutusyaKbn is empty, "0" or "2" and neither
                ' qualification code is set (each is "-1", "0" or empty). These are the same tests
                ' SetDataCPD単位を取得した取得技術者名簿 uses to choose its rows.
                If (strGijutusyaKbn = "" Or strGijutusyaKbn = "0" Or strGijutusyaKbn = "2") Then
                    If (strShikakuCode1 = "-1" Or strShikakuCode1 = "0" Or strShikakuCode1 = "") And _
                    (strShikakuCode2 = "-1" Or strShikakuCode2 = "0" Or strShikakuCode2 = "") Then
                        intCount += 1
                    End If
                End If
            Next

            ' The page count is the ceiling of intCount/20. For example, 45 matches give Fix(2.25)
            ' = 2, plus 1 for the 5 left over, so 3 pages. Exactly 40 gives 2, and no matches give
            ' 0, so no page is added.
            iPagemax = Fix(intCount / iGyomax)
            iPagemax = iPagemax + IIf(intCount Mod iGyomax = 0, 0, 1)

            '出力枚数分ループ
            Dim j As Integer
            If iPagemax > 0 Then
                For j = 1 To iPagemax

                    '帳票５（縦）（総括書）
                    intPageNumberTate = intPageNumberTate + 1
                    ' Grows the shared page array by one while keeping earlier pages.
                    ' intPageNumberTate then indexes the new page, which SetDataCPD単位を取得した取得技術者名簿
                    ' captures as its target.
                    ReDim Preserve PrintDataTate(intPageNumberTate)
                    PrintDataTate(intPageNumberTate).Landscape = False
                    PrintDataTate(intPageNumberTate).IntChouhyouType = StruHanteiData.ChouhyouType.C_CPDsyutokuGijutuShaMeibo
                    PrintDataTate(intPageNumberTate).ReportFileName = StruHanteiData.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

                    With PrintDataTate(intPageNumberTate)
                        '審査会データ
                        .CPDsyutokuGijutuShaMeibo.Sinseisya = ""
                        .CPDsyutokuGijutuShaMeibo.SinseisyaTitle = ""
                        .CPDsyutokuGijutuShaMeibo.Page1 = ""
                        .CPDsyutokuGijutuShaMeibo.Page2 = ""
                        .CPDsyutokuGijutuShaMeibo.Page3 = ""
                        .CPDsyutokuGijutuShaMeibo.TextLine = ""
                        ' Each array is sized to iGyomax, giving indices 0 to 20. Rows use 1 to 20
                        ' and are blanked so that unused rows print empty.
                        ReDim .CPDsyutokuGijutuShaMeibo.Hyou1Renban(iGyomax)
                        ReDim .CPDsyutokuGijutuShaMeibo.Hyou1Shimei(iGyomax)
                        ReDim .CPDsyutokuGijutuShaMeibo.Hyou1Seinengappi(iGyomax)
                        ReDim .CPDsyutokuGijutuShaMeibo.Hyou1GijutushaCPDpts(iGyomax)
                        ReDim .CPDsyutokuGijutuShaMeibo.HyoujiKbn(iGyomax)
                        For i = 1 To iGyomax
                            .CPDsyutokuGijutuShaMeibo.Hyou1Renban(i) = ""
                            .CPDsyutokuGijutuShaMeibo.Hyou1Shimei(i) = ""
                            .CPDsyutokuGijutuShaMeibo.Hyou1Seinengappi(i) = ""
                            .CPDsyutokuGijutuShaMeibo.Hyou1GijutushaCPDpts(i) = ""
                            .CPDsyutokuGijutuShaMeibo.HyoujiKbn(i) = ""
                        Next
                    End With

                    ' Called once per page after that page is prepared, passing the page number
                    ' and the page total so the row window and last-page totals can be chosen.
                    SetDataCPD単位を取得した取得技術者名簿(j, iPagemax)

                Next
            End If

        Catch ex As Exception
            Throw ex
        Finally
            StruHanteiData = Nothing
        End Try

    End Sub

    ''' <summary><para>
    ''' SetDataCPD単位を取得した取得技術者名簿</para><para>
    ''' 帳票データ属性取得処理＆項目出力処理（CPD単位を取得した技術者名簿）</para>
    ''' </summary>
    ''' <param name="iPageNo">該当頁目</param>
    ''' <param name="iPagemax">総頁数</param>
    ''' <remarks></remarks>
    Private Sub SetDataCPD単位を取得した取得技術者名簿(ByVal iPageNo As Integer, ByVal iPagemax As Integer)

        Dim StruHanteiData As New ChouhyouStruct

        Try
            Dim strShikakuCode1 As String = ""
            Dim strShikakuCode2 As String = ""
            Dim strGijutusyaKbn As String = ""
            ' Captures the page just appended by GetDataCPD単位を取得した取得技術者名簿; every write below goes
            ' to it.
            Dim ii As Integer = intPageNumberTate

            '1ページ当たりの出力最大行数：（整数部20+小数部0）
            Dim iGyomax As Integer = 20

            '添え字
            Dim x As Integer = 0
            ' x is the printed row on this page, and y runs one ahead of it, so y > 20 once 20
            ' rows are filled.
            Dim y As Integer = 1

            Dim i As Integer
            Dim k As Integer = 0
            Dim l As Integer

            ' 配列添字

            For i = 1 To UBound(ShinsaData.GijutusyaList)
                If (y > iGyomax) And iPageNo < iPagemax Then
                    Exit For
                End If
                ' Scanning starts at raw list index (iPageNo-1)*20, not at the 21st matching
                ' entry, so page 2 begins at k = 20 whatever earlier entries matched. A page
                ' before the last stops only after 20 printed rows, so its scan can run past that
                ' point and the windows of two pages may overlap.
                k = i - 1 + (iPageNo - 1) * iGyomax
                If k < UBound(ShinsaData.GijutusyaList) Then
                    strShikakuCode1 = ShinsaData.GijutusyaList(k).ShikakuCode1
                    strShikakuCode2 = ShinsaData.GijutusyaList(k).ShikakuCode2
                    strGijutusyaKbn = ShinsaData.GijutusyaList(k).GijutusyaKbn
                    If (strGijutusyaKbn = "" Or strGijutusyaKbn = "0" Or strGijutusyaKbn = "2") Then
                        ' Every scanned entry with code "", "0" or "2" is recoded to "10" or "12",
                        ' whether it is printed or not. This keeps an entry seen on an earlier
                        ' page from matching again in an overlapping window, and it marks the
                        ' entry for the totals on the last page.
                        If strGijutusyaKbn = "" Or strGijutusyaKbn = "0" Then
                            ShinsaData.GijutusyaList(k).GijutusyaKbn = "10"
                        End If
                        If strGijutusyaKbn = "2" Then
                            ShinsaData.GijutusyaList(k).GijutusyaKbn = "12"
                        End If

                        ' Only staff with neither qualification code set ("-1", "0" or empty) are
                        ' printed. y stops the loop after 20 on pages before the last.
                        If (strShikakuCode1 = "-1" Or strShikakuCode1 = "0" Or strShikakuCode1 = "") And _
                        (strShikakuCode2 = "-1" Or strShikakuCode2 = "0" Or strShikakuCode2 = "") Then
                            y = y + 1
                            x = x + 1
                            With PrintDataTate(ii)
                                ' Row numbers run on across pages: page 2 row 3 prints "23".
                                .CPDsyutokuGijutuShaMeibo.Hyou1Renban(x) = Format((((iPageNo - 1) * iGyomax) + x), "#")
                                .CPDsyutokuGijutuShaMeibo.Hyou1Shimei(x) = ShinsaData.GijutusyaList(k).GijutusyaName

                                .CPDsyutokuGijutuShaMeibo.Hyou1Seinengappi(x) = cc.bsWAREKI(ShinsaData.GijutusyaList(k).Birthday).str年月日
                                .CPDsyutokuGijutuShaMeibo.Hyou1GijutushaCPDpts(x) = ShinsaData.GijutusyaList(k).CPDpts
                            End With
                        End If
                    End If
                End If
            Next

            ' Totals are computed only on the last page, after every earlier page has marked its
            ' entries.
            If iPageNo = iPagemax Then

                ' Sums the CPD points of every entry marked "10" or "12", split by whether it has
                ' a qualification code. Int32.Parse throws on a CPDpts value that is not an
                ' integer string, and the exception is rethrown to the caller.
                For l = 0 To UBound(ShinsaData.GijutusyaList) - 1
                    strShikakuCode1 = ShinsaData.GijutusyaList(l).ShikakuCode1
                    strShikakuCode2 = ShinsaData.GijutusyaList(l).ShikakuCode2
                    strGijutusyaKbn = ShinsaData.GijutusyaList(l).GijutusyaKbn
                    If (strGijutusyaKbn = "10" Or strGijutusyaKbn = "12") Then
                        If (strShikakuCode1 = "-1" Or strShikakuCode1 = "0" Or strShikakuCode1 = "") And _
                        (strShikakuCode2 = "-1" Or strShikakuCode2 = "0" Or strShikakuCode2 = "") Then
                            '資格なし
                            With PrintDataTate(ii)
                                .CPDsyutokuGijutuShaMeibo.int_totalCPD_NoLicense = PrintDataTate(ii).CPDsyutokuGijutuShaMeibo.int_totalCPD_NoLicense + Int32.Parse(ShinsaData.GijutusyaList(l).CPDpts)
                            End With
                        Else
                            '資格あり
                            With PrintDataTate(ii)
                                .CPDsyutokuGijutuShaMeibo.int_totalCPD_OnLicense = PrintDataTate(ii).CPDsyutokuGijutuShaMeibo.int_totalCPD_OnLicense + Int32.Parse(ShinsaData.GijutusyaList(l).CPDpts)
                            End With
                        End If
                        ' Restores the marks: "10" becomes "0" and "12" becomes "2", so an entry
                        ' that started with an empty code ends with "0". Later checks for "0" or
                        ' "2", such as the count in GetData技能者名簿, depend on this.
                        If strGijutusyaKbn = "10" Then
                            ShinsaData.GijutusyaList(l).GijutusyaKbn = "0"
                        End If
                        If strGijutusyaKbn = "12" Then
                            ShinsaData.GijutusyaList(l).GijutusyaKbn = "2"
                        End If
                    End If
                Next
                '各集計した資格なし、資格あり、合わせてから計算する
                With PrintDataTate(ii)
                    ' The overall total is the sum of the two; for example, 12 points without a
                    ' qualification and 30 with one give 42. The three totals are then copied into
                    ' the text fields the report prints.
                    .CPDsyutokuGijutuShaMeibo.int_totalCPD = PrintDataTate(ii).CPDsyutokuGijutuShaMeibo.int_totalCPD_NoLicense + PrintDataTate(ii).CPDsyutokuGijutuShaMeibo.int_totalCPD_OnLicense
                    .CPDsyutokuGijutuShaMeibo.totalCPD_NoLicense = PrintDataTate(ii).CPDsyutokuGijutuShaMeibo.int_totalCPD_NoLicense.ToString
                    .CPDsyutokuGijutuShaMeibo.totalCPD_OnLicense = PrintDataTate(ii).CPDsyutokuGijutuShaMeibo.int_totalCPD_OnLicense.ToString
                    .CPDsyutokuGijutuShaMeibo.totalCPD = PrintDataTate(ii).CPDsyutokuGijutuShaMeibo.int_totalCPD.ToString
                End With
            Else
                '後ページは総計を空白
                With PrintDataTate(ii)
                    ' Pages before the last leave the three totals blank.
                    .CPDsyutokuGijutuShaMeibo.totalCPD_NoLicense = ""
                    .CPDsyutokuGijutuShaMeibo.totalCPD_OnLicense = ""
                    .CPDsyutokuGijutuShaMeibo.totalCPD = ""
                End With
            End If
        Catch ex As Exception
            Throw ex
        Finally
            StruHanteiData = Nothing
        End Try

    End Sub
#End Region

#Region "帳票データ属性取得処理＆項目出力処理（技能者名簿）"

    ''' <summary><para>
    ''' GetData技能者名簿</para><para>
    ''' 帳票データ属性取得処理＆項目出力処理（技能者名簿）</para>
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData技能者名簿()

        Dim StruHanteiData As New ChouhyouStruct

        Try

            '1ページ当たりの出力最大行数：（整数部18+小数部0）
            Dim iGyomax As Integer = 18

            '項目に必要な頁数
            Dim iPagemax As Integer

            '配列添字
            Dim i As Integer
            Dim intCount As Integer = 0
            Dim strGijutusyaKbn As String = ""

            ' Counts entries with GijutusyaKbn "1" or "2". Staff with code "2" can therefore
            ' appear both in this list and in the CPD list.
            For i = 0 To UBound(ShinsaData.GijutusyaList) - 1
                strGijutusyaKbn = ShinsaData.GijutusyaList(i).GijutusyaKbn
                If strGijutusyaKbn = "1" Or strGijutusyaKbn = "2" Then
                    intCount += 1
                End If
            Next

            ' The page count is the ceiling of intCount/18. For example, 40 entries give Fix(2.22)
            ' = 2, plus 1 for the 4 left over, so 3 pages.
            iPagemax = Fix(intCount / iGyomax)

            iPagemax = iPagemax + IIf(intCount Mod iGyomax = 0, 0, 1)

            '出力枚数分ループ
            Dim j As Integer
            If iPagemax > 0 Then
                For j = 1 To iPagemax

                    '帳票４
                    intPageNumberTate = intPageNumberTate + 1
                    ' Appends and types a new portrait page in the same way as the CPD list, here
                    ' for C_GinouShaMeibo.
                    ReDim Preserve PrintDataTate(intPageNumberTate)
                    PrintDataTate(intPageNumberTate).Landscape = False
                    PrintDataTate(intPageNumberTate).IntChouhyouType = StruHanteiData.ChouhyouType.C_GinouShaMeibo
                    PrintDataTate(intPageNumberTate).ReportFileName = StruHanteiData.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

                    With PrintDataTate(intPageNumberTate)
                        '審査会データ
                        .GinouShaMeibo.Sinseisya = ""
                        '審査会データ
                        ReDim .GinouShaMeibo.Hyou1Renban(iGyomax)
                        ReDim .GinouShaMeibo.Hyou1Shimei(iGyomax)
                        ReDim .GinouShaMeibo.Hyou1Seinengappi(iGyomax)
                        ReDim .GinouShaMeibo.Hyou1Hyoukabi(iGyomax)
                        '2018年度業種別審査基準
                        ReDim .GinouShaMeibo.Hyou1LevelUpOnOff(iGyomax)
                        '2018追加肯定文追加
                        ReDim .GinouShaMeibo.Hyou1KoujoOnOff(iGyomax)
                        ReDim .GinouShaMeibo.Hyou1Gijutushakbn(iGyomax)
                        '2018年度業種別審査基準
                        ReDim .GinouShaMeibo.Hyou1GinouLevel(iGyomax)
                        ReDim .GinouShaMeibo.Hyou1LevelupDate(iGyomax)
                        For i = 1 To iGyomax
                            .GinouShaMeibo.Hyou1Renban(i) = ""
                            .GinouShaMeibo.Hyou1Shimei(i) = ""
                            .GinouShaMeibo.Hyou1Seinengappi(i) = ""
                            .GinouShaMeibo.Hyou1Hyoukabi(i) = ""
                            '2018年度業種別審査基準
                            .GinouShaMeibo.Hyou1LevelUpOnOff(i) = ""
                            '2018追加肯定文追加
                            .GinouShaMeibo.Hyou1KoujoOnOff(i) = ""
                            .GinouShaMeibo.Hyou1Gijutushakbn(i) = ""
                            '2018年度業種別審査基準
                            .GinouShaMeibo.Hyou1GinouLevel(i) = ""
                            .GinouShaMeibo.Hyou1LevelupDate(i) = ""
                        Next
                        ' The three head counts start as "0（人）", so a page shows zero unless they
                        ' are later overwritten.
                        .GinouShaMeibo.Hyou1sumGinouSuu = "0（人）"

                        '2018年度業種別審査基準
                        .GinouShaMeibo.Hyou1sumLevelupSuu = "0（人）"

                        '2018肯定文追加
                        .GinouShaMeibo.Hyou1sumKoujoSuu = "0（人）"
                    End With

                    ' Called once per page after that page is prepared, passing the page number
                    ' and the page total.
                    SetData技能者名簿(j, iPagemax)
                Next
            End If

        Catch ex As Exception
            Throw ex
        Finally
            StruHanteiData = Nothing
        End Try

    End Sub

#End Region

End Class
