' Builds the portrait page records in PrintDataTate for the multi-page 注記表 notes, the
' related-party transaction tables, and the 兼業事業売上原価報告書 cost report, and groups the 工種 codes into
' pages for the 工種内訳 breakdown. Each GetData routine appends pages by raising intPageNumberTate,
' growing PrintDataTate, setting the page type and report file name through ChouhyouStruct, and
' blanking the page's fields; it then calls its SetData counterpart, which writes into the page at
' the current intPageNumberTate. SetData注記表0 fills a page that already exists and leaves
' IntSetedLastRow for GetData注記表1, so it must run first. All values are read from ShinsaData, and
' the 工種 pages accumulate in the shared KoushuCodeInPage array.
Imports System.Data.SqlServerCe
Imports Shinsa10ChouhyouLib.ChouhyouEnum
Imports Shinsa10ChouhyouLib.ChouhyouStruct
Imports Shinsa10ChouhyouLib.ClsReportCommon

Partial Public Class ChouhyouPrintOut

    'ダイアログ選択された値を保持する変数群
    '注記表用

    '施工高内訳（工事種類別完成工事高）用

#Region "注記表"
    ''' <summary>
    ''' 注記表1の編集
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData注記表0()

        Dim CS As New ChouhyouStruct

        Try
            ' The page is written in place, not appended, so the caller must already have created
            ' the record at intPageNumberTate and its HyouText array.
            Dim intpagenum As Integer = intPageNumberTate

            ' A ShinsaCode above zero is the test that 経営規模状況 data is registered; without it the
            ' dates and company name cannot be filled, so the routine throws instead.
            If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then

                Dim DataWareki As New BsCommon.WAREKI

                '開始日付
                PrintDataTate(intpagenum).TyuukiHyou0.KaishiDate _
                                    = "自 " + Set年月日空対応(ShinsaData.KeieiKiboJoukyou.KaishiDate, False)

                '終了日付
                PrintDataTate(intpagenum).TyuukiHyou0.SyuuryouDate _
                                    = "至 " + Set年月日空対応(ShinsaData.KeieiKiboJoukyou.SyuuryouDate, False)

                '会社名
                PrintDataTate(intpagenum).TyuukiHyou0.Kaisyamei = ShinsaData.KeieiKiboJoukyou.Syougou

                ' The first page holds at most 26 note rows in slots 0 to 25. Data注記表 is read
                ' 1-based, so row i+1 goes into slot i, and the loop stops early once IntDataRow
                ' rows are used.
                For i As Integer = 0 To 25
                    If i + 1 <= IntDataRow Then
                        PrintDataTate(intpagenum).TyuukiHyou0.HyouText(i) = Data注記表(i + 1).Text

                        ' IntSetedLastRow moves forward only on non-title rows. Example: with 30
                        ' rows where row 26 is a title and row 25 is not, it ends at 25, so the
                        ' trailing title is cleared below and repeated at the top of the next
                        ' page.
                        If Data注記表(i + 1).IsTitle = False Then
                            IntSetedLastRow = i + 1
                        End If
                    Else
                        Exit For
                    End If
                Next i

                ' Slots from IntSetedLastRow through 25 are cleared. These hold only title rows
                ' that follow the last body row, and GetData注記表1 prints them again on the
                ' continuation pages; when IntSetedLastRow is 26 nothing is cleared.
                Dim intJ As Integer = 25
                If intJ + 1 > IntSetedLastRow Then
                    For j As Integer = IntSetedLastRow To intJ
                        PrintDataTate(intpagenum).TyuukiHyou0.HyouText(j) = ""
                    Next j
                    Exit Sub
                End If
            Else
                '編集に必要なデータがない
                Throw New Exception("注記表を印刷する為に必要なデータが登録されていません。[経営事項審査申請入力]")
            End If

        Catch ex As Exception
            Throw ex
        Finally
            CS = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 注記表２のページデータ作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData注記表1()

        Dim CS As New ChouhyouStruct

        Try

            Const intPageRow As Integer = 35 '1ページあたりの行数
            Dim i As Integer

            ' The number of continuation pages is the ceiling of the rows still to print divided
            ' by 35. Example: IntDataRow 80 and IntSetedLastRow 25 leave 55 rows, Fix(55/35) is 1,
            ' and the remainder 20 adds one page, giving 2 pages.
            Dim intMOD1 As Integer = IntDataRow - IntSetedLastRow
            Dim intWork As Integer = Fix(intMOD1 / intPageRow)
            intWork += IIf(intMOD1 Mod intPageRow = 0, 0, 1)
            If intWork > 0 Then
                Dim intPage As Integer
                For intPage = 1 To intWork

                    ' Each page is appended to the end of PrintDataTate and keeps every earlier
                    ' page, because ReDim Preserve is used.
                    intPageNumberTate += 1
                    ReDim Preserve PrintDataTate(intPageNumberTate)

                    PrintDataTate(intPageNumberTate).Landscape = False
                    PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_TyuukiHyou1
                    PrintDataTate(intPageNumberTate).ReportFileName _
                                        = CS.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

                    With PrintDataTate(intPageNumberTate)

                        ' HyouText gets an upper bound of 35, but only slots 0 to 34 are blanked
                        ' and filled, which matches the 35 rows per page.
                        ReDim .TyuukiHyou1.HyouText(intPageRow)

                        For i = 0 To 34
                            PrintDataTate(intPageNumberTate).TyuukiHyou1.HyouText(i) = ""
                        Next
                    End With

                    ' SetData注記表1 writes to the page at intPageNumberTate, so it must be called
                    ' right after that page is appended and before the next one.
                    SetData注記表1(intPage)
                Next intPage
            End If


        Catch ex As Exception
            Throw ex
        Finally
            CS = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 注記表２のデータ作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData注記表1(ByVal iPageNo As Integer)

        Dim CS As New ChouhyouStruct

        Try
            Const intPageRow As Integer = 35 '1ページあたりの行数
            Dim intLine As Integer

            Dim intpagenum As Integer = intPageNumberTate

            ' intRow counts the note rows already printed before this page. Example:
            ' IntSetedLastRow 25 on page 2 gives 35 + 25 = 60, so slot 0 receives row 61.
            Dim intRow As Integer = (iPageNo - 1) * intPageRow + IntSetedLastRow
            For i = 0 To 34
                intLine = i + intRow + 1
                ' On the last page, the loop stops at the end of the data, and the remaining slots
                ' keep the blanks set by GetData注記表1.
                If intLine > IntDataRow Then
                    Exit For
                End If

                PrintDataTate(intpagenum).TyuukiHyou1.HyouText(i) = Data注記表(intLine).Text

            Next
        Catch ex As Exception
            Throw ex
        Finally
            CS = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 注記表２のページデータ作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData注記表2()

        Dim CS As New ChouhyouStruct

        Try
            Const intPageRow As Integer = 13 '1ページあたりの行数
            Dim i As Integer

            ' The page count uses the upper bound of TyukiTorihikiList with 13 rows per page.
            ' Example: an upper bound of 30 gives Fix(30/13) = 2 plus one page for the remainder
            ' 4, so 3 pages; SetData注記表2 then prints indices 0 to 29.
            Dim intMOD1 As Integer = UBound(ShinsaData.TyukiTorihikiList)
            Dim intWork As Integer = Fix(intMOD1 / intPageRow)
            intWork += IIf(intMOD1 Mod intPageRow = 0, 0, 1)
            If intWork > 0 Then
                Dim intPage As Integer
                For intPage = 1 To intWork

                    intPageNumberTate += 1
                    ReDim Preserve PrintDataTate(intPageNumberTate)

                    PrintDataTate(intPageNumberTate).Landscape = False
                    PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_TyuukiHyou2
                    PrintDataTate(intPageNumberTate).ReportFileName _
                                        = CS.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

                    With PrintDataTate(intPageNumberTate)

                        .TyuukiHyou2.Title = ""

                        ' Each column array gets an upper bound of 13 and is used 1-based, so rows
                        ' are slots 1 to 13 and slot 0 stays empty.
                        ReDim .TyuukiHyou2.HyouZokusei(intPageRow)
                        ReDim .TyuukiHyou2.HyouKaishamei(intPageRow)
                        ReDim .TyuukiHyou2.HyouGiketukenWariai(intPageRow)
                        ReDim .TyuukiHyou2.HyouKankeiNaiyou(intPageRow)
                        ReDim .TyuukiHyou2.HyouTorihikiNaiyou(intPageRow)
                        ReDim .TyuukiHyou2.HyouTorihikiKingaku(intPageRow)
                        ReDim .TyuukiHyou2.HyouKamoku(intPageRow)
                        ReDim .TyuukiHyou2.HyouKimatuZandaka(intPageRow)

                        For i = 1 To intPageRow
                            .TyuukiHyou2.HyouZokusei(i) = ""
                            .TyuukiHyou2.HyouKaishamei(i) = ""
                            .TyuukiHyou2.HyouGiketukenWariai(i) = ""
                            .TyuukiHyou2.HyouKankeiNaiyou(i) = ""
                            .TyuukiHyou2.HyouTorihikiNaiyou(i) = ""
                            .TyuukiHyou2.HyouTorihikiKingaku(i) = ""
                            .TyuukiHyou2.HyouKamoku(i) = ""
                            .TyuukiHyou2.HyouKimatuZandaka(i) = ""
                        Next

                    End With

                    SetData注記表2(intPage)
                Next intPage
            End If


        Catch ex As Exception
            Throw ex
        Finally
            CS = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 注記表２ページデータ作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData注記表2(ByVal iPageNo As Integer)

        Const intPageRow As Integer = 13 '1ページあたりの行数

        Try
            Dim intpagenum As Integer = intPageNumberTate

            '年月日（注記表２と統一）
            PrintDataTate(intpagenum).TyuukiHyou2.Title = _
                Title1000 + vbCrLf + Title1010
            ' Row i of page iPageNo maps to list index (i-1)+(iPageNo-1)*13; for example, page 2,
            ' row 1 reads index 13.
            For i As Integer = 1 To intPageRow
                Dim intBase As Integer = i - 1 + (iPageNo - 1) * intPageRow
                ' Reading stops once the index reaches the list's upper bound. This uses the same
                ' limit that GetData注記表2 used to count pages, so the last page is only partly
                ' filled.
                If intBase >= UBound(ShinsaData.TyukiTorihikiList) Then
                    Exit For
                End If
                PrintDataTate(intpagenum).TyuukiHyou2.HyouZokusei(i) = ShinsaData.TyukiTorihikiList(intBase).Zokusei
                PrintDataTate(intpagenum).TyuukiHyou2.HyouKaishamei(i) = ShinsaData.TyukiTorihikiList(intBase).Meisyou
                PrintDataTate(intpagenum).TyuukiHyou2.HyouGiketukenWariai(i) = ShinsaData.TyukiTorihikiList(intBase).Giketuken
                PrintDataTate(intpagenum).TyuukiHyou2.HyouKankeiNaiyou(i) = ShinsaData.TyukiTorihikiList(intBase).KankeiNaiyou
                PrintDataTate(intpagenum).TyuukiHyou2.HyouTorihikiNaiyou(i) = ShinsaData.TyukiTorihikiList(intBase).TorihikiNaiyou
                ' Amounts are formatted by KanmaNum, while the text columns are copied as they
                ' are.
                PrintDataTate(intpagenum).TyuukiHyou2.HyouTorihikiKingaku(i) = KanmaNum(ShinsaData.TyukiTorihikiList(intBase).TorihikiKingaku, False)
                PrintDataTate(intpagenum).TyuukiHyou2.HyouKamoku(i) = ShinsaData.TyukiTorihikiList(intBase).Kamoku
                PrintDataTate(intpagenum).TyuukiHyou2.HyouKimatuZandaka(i) = KanmaNum(ShinsaData.TyukiTorihikiList(intBase).KimatuZandaka, False)
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' 注記表３のページデータ作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData注記表3()

        Dim CS As New ChouhyouStruct

        Try
            Const intPageRow As Integer = 22 '1ページあたりの行数
            Dim i As Integer

            ' This table reads the same TyukiTorihikiList as 注記表2 but fits 22 rows per page.
            ' Example: an upper bound of 30 gives Fix(30/22) = 1 plus one page for the remainder
            ' 8, so 2 pages.
            Dim intMOD1 As Integer = UBound(ShinsaData.TyukiTorihikiList)
            Dim intWork As Integer = Fix(intMOD1 / intPageRow)
            intWork += IIf(intMOD1 Mod intPageRow = 0, 0, 1)
            If intWork > 0 Then
                Dim intPage As Integer
                For intPage = 1 To intWork

                    intPageNumberTate += 1
                    ReDim Preserve PrintDataTate(intPageNumberTate)

                    PrintDataTate(intPageNumberTate).Landscape = False
                    PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_TyuukiHyou3
                    PrintDataTate(intPageNumberTate).ReportFileName _
                                        = CS.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

                    With PrintDataTate(intPageNumberTate)

                        .TyuukiHyou3.Title = ""

                        ' There are six columns, not eight: the transaction content and amount
                        ' columns of 注記表2 are absent here. The arrays are used 1-based, in slots 1
                        ' to 22.
                        ReDim .TyuukiHyou3.HyouZokusei(intPageRow)
                        ReDim .TyuukiHyou3.HyouKaishamei(intPageRow)
                        ReDim .TyuukiHyou3.HyouGiketukenWariai(intPageRow)
                        ReDim .TyuukiHyou3.HyouKankeiNaiyou(intPageRow)
                        ReDim .TyuukiHyou3.HyouKamoku(intPageRow)
                        ReDim .TyuukiHyou3.HyouKimatuZandaka(intPageRow)

                        For i = 1 To intPageRow
                            .TyuukiHyou3.HyouZokusei(i) = ""
                            .TyuukiHyou3.HyouKaishamei(i) = ""
                            .TyuukiHyou3.HyouGiketukenWariai(i) = ""
                            .TyuukiHyou3.HyouKankeiNaiyou(i) = ""
                            .TyuukiHyou3.HyouKamoku(i) = ""
                            .TyuukiHyou3.HyouKimatuZandaka(i) = ""
                        Next

                    End With

                    SetData注記表3(intPage)
                Next intPage
            End If


        Catch ex As Exception
            Throw ex
        Finally
            CS = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 注記表３のデータ作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData注記表3(ByVal iPageNo As Integer)

        Const intPageRow As Integer = 22 '1ページあたりの行数

        Try
            Dim intpagenum As Integer = intPageNumberTate

            '年月日（注記表３と統一）
            PrintDataTate(intpagenum).TyuukiHyou3.Title = _
                Title1000 + vbCrLf + Title1011
            For i As Integer = 1 To intPageRow
                ' Row i of page iPageNo maps to list index (i-1)+(iPageNo-1)*22; for example, page
                ' 2, row 1 reads index 22.
                Dim intBase As Integer = i - 1 + (iPageNo - 1) * intPageRow
                If intBase >= UBound(ShinsaData.TyukiTorihikiList) Then
                    Exit For
                End If
                PrintDataTate(intpagenum).TyuukiHyou3.HyouZokusei(i) = ShinsaData.TyukiTorihikiList(intBase).Zokusei
                PrintDataTate(intpagenum).TyuukiHyou3.HyouKaishamei(i) = ShinsaData.TyukiTorihikiList(intBase).Meisyou
                PrintDataTate(intpagenum).TyuukiHyou3.HyouGiketukenWariai(i) = ShinsaData.TyukiTorihikiList(intBase).Giketuken
                PrintDataTate(intpagenum).TyuukiHyou3.HyouKankeiNaiyou(i) = ShinsaData.TyukiTorihikiList(intBase).KankeiNaiyou
                PrintDataTate(intpagenum).TyuukiHyou3.HyouKamoku(i) = ShinsaData.TyukiTorihikiList(intBase).Kamoku
                PrintDataTate(intpagenum).TyuukiHyou3.HyouKimatuZandaka(i) = KanmaNum(ShinsaData.TyukiTorihikiList(intBase).KimatuZandaka, False)
            Next
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "兼業事業売上原価報告書"
    ''' <summary>兼業事業売上原価報告書のページ作成</summary>
    Private Sub GetData兼業事業売上原価報告書()

        Dim CS As New ChouhyouStruct

        Try
            ' Exactly one page is appended on every call, whether or not any cost data is
            ' registered. Fields with no data stay as the blanks set below.
            intPageNumberTate += 1
            ReDim Preserve PrintDataTate(intPageNumberTate)

            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KengyouJigyouUriageGenkaHoukokusho
            PrintDataTate(intPageNumberTate).ReportFileName _
                                = CS.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            With PrintDataTate(intPageNumberTate)
                .KengyouJigyouUriageGenkaHoukokusho.KaishiDate = ""
                .KengyouJigyouUriageGenkaHoukokusho.SyuuryouDate = ""
                .KengyouJigyouUriageGenkaHoukokusho.Kaisyamei = ""
                .KengyouJigyouUriageGenkaHoukokusho.KisyuTanaorosi = ""
                .KengyouJigyouUriageGenkaHoukokusho.ToukiShiire = ""
                .KengyouJigyouUriageGenkaHoukokusho.ToukiSeizouGenka1 = ""
                .KengyouJigyouUriageGenkaHoukokusho.Goukei = ""
                .KengyouJigyouUriageGenkaHoukokusho.KimatuTanaorosi = ""
                .KengyouJigyouUriageGenkaHoukokusho.KengyouUriageGenka = ""
                .KengyouJigyouUriageGenkaHoukokusho.Zairyouhi = ""
                .KengyouJigyouUriageGenkaHoukokusho.Roumuhi = ""
                .KengyouJigyouUriageGenkaHoukokusho.Keihi = ""
                .KengyouJigyouUriageGenkaHoukokusho.GaityuuKakouhi = ""
                .KengyouJigyouUriageGenkaHoukokusho.ToukiSouHiyou = ""
                .KengyouJigyouUriageGenkaHoukokusho.KisyuShikakari = ""
                .KengyouJigyouUriageGenkaHoukokusho.Kei = ""
                .KengyouJigyouUriageGenkaHoukokusho.KimatuShikakari = ""
                .KengyouJigyouUriageGenkaHoukokusho.ToukiSeizouGenka2 = ""

            End With

            ' SetData兼業事業売上原価報告書 fills the page that was just appended, because it also reads
            ' intPageNumberTate.
            SetData兼業事業売上原価報告書()

        Catch ex As Exception
            ' Unlike the 注記表 routines, which rethrow, a failure here is shown in a message box and
            ' page building goes on; the appended page stays in PrintDataTate.
            MsgBox(ex.Message, MsgBoxStyle.Information, AppName)
        Finally
            CS = Nothing
        End Try

    End Sub

    ''' <summary>兼業事業売上原価報告書の編集</summary>
    Private Sub SetData兼業事業売上原価報告書()

        Dim CS As New ChouhyouStruct

        Try
            Dim intpagenum As Integer = intPageNumberTate

            ' The dates and company name are filled only when 審査登録 data exists; otherwise these
            ' header fields keep their blank values.
            If ShinsaData.ShinsaTouroku.ShinsaCode > 0 Then     ' 03/12/08

                Dim DataWareki As New BsCommon.WAREKI

                ' When the 経営規模状況 period is registered, both dates come from it. Otherwise the
                ' start date comes from the three-argument empty overload and the end date from
                ' ShinsaTouroku.KessanDate.
                If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then

                    '開始日付
                    PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.KaishiDate _
                                        = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.KaishiDate, False)

                    '終了日付
                    PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.SyuuryouDate _
                                        = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.SyuuryouDate, False)

                Else                                        ' 03/12/08 決算月が、19990930などのデータの場合不具合対応
                    '開始日付
                    PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.KaishiDate _
                                        = Set年月日空対応("", "", "")

                    '終了日付
                    PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.SyuuryouDate _
                                        = Set年月日空対応(ShinsaData.ShinsaTouroku.KessanDate, True)

                End If


                '会社名
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.Kaisyamei = _
                                            ShinsaData.ShinsaTouroku.Syougou

            End If


            ' All fifteen amount fields are filled only when the cost report data is registered;
            ' otherwise the whole body stays blank. Each value goes through KanmaNum with True,
            ' not the False used by the 注記表 tables.
            If ShinsaData.KengyouUriageGenka.ShinsaCode > 0 Then


                '期首棚卸高
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.KisyuTanaorosi _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.KisyuTanaorosi, True)


                '当期商品仕入高
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.ToukiShiire _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.ToukiShiire, True)


                '当期製品製造原価（1)
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.ToukiSeizouGenka1 _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.ToukiSeizouGenka1, True)


                '計
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.Goukei _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.Goukei, True)


                '期末棚卸高
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.KimatuTanaorosi _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.KimatuTanaorosi, True)


                '兼業事業売上原価（1)
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.KengyouUriageGenka _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.KengyouUriageGenka, True)


                '材料費
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.Zairyouhi _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.Zairyouhi, True)


                '労務費
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.Roumuhi _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.Roumuhi, True)


                '経費
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.Keihi _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.Keihi, True)


                '外注加工費
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.GaityuuKakouhi _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.GaityuuKakouhi, True)


                '当期総製造費用
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.ToukiSouHiyou _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.ToukiSouHiyou, True)


                '期首仕掛品棚卸高
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.KisyuShikakari _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.KisyuShikakari, True)


                '計
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.Kei _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.Kei, True)


                '期末仕掛品棚卸高
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.KimatuShikakari _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.KimatuShikakari, True)


                '当期製品製造原価（2)
                PrintDataTate(intpagenum).KengyouJigyouUriageGenkaHoukokusho.ToukiSeizouGenka2 _
                    = KanmaNum(ShinsaData.KengyouUriageGenka.ToukiSeizouGenka2, True)


            End If

        Catch ex As Exception
            Throw ex
        Finally
            CS = Nothing
        End Try

    End Sub


#End Region
#Region "工種内訳"

    ''' <summary>
    ''' 指定工種をもつ完成工事のデータの位置検索
    ''' </summary>
    ''' <param name="intKousyuCode">工種コード</param>
    ''' <returns>完成工事のデータの位置
    ''' 該当なし-1</returns>
    ''' <remarks></remarks>
    Private Function Get完成工事の工種指定データPos(ByVal intKousyuCode As Integer) As Integer
        ' -1 is the result when no entry matches or when the scan throws.
        Get完成工事の工種指定データPos = -1

        Try
            Dim i As Integer
            ' The loop does not exit on a match, so when several entries share the code, the
            ' highest matching index in the scanned range is returned.
            For i = 0 To UBound(ShinsaData.KanseiKoujidakaList) - 1

                ' Only entries with ShinseiFlg 1 count as matches; an entry with the right code
                ' but another flag is skipped.
                If ShinsaData.KanseiKoujidakaList(i).KousyuCode = intKousyuCode _
                  AndAlso ShinsaData.KanseiKoujidakaList(i).ShinseiFlg = 1 Then
                    Get完成工事の工種指定データPos = i
                End If

            Next i

        Catch ex As Exception
        End Try

    End Function


    ''' <summary>
    ''' 指定工種をもつ完成工事のデータの位置検索
    ''' </summary>
    ''' <param name="strKousyuCode">工種コード(3文字)</param>
    ''' <returns>完成工事のデータの位置
    ''' 該当なし-1</returns>
    ''' <remarks></remarks>
    Private Function Get完成工事の工種指定データPos(ByVal strKousyuCode As String) As Integer

        ' The string overload hands the search to the integer overload, and any exception there
        ' leaves the result at -1.
        Get完成工事の工種指定データPos = -1
        Try
            Dim key As Integer
            key = cc.bsVal(strKousyuCode, 0)

            Get完成工事の工種指定データPos _
            = Get完成工事の工種指定データPos(key)

        Catch ex As Exception

        End Try


    End Function


    ''' <summary>
    ''' 指定工種をもつ元請完成工事のデータの位置検索
    ''' </summary>
    ''' <param name="intKousyuCode">工種コード</param>
    ''' <returns>完成工事のデータの位置
    ''' 該当なし-1</returns>
    ''' <remarks></remarks>
    Private Function Get元請完成工事の工種指定データPos(ByVal intKousyuCode As Integer) As Integer

        ' -1 is the result when no 元請 entry matches or when the scan throws.
        Get元請完成工事の工種指定データPos = -1
        Try
            Dim i As Integer
            ' As in the 完成工事 search, the loop keeps going after a match, so the last matching
            ' index in the scanned range wins, and only entries with ShinseiFlg 1 are counted.
            For i = 0 To UBound(ShinsaData.MotoukeKanseiKoujidakaList) - 1

                If ShinsaData.MotoukeKanseiKoujidakaList(i).KousyuCode = intKousyuCode _
                  AndAlso ShinsaData.MotoukeKanseiKoujidakaList(i).ShinseiFlg = 1 Then
                    Get元請完成工事の工種指定データPos = i

                End If
            Next i

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' 指定工種をもつ元請完成工事のデータの位置検索
    ''' </summary>
    ''' <param name="strKousyuCode">工種コード(3文字)</param>
    ''' <returns>元請完成工事のデータの位置
    ''' 該当なし-1</returns>
    ''' <remarks></remarks>
    Private Function Get元請完成工事の工種指定データPos(ByVal strKousyuCode As String) As Integer

        ' The string overload hands the search to the integer overload, and any exception there
        ' leaves the result at -1.
        Get元請完成工事の工種指定データPos = -1
        Try
            Dim key As Integer
            key = cc.bsVal(strKousyuCode, 0)
            Get元請完成工事の工種指定データPos = Get元請完成工事の工種指定データPos(key)

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>03/11/13 DB引数がおかしかったので変更（記述されている工事種類すべてを取り出すように変更）</summary>
    Private Sub GetData工事種類配列()


        '対象の配列
        Dim UTableData As New Cls工事種類別完成工事高

        Dim ZeroFlg As Integer = 0  '工事種類「0」(990)請負金額自社が含まれているか否か。1:Yes 

        Try
            ' Nothing is built unless the 工種 master loads; the master's order decides the order of
            ' the columns on the pages.
            If UTableData.GetKousyuMaster = True Then       '対象の読込み
                Dim intKoushuRow As Integer = 0               'カウント

                '参照する工事種類の配列
                Dim SubUdtKoushuCodeName() As StrucKoushuDataCodeName = {}

                'セット対象の数だけ繰り返し
                For i As Integer = 0 To UBound(UTableData.TableDataKousyuMaster) - 1

                    ' The master code is kept as a string so that the comparisons with "970",
                    ' "980" and "999" below match on the exact text.
                    Dim KoushuCodeFromMas As String = UTableData.TableDataKousyuMaster(i).GyoshuCode

                    ' CDbl throws on a code that is not numeric. The empty Catch then ends the
                    ' routine before the paging loop, so no pages are added.
                    If CDbl(KoushuCodeFromMas) <> 990 Then

                        ' A code is kept only if it has an entry with ShinseiFlg 1 in the
                        ' completed-work list or in the 元請 list.
                        Dim Pos As Integer = Get完成工事の工種指定データPos(KoushuCodeFromMas)
                        Dim PosMoto As Integer = Get元請完成工事の工種指定データPos(KoushuCodeFromMas)

                        ' 見出し970は、990を減じた後に合算されるので、配列から除外する。
                        If (Pos >= 0 Or PosMoto >= 0 Or KoushuCodeFromMas = "990") _
                            And KoushuCodeFromMas <> "970" Then

                            ' 999 is never placed in a column.
                            If KoushuCodeFromMas <> "999" And KoushuCodeFromMas <> "990" _
                            Or (KoushuCodeFromMas = "990" And ZeroFlg = 1) Then     ' ZeroFlg 工事種類「0」990請負金額自社
                                ' SubUdtKoushuCodeName is used 1-based, so its first code sits in
                                ' slot 1 and slot 0 is left empty; intKoushuRow is the count of
                                ' codes collected.
                                intKoushuRow += 1
                                ReDim Preserve SubUdtKoushuCodeName(intKoushuRow)

                                If KoushuCodeFromMas = "990" Then
                                Else
                                    SubUdtKoushuCodeName(intKoushuRow).KoushuCode = KoushuCodeFromMas
                                    SubUdtKoushuCodeName(intKoushuRow).KoushuName = UTableData.TableDataKousyuMaster(i).GyoshuName

                                End If
                            End If

                            If KoushuCodeFromMas = "050" Or KoushuCodeFromMas = "290" Then
                                ZeroFlg = 1
                            End If
                        End If
                    End If
                Next i

                Dim intPos As Integer = 0
                Dim j As Integer
                ' The collected codes are grouped into pages: up to four ordinary codes go in
                ' Koushu(1) to Koushu(4), and 980 always goes in Koushu(5).
                Do While intPos < intKoushuRow

                    ' KoushuCodeInPageNo and KoushuCodeInPage are shared fields that are extended
                    ' here, not reset, so each call adds pages after any made earlier.
                    KoushuCodeInPageNo += 1
                    ReDim Preserve KoushuCodeInPage(KoushuCodeInPageNo)

                    ' Koushu gets an upper bound of 5 and is used 1-based; slots 1 to 5 are
                    ' blanked so that unused columns print empty.
                    ReDim KoushuCodeInPage(KoushuCodeInPageNo).Koushu(5)

                    For j = 1 To 5
                        KoushuCodeInPage(KoushuCodeInPageNo).Koushu(j).KoushuCode = ""
                        KoushuCodeInPage(KoushuCodeInPageNo).Koushu(j).KoushuName = ""
                    Next j

                    For j = 1 To 4
                        intPos += 1
                        If intPos <= intKoushuRow Then
                            ' If 980 is among the four codes taken, it goes to slot 5 and its own
                            ' column stays blank. Example: A, B, 980, C, D gives page 1 with A, B,
                            ' blank, C and 980 in slot 5, and page 2 with D.
                            Select Case SubUdtKoushuCodeName(intPos).KoushuCode
                                Case "980"
                                    KoushuCodeInPage(KoushuCodeInPageNo).Koushu(5) = SubUdtKoushuCodeName(intPos)
                                Case Else
                                    KoushuCodeInPage(KoushuCodeInPageNo).Koushu(j) = SubUdtKoushuCodeName(intPos)
                            End Select
                        End If
                    Next j

                    ' When 980 comes right after a full group of four, it is pulled onto this
                    ' page's slot 5 instead of starting a page alone. Example: A, B, C, D, 980, E
                    ' gives page 1 with A to D plus 980, and page 2 with E.
                    If intPos + 1 <= intKoushuRow AndAlso SubUdtKoushuCodeName(intPos + 1).KoushuCode = "980" Then

                        intPos += 1
                        KoushuCodeInPage(KoushuCodeInPageNo).Koushu(5) = SubUdtKoushuCodeName(intPos)
                    End If

                Loop

            End If

        Catch

        Finally
            UTableData = Nothing

        End Try

    End Sub


#End Region

End Class
