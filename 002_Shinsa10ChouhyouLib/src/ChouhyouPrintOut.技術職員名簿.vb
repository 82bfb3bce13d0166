' Builds the portrait print pages for the technical staff roster (技術職員名簿) and its variants from
' ShinsaData.GijutusyaList, with 30 staff rows per page. Each GetData method first works out the
' page count from the list's upper bound. For every page it advances the shared intPageNumberTate
' counter, grows PrintDataTate, sets the report type and file, and sizes and blanks the row
' arrays. It then calls a SetData method that writes into PrintDataTate(intPageNumberTate) for
' that page number. SetData技術職員名簿 fills one page of the standard layout, skipping staff with no
' qualification code. It temporarily relabels category codes so that a person read on one page is
' not printed again, and restores the original codes on the last page.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic

Imports Shinsa16CalcLib

Partial Public Class ChouhyouPrintOut
    '*************************************************************************************
    '2021/12/16 一括印刷対応
    '*************************************************************************************
    '===========================
    '意見書︓技術職員名簿
    '2012/1/16 提案書
    '===========================

    Private Sub SetData技術職員名簿(ByVal iPageNo As Integer, ByVal iPagemax As Integer)
        ' Fills the current page slot PrintDataTate(intPageNumberTate) for page iPageNo of the
        ' standard roster. Rows are written at indices 1 to 30 with no ReDim here, so the caller
        ' must already have advanced intPageNumberTate and sized every GijutuShokuinMeibo row
        ' array to hold index 30. iPagemax must equal the final page number, or the category
        ' restoration at the end never runs.
        Dim objStruct As ChouhyouStruct
        Dim objTouroku As New DbTableShinsaTouroku
        ' The registration record is loaded by ShinsaCode only to get KessankiTo, the reference
        ' date for each person's age column.
        objTouroku.GetData(ShinsaCode)
        Dim dtKessankiTo As Date = objTouroku.DataShinsaTourokuData.KessankiTo
        objStruct = New ChouhyouStruct
        Try
            Dim strGijutusyaKbn, strShikakuCode1, strShikakuCode2 As String
            Dim strAry() As String
            Dim intCount, intLine, intRowMax, intIndex, intRow, intCnt As Integer

            strShikakuCode1 = ""
            strShikakuCode2 = ""
            strGijutusyaKbn = ""
            With PrintDataTate(intPageNumberTate)
                ' When the applicant option is on, the header gets the trade name, the caption and
                ' a line of 40 half-width spaces. Otherwise these header fields keep whatever the
                ' slot already holds.
                If Bool申請者技術職員名簿 Then
                    .GijutuShokuinMeibo.Sinseisya = ShinsaData.ShinsaTouroku.Syougou
                    .GijutuShokuinMeibo.SinseisyaTitle = "申請者"
                    .GijutuShokuinMeibo.TextLine = Set半角空白(40)
                End If
                ' The page number goes through cc.ConvNumberToStrAry with width 3 and pad "0", and
                ' elements 1 to 3 of the result fill the three page boxes. The conversion is
                ' repeated once for each box.
                .GijutuShokuinMeibo.Page1 = cc.ConvNumberToStrAry(iPageNo, 3, "0")(1)
                .GijutuShokuinMeibo.Page2 = cc.ConvNumberToStrAry(iPageNo, 3, "0")(2)
                .GijutuShokuinMeibo.Page3 = cc.ConvNumberToStrAry(iPageNo, 3, "0")(3)

                ' intLine is the count of printed rows plus one, so the scan stops once 30 rows
                ' are printed. intCount is the row slot on this page, from 1 to 30.
                intRowMax = 30
                strAry = New String() {}
                intCount = 0
                intLine = 1
                intIndex = 0
                ' intRow is only an offset from the page's first entry. Skipped staff do not
                ' advance intLine, so the scan can run past this page's nominal 30 entries into
                ' the next page's range. For example, page 2 starts at index 30; if two entries in
                ' 30..59 are skipped, indices 60 and 61 are also read to fill 30 rows.
                For intRow = 1 To UBound(ShinsaData.GijutusyaList)
                    If intLine > intRowMax Then
                        Exit For
                    End If
                    ' Only indices below UBound are read, so the entries in use are 0 to UBound-1.
                    ' An index at or past UBound leaves the row untouched.
                    intIndex = intRow - 1 + (iPageNo - 1) * intRowMax
                    If intIndex < UBound(ShinsaData.GijutusyaList) Then
                        strShikakuCode1 = ShinsaData.GijutusyaList(intIndex).ShikakuCode1
                        strShikakuCode2 = ShinsaData.GijutusyaList(intIndex).ShikakuCode2
                        strGijutusyaKbn = ShinsaData.GijutusyaList(intIndex).GijutusyaKbn
                        ' Only entries whose category is "", "0" or "2" are taken. Each taken
                        ' entry is relabelled "10" or "12" before the qualification test. An entry
                        ' already read on an earlier page, including one the scan overran into,
                        ' then fails this test later and is not printed twice.
                        If strGijutusyaKbn = "" Or strGijutusyaKbn = "0" Or strGijutusyaKbn = "2" Then
                            If strGijutusyaKbn = "" Or strGijutusyaKbn = "0" Then
                                ShinsaData.GijutusyaList(intIndex).GijutusyaKbn = "10"
                            End If
                            If strGijutusyaKbn = "2" Then
                                ShinsaData.GijutusyaList(intIndex).GijutusyaKbn = "12"
                            End If
                            ' Staff whose two qualification codes are each "-1", "0" or "" are
                            ' skipped without using a row. They stay relabelled, so later pages
                            ' skip them too.
                            If (strShikakuCode1 = "-1" Or strShikakuCode1 = "0" Or strShikakuCode1 = "") And (strShikakuCode2 = "-1" Or strShikakuCode2 = "0" Or strShikakuCode2 = "") Then
                                Continue For
                            End If
                            intLine = intLine + 1
                            intCount = intCount + 1
                            ' The serial number runs on across pages: on page 2 the third printed
                            ' person gets (2-1)*30+3 = 33.
                            .GijutuShokuinMeibo.Hyou1Renban(intCount) = Format((iPageNo - 1) * intRowMax + intCount, "#")
                            .GijutuShokuinMeibo.Hyou1Shimei(intCount) = ShinsaData.GijutusyaList(intIndex).GijutusyaName
                            ' The ○ mark for ZenShinseikijunbi = 0 goes into Hyou2Maru in the
                            ' Kanto layout and into the new-entry column otherwise. The other
                            ' column is set to blank.
                            If Bool関東整備局版_技術職員名簿 Then
                                .GijutuShokuinMeibo.Hyou2Maru(intCount) = CStr(IIf(ShinsaData.GijutusyaList(intIndex).ZenShinseikijunbi = 0, "○", ""))
                                .GijutuShokuinMeibo.Hyou1ShinkiKeisai(intCount) = ""
                            Else
                                .GijutuShokuinMeibo.Hyou2Maru(intCount) = ""
                                .GijutuShokuinMeibo.Hyou1ShinkiKeisai(intCount) = CStr(IIf(ShinsaData.GijutusyaList(intIndex).ZenShinseikijunbi = 0, "○", ""))
                            End If
                            ' With the romanized era option the birthday uses strShortYMD from
                            ' cc.bsWAREKI; otherwise it uses str年月日.
                            If Bool年号ローマ字表記_技術職員名簿 Then
                                .GijutuShokuinMeibo.Hyou1Seinengappi(intCount) = cc.bsWAREKI(ShinsaData.GijutusyaList(intIndex).Birthday).strShortYMD
                            Else
                                .GijutuShokuinMeibo.Hyou1Seinengappi(intCount) = cc.bsWAREKI(ShinsaData.GijutusyaList(intIndex).Birthday).str年月日
                            End If
                            ' Age is worked out by CalcAge against the period end date loaded
                            ' above, not against today's date.
                            .GijutuShokuinMeibo.Hyou1ManNenrei(intCount) = CalcAge(dtKessankiTo, ShinsaData.GijutusyaList(intIndex).Birthday)
                            ' The first trade code, qualification and training columns are written
                            ' only when KousyuCode1 is positive; otherwise they keep their
                            ' previous contents. The trade code is split by ConvNumberToStrAry
                            ' with width 2 and pad "0", and elements 1 and 2 fill its two boxes.
                            If ShinsaData.GijutusyaList(intIndex).KousyuCode1 > 0 Then
                                strAry = cc.ConvNumberToStrAry(ShinsaData.GijutusyaList(intIndex).KousyuCode1, 2, "0")
                                .GijutuShokuinMeibo.Hyou1GyoushuCode1(intCount).Code1 = strAry(1)
                                .GijutuShokuinMeibo.Hyou1GyoushuCode1(intCount).Code2 = strAry(2)
                                ' The qualification code is split by ConvTextToStrAry into three
                                ' boxes unless it is "-1" or "0".
                                If Not ShinsaData.GijutusyaList(intIndex).ShikakuCode1 = "-1" And Not ShinsaData.GijutusyaList(intIndex).ShikakuCode1 = "0" Then
                                    strAry = cc.ConvTextToStrAry(ShinsaData.GijutusyaList(intIndex).ShikakuCode1, 3, False)
                                    .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intCount).Code1 = strAry(1)
                                    .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intCount).Code2 = strAry(2)
                                    .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intCount).Code3 = strAry(3)
                                End If
                                ' A training count of zero or less prints as KanmaNum(2, True)
                                ' instead of the stored value.
                                If ShinsaData.GijutusyaList(intIndex).Kousyuu1 > 0 Then
                                    .GijutuShokuinMeibo.Hyou1KoushuuJukou1(intCount) = KanmaNum(ShinsaData.GijutusyaList(intIndex).Kousyuu1, True)
                                Else
                                    .GijutuShokuinMeibo.Hyou1KoushuuJukou1(intCount) = KanmaNum(2, True)
                                End If
                            End If
                            ' The second set follows the same rules, keyed on KousyuCode2,
                            ' ShikakuCode2 and Kousyuu2.
                            If ShinsaData.GijutusyaList(intIndex).KousyuCode2 > 0 Then
                                strAry = cc.ConvNumberToStrAry(ShinsaData.GijutusyaList(intIndex).KousyuCode2, 2, "0")
                                .GijutuShokuinMeibo.Hyou1GyoushuCode2(intCount).Code1 = strAry(1)
                                .GijutuShokuinMeibo.Hyou1GyoushuCode2(intCount).Code2 = strAry(2)
                                If Not ShinsaData.GijutusyaList(intIndex).ShikakuCode2 = "-1" And Not ShinsaData.GijutusyaList(intIndex).ShikakuCode2 = "0" Then
                                    strAry = cc.ConvTextToStrAry(ShinsaData.GijutusyaList(intIndex).ShikakuCode2, 3, False)
                                    .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intCount).Code1 = strAry(1)
                                    .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intCount).Code2 = strAry(2)
                                    .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intCount).Code3 = strAry(3)
                                End If
                                If ShinsaData.GijutusyaList(intIndex).Kousyuu2 > 0 Then
                                    .GijutuShokuinMeibo.Hyou1KoushuuJukou2(intCount) = KanmaNum(ShinsaData.GijutusyaList(intIndex).Kousyuu2, True)
                                Else
                                    .GijutuShokuinMeibo.Hyou1KoushuuJukou2(intCount) = KanmaNum(2, True)
                                End If
                            End If
                            .GijutuShokuinMeibo.Hyou1KanriGijutushaShikakushaKoufuBangou(intCount) = ShinsaData.GijutusyaList(intIndex).KouhuNo
                            .GijutuShokuinMeibo.Hyou1GijutushakbnCPDptsLevelLevelupYMD(intCount) = ShinsaData.GijutusyaList(intIndex).KbnCPDLevel
                            .GijutuShokuinMeibo.Hyou1GijutushaCPDpts(intCount) = ShinsaData.GijutusyaList(intIndex).CPDpts
                            .GijutuShokuinMeibo.HyoujiKbn(intCount) = ShinsaData.GijutusyaList(intIndex).HyoujiKbn
                            ' The category written here is the relabelled value, "10" or "12",
                            ' because the relabel happened earlier in this iteration.
                            .GijutuShokuinMeibo.Hyou1Gijutushakbn(intCount) = ShinsaData.GijutusyaList(intIndex).GijutusyaKbn
                        End If
                    End If
                Next
            End With

            ' On the last page every "10" goes back to "0" and every "12" back to "2" across
            ' indices 0 to UBound-1, so ShinsaData ends with its original categories. This runs
            ' only when iPageNo equals iPagemax and nothing earlier in the method threw.
            If iPageNo = iPagemax Then
                For intCnt = 0 To UBound(ShinsaData.GijutusyaList) - 1
                    strGijutusyaKbn = ShinsaData.GijutusyaList(intCnt).GijutusyaKbn
                    If strGijutusyaKbn = "10" Then
                        ShinsaData.GijutusyaList(intCnt).GijutusyaKbn = "0"
                    End If
                    If strGijutusyaKbn = "12" Then
                        ShinsaData.GijutusyaList(intCnt).GijutusyaKbn = "2"
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            objStruct = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds every Shiga-layout roster page: one PrintDataTate slot per 30 entries, each blanked
    ''' and then filled by SetData滋賀県版_技術職員名簿.
    ''' </summary>
    Private Sub GetData滋賀県版_技術職員名簿()
        Dim objStruct As New ChouhyouStruct
        Try
            Dim intRowMax, intPageMax, intPage, intRow As Integer

            intRowMax = 30
            ' The page count is the ceiling of UBound/30. UBound 61 gives Fix(2.03) = 2, plus 1
            ' for the remainder 1, so 3 pages; UBound 60 gives exactly 2; UBound 0 gives 0, and no
            ' page is added.
            intPageMax = CInt(Fix(UBound(ShinsaData.GijutusyaList) / intRowMax))
            intPageMax = intPageMax + IIf(UBound(ShinsaData.GijutusyaList) Mod intRowMax = 0, 0, 1)
            If intPageMax > 0 Then
                For intPage = 1 To intPageMax
                    ' intPageNumberTate is class state shared by all the page builders. It is
                    ' advanced, and the array grown with Preserve so earlier pages survive, before
                    ' filling, because the fill method writes to PrintDataTate(intPageNumberTate).
                    intPageNumberTate = intPageNumberTate + 1
                    ReDim Preserve PrintDataTate(intPageNumberTate)
                    PrintDataTate(intPageNumberTate).Landscape = False
                    PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_GijutuShokuinMeiboShiga
                    ' The report file name is looked up from the report type, so the type has to
                    ' be set on the slot first.
                    PrintDataTate(intPageNumberTate).ReportFileName = objStruct.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)
                    With PrintDataTate(intPageNumberTate)
                        ' Header fields are blanked so they stay empty when the applicant option
                        ' is off and the fill method leaves them alone.
                        .GijutuShokuinMeibo.Sinseisya = ""
                        .GijutuShokuinMeibo.SinseisyaTitle = ""
                        .GijutuShokuinMeibo.TextLine = ""
                        .GijutuShokuinMeibo.Page1 = ""
                        .GijutuShokuinMeibo.Page2 = ""
                        .GijutuShokuinMeibo.Page3 = ""
                        ' Each column array is resized to upper bound 30 and slots 1 to 30 are set
                        ' to blank; slot 0 is not used. These are exactly the columns the Shiga
                        ' fill method writes, and rows after the last entry keep these blanks.
                        ReDim .GijutuShokuinMeibo.Hyou2Maru(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1Renban(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1Shimei(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1Seinengappi(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1GyoushuCode1(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1KoushuuJukou1(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1GyoushuCode2(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1KoushuuJukou2(intRowMax)
                        ReDim .GijutuShokuinMeibo.Hyou1KanriGijutushaShikakushaKoufuBangou(intRowMax)
                        For intRow = 1 To intRowMax
                            .GijutuShokuinMeibo.Hyou2Maru(intRow) = ""
                            .GijutuShokuinMeibo.Hyou1Renban(intRow) = ""
                            .GijutuShokuinMeibo.Hyou1Shimei(intRow) = ""
                            .GijutuShokuinMeibo.Hyou1Seinengappi(intRow) = ""
                            .GijutuShokuinMeibo.Hyou1GyoushuCode1(intRow).Code1 = ""
                            .GijutuShokuinMeibo.Hyou1GyoushuCode1(intRow).Code2 = ""
                            .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intRow).Code1 = ""
                            .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intRow).Code2 = ""
                            .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intRow).Code3 = ""
                            .GijutuShokuinMeibo.Hyou1KoushuuJukou1(intRow) = ""
                            .GijutuShokuinMeibo.Hyou1GyoushuCode2(intRow).Code1 = ""
                            .GijutuShokuinMeibo.Hyou1GyoushuCode2(intRow).Code2 = ""
                            .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intRow).Code1 = ""
                            .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intRow).Code2 = ""
                            .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intRow).Code3 = ""
                            .GijutuShokuinMeibo.Hyou1KoushuuJukou2(intRow) = ""
                            .GijutuShokuinMeibo.Hyou1KanriGijutushaShikakushaKoufuBangou(intRow) = ""
                        Next
                    End With
                    ' Passes the 1-based page number within this report, which sets both the entry
                    ' offset and the printed page boxes.
                    SetData滋賀県版_技術職員名簿(intPage)
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            objStruct = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the current Shiga slot for page iPageNo. It visits all 30 rows and uses entry index
    ''' (row-1)+(page-1)*30 directly, with no category filtering, no skipping and no age column.
    ''' </summary>
    Public Sub SetData滋賀県版_技術職員名簿(ByVal iPageNo As Integer)
        Dim objStruct As New ChouhyouStruct
        Try
            Dim strAry() As String
            Dim intRowMax, intIndex, intRow As Integer

            With PrintDataTate(intPageNumberTate)
                If Bool申請者技術職員名簿 Then
                    .GijutuShokuinMeibo.Sinseisya = ShinsaData.ShinsaTouroku.Syougou
                    .GijutuShokuinMeibo.SinseisyaTitle = "申請者"
                    .GijutuShokuinMeibo.TextLine = Set半角空白(40)
                End If
                .GijutuShokuinMeibo.Page1 = cc.ConvNumberToStrAry(iPageNo, 3, "0")(1)
                .GijutuShokuinMeibo.Page2 = cc.ConvNumberToStrAry(iPageNo, 3, "0")(2)
                .GijutuShokuinMeibo.Page3 = cc.ConvNumberToStrAry(iPageNo, 3, "0")(3)

                intRowMax = 30
                strAry = New String() {}
                ' Example: on page 2, row 5 reads index 34.
                For intRow = 1 To intRowMax
                    intIndex = intRow - 1 + (iPageNo - 1) * intRowMax
                    ' Only indices below UBound are printed. A row past that gets just its serial
                    ' number, so a partly filled last page still shows the numbers 1 to 30.
                    If intIndex < UBound(ShinsaData.GijutusyaList) Then
                        ' Under the Kanto option the ○ mark for ZenShinseikijunbi = 0 goes into
                        ' Hyou2Maru; otherwise that column is blank. This layout has no new-entry
                        ' column.
                        If Bool関東整備局版_技術職員名簿 Then
                            .GijutuShokuinMeibo.Hyou2Maru(intRow) = CStr(IIf(ShinsaData.GijutusyaList(intIndex).ZenShinseikijunbi = 0, "○", ""))
                        Else
                            .GijutuShokuinMeibo.Hyou2Maru(intRow) = ""
                        End If
                        ' The serial number restarts at 1 on each page, unlike the standard
                        ' layout, whose numbers carry on across pages.
                        .GijutuShokuinMeibo.Hyou1Renban(intRow) = Format(intRow, "#0")
                        .GijutuShokuinMeibo.Hyou1Shimei(intRow) = ShinsaData.GijutusyaList(intIndex).GijutusyaName
                        If Bool年号ローマ字表記_技術職員名簿 Then
                            .GijutuShokuinMeibo.Hyou1Seinengappi(intRow) = cc.bsWAREKI(ShinsaData.GijutusyaList(intIndex).Birthday).strShortYMD
                        Else
                            .GijutuShokuinMeibo.Hyou1Seinengappi(intRow) = cc.bsWAREKI(ShinsaData.GijutusyaList(intIndex).Birthday).str年月日
                        End If
                        ' The trade, qualification and training columns follow the same rules as
                        ' the standard layout. They are filled only for positive trade codes, the
                        ' qualification is skipped when it is "-1" or "0", and a training count of
                        ' zero or less prints as KanmaNum(2, True).
                        If ShinsaData.GijutusyaList(intIndex).KousyuCode1 > 0 Then
                            strAry = cc.ConvNumberToStrAry(ShinsaData.GijutusyaList(intIndex).KousyuCode1, 2, "0")
                            .GijutuShokuinMeibo.Hyou1GyoushuCode1(intRow).Code1 = strAry(1)
                            .GijutuShokuinMeibo.Hyou1GyoushuCode1(intRow).Code2 = strAry(2)
                            If Not ShinsaData.GijutusyaList(intIndex).ShikakuCode1 = "-1" And Not ShinsaData.GijutusyaList(intIndex).ShikakuCode1 = "0" Then
                                strAry = cc.ConvTextToStrAry(ShinsaData.GijutusyaList(intIndex).ShikakuCode1, 3, False)
                                .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intRow).Code1 = strAry(1)
                                .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intRow).Code2 = strAry(2)
                                .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(intRow).Code3 = strAry(3)
                            End If
                            If ShinsaData.GijutusyaList(intIndex).Kousyuu1 > 0 Then
                                .GijutuShokuinMeibo.Hyou1KoushuuJukou1(intRow) = KanmaNum(ShinsaData.GijutusyaList(intIndex).Kousyuu1, True)
                            Else
                                .GijutuShokuinMeibo.Hyou1KoushuuJukou1(intRow) = KanmaNum(2, True)
                            End If
                        End If
                        If ShinsaData.GijutusyaList(intIndex).KousyuCode2 > 0 Then
                            strAry = cc.ConvNumberToStrAry(ShinsaData.GijutusyaList(intIndex).KousyuCode2, 2, "0")
                            .GijutuShokuinMeibo.Hyou1GyoushuCode2(intRow).Code1 = strAry(1)
                            .GijutuShokuinMeibo.Hyou1GyoushuCode2(intRow).Code2 = strAry(2)
                            If Not ShinsaData.GijutusyaList(intIndex).ShikakuCode2 = "-1" And Not ShinsaData.GijutusyaList(intIndex).ShikakuCode2 = "0" Then
                                strAry = cc.ConvTextToStrAry(ShinsaData.GijutusyaList(intIndex).ShikakuCode2, 3, False)
                                .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intRow).Code1 = strAry(1)
                                .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intRow).Code2 = strAry(2)
                                .GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(intRow).Code3 = strAry(3)
                            End If
                            If ShinsaData.GijutusyaList(intIndex).Kousyuu2 > 0 Then
                                .GijutuShokuinMeibo.Hyou1KoushuuJukou2(intRow) = KanmaNum(ShinsaData.GijutusyaList(intIndex).Kousyuu2, True)
                            Else
                                .GijutuShokuinMeibo.Hyou1KoushuuJukou2(intRow) = KanmaNum(2, True)
                            End If
                        End If
                        .GijutuShokuinMeibo.Hyou1KanriGijutushaShikakushaKoufuBangou(intRow) = ShinsaData.GijutusyaList(intIndex).KouhuNo
                    Else
                        .GijutuShokuinMeibo.Hyou1Renban(intRow) = Format(intRow, "#0")
                    End If
                Next
            End With
        Catch ex As Exception
            Throw ex
        Finally
            objStruct = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds the detailed roster pages with the same page count and slot allocation as the Shiga
    ''' builder, but uses the GijutuShokuinMeiboShousai structure and the detailed report type.
    ''' </summary>
    Private Sub GetData技術職員名簿詳細()
        Dim objStruct As New ChouhyouStruct
        Try
            Dim intRowMax, intPageMax, intPage, intRow As Integer

            intRowMax = 30
            intPageMax = CInt(Fix(UBound(ShinsaData.GijutusyaList) / intRowMax))
            intPageMax = intPageMax + IIf(UBound(ShinsaData.GijutusyaList) Mod intRowMax = 0, 0, 1)
            If intPageMax > 0 Then
                For intPage = 1 To intPageMax
                    intPageNumberTate = intPageNumberTate + 1
                    ReDim Preserve PrintDataTate(intPageNumberTate)
                    PrintDataTate(intPageNumberTate).Landscape = False
                    PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_GijutuShokuinMeiboShousai
                    PrintDataTate(intPageNumberTate).ReportFileName = objStruct.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)
                    With PrintDataTate(intPageNumberTate)
                        .GijutuShokuinMeiboShousai.TextSinseisha = ""
                        .GijutuShokuinMeiboShousai.PageNo = ""
                        .GijutuShokuinMeiboShousai.TextDate = ""
                        ' Fourteen row arrays are sized to 30 and blanked. The trade and
                        ' qualification columns here are Code/Name pairs rather than split digit
                        ' boxes.
                        ReDim .GijutuShokuinMeiboShousai.Hyou1No(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1Renban(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1ShinkiKeisai(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1Shimei(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1Seinengappi(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1ManNenrei(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1Gyoushu1(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun1(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1KoushuuJukou1(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1Gyoushu2(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun2(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1KoushuuJukou2(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1KanriGijutushaShikakushaKoufuBangou(intRowMax)
                        ReDim .GijutuShokuinMeiboShousai.Hyou1GijutushakbnCPDptsLevelLevelupYMD(intRowMax)
                        For intRow = 1 To intRowMax
                            .GijutuShokuinMeiboShousai.Hyou1No(intRow) = ""
                            .GijutuShokuinMeiboShousai.Hyou1Renban(intRow) = ""
                            .GijutuShokuinMeiboShousai.Hyou1ShinkiKeisai(intRow) = ""
                            .GijutuShokuinMeiboShousai.Hyou1Shimei(intRow) = ""
                            .GijutuShokuinMeiboShousai.Hyou1Seinengappi(intRow) = ""
                            .GijutuShokuinMeiboShousai.Hyou1ManNenrei(intRow) = ""
                            .GijutuShokuinMeiboShousai.Hyou1Gyoushu1(intRow).Code = ""
                            .GijutuShokuinMeiboShousai.Hyou1Gyoushu1(intRow).Name = ""
                            .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun1(intRow).Code = ""
                            .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun1(intRow).Name = ""
                            .GijutuShokuinMeiboShousai.Hyou1KoushuuJukou1(intRow) = ""
                            .GijutuShokuinMeiboShousai.Hyou1Gyoushu2(intRow).Code = ""
                            .GijutuShokuinMeiboShousai.Hyou1Gyoushu2(intRow).Name = ""
                            .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun2(intRow).Code = ""
                            .GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun2(intRow).Name = ""
                            .GijutuShokuinMeiboShousai.Hyou1KoushuuJukou2(intRow) = ""
                            .GijutuShokuinMeiboShousai.Hyou1KanriGijutushaShikakushaKoufuBangou(intRow) = ""
                            .GijutuShokuinMeiboShousai.Hyou1GijutushakbnCPDptsLevelLevelupYMD(intRow) = ""
                        Next
                    End With
                    ' The slot at intPageNumberTate has just been prepared, and SetData技術職員名簿詳細
                    ' receives the page number for that slot.
                    SetData技術職員名簿詳細(intPage)
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            objStruct = Nothing
        End Try
    End Sub
End Class
