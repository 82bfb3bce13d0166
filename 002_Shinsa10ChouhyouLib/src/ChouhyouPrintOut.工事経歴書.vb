' Lays out the 工事経歴書 records as 13-row landscape pages grouped by work type, copies those pages
' into the landscape print list, and appends one blank portrait page for the converted financial
' statements. GetData工事経歴書DataToPage walks ShinsaData.KoujiKeirekiList in order. It opens a page
' whenever the work type changes or row 13 is passed, writes one row per record, and adds
' completed work to the subtotal. When a work type ends, its その他 row, the page subtotal and the
' type total are written to the current page. The helpers share IntKoujiRirekiPageNo,
' IntRowInPage, Bool未成工事 and the KoujiRireki小計/合計 accumulators, so they depend on the call order
' the loop uses.
Imports RevInfo
Imports BaseReport

Partial Public Class ChouhyouPrintOut

#Region "工事経歴書"
    ''' <summary>
    ''' Appends a new layout page and takes its work type from record intRec, so a page opened on
    ''' overflow carries the same type as the rows before it. Pages are used from index 1
    ''' (GetData工事経歴書 reads 1 to IntKoujiRirekiPageNo). Table1 is sized 13 and used from 1 to 13.
    ''' Errors are swallowed, which leaves a partly filled page.
    ''' </summary>
    Private Sub InitPageDataKoujiRireki(ByVal intRec As Integer)
        Dim cls As New Cls工事経歴書

        Try
            IntKoujiRirekiPageNo = IntKoujiRirekiPageNo + 1
            ReDim Preserve PageDataKoujiRireki(IntKoujiRirekiPageNo)
            ReDim PageDataKoujiRireki(IntKoujiRirekiPageNo).Table1(13)
            With PageDataKoujiRireki(IntKoujiRirekiPageNo)
                .Zeikomi = ""
                .Zeinuki = ""
                .Uchi1 = ""
                .Uchi2 = ""
                .Uchi3 = ""

                'ページ初期化
                If ShinsaData.ShinsaTouroku.ShinsaCode > 0 Then
                    If ShinsaData.ShinsaTouroku.ZeiKubun = 1 Then
                        .Zeikomi = "○"
                    Else
                        .Zeinuki = "○"
                    End If
                End If
                .KoushuCode = ShinsaData.KoujiKeirekiList(intRec).KousyuCode
                .KoushuName = Get工種名2桁から(.KoushuCode)
                ' Code 99 gets a fixed name here instead of the one from the two-digit lookup.
                If .KoushuCode = 99 Then .KoushuName = "とび・土工・ｺﾝｸﾘｰﾄ・解体"

                If ShinsaData.KoujiKeirekiList(intRec).KeirekiNo > 0 Then '工事経歴件数ゼロ件のものがある
                    For ibf As Integer = 1 To 13
                        .Table1(ibf) = cls.ClearTableData()
                    Next
                    .Table2 = cls.ClearGoukeiData()
                    .Table3 = cls.ClearGoukeiData()
                Else
                    ' A record with KeirekiNo 0 stands for a work type with no history: the page
                    ' shows "該当無し" in row 1 and zero subtotals, and Table3 stays blank until
                    ' Set工事経歴合計 fills it.
                    For ibf As Integer = 1 To 13
                        .Table1(ibf) = cls.ClearTableData()
                    Next
                    .Table1(1).Koujimei = "該当無し"
                    .Table2.Kensuu = "0"
                    .Table2.UkeoiKingaku = "0"
                    .Table2.KingakuUtiwake = "0"
                    .Table2.MotoukeKouji1 = "0"
                    .Table2.MotoukeKouji2 = "0"
                    .Table3 = cls.ClearGoukeiData()
                End If
                ' Both accumulators are reset on every new page, so the Table2 subtotal covers
                ' only the completed rows of this page, not the whole work type.
                KoujiRireki小計 = ClearKoujiRirekiGoukei()
                KoujiRireki合計 = ClearKoujiRirekiGoukei()
            End With

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes the その他 summary row into row 13 of the current page and adds its count and amounts to
    ''' the page subtotal. The lookup key is KoushuCode * 10, so code 5 searches entry 50. intRec is
    ''' used only for the negative check and to give an overflow page its work type.
    ''' </summary>
    Private Sub Set工事経歴その他行(ByVal KoushuCode As Integer, ByVal intRec As Integer)
        Dim ibfPos As Integer

        Try
            If intRec < 0 Then Exit Sub   'その他件数データがない場合

            ' The list must have an upper bound above 0; a list that holds only slot 0 is treated
            ' as having no その他 data.
            If UBound(ShinsaData.KoujiKeirekiSonotaList) > 0 Then
                ibfPos = Get工事経歴その他KoushuCodeToRecNo((KoushuCode * 10))
                If ibfPos >= 0 AndAlso ShinsaData.KoujiKeirekiSonotaList(ibfPos).SonotaKensu > 0 Then
                    ' The row always goes to row 13, so if row 13 is already taken, the current
                    ' page's subtotal is written and a fresh page of the same type is opened. The
                    ' fresh page resets the subtotal, so the その他 amounts then count only toward
                    ' the new page.
                    If IntRowInPage >= 13 Then  'その他件数がある時は２行使用する
                        Set工事経歴小計()
                        Call InitPageDataKoujiRireki(intRec)
                    End If
                    With PageDataKoujiRireki(IntKoujiRirekiPageNo)
                        With .Table1(13)
                            .Koujimei = "その他"
                            .Koujigenba = Format(ShinsaData.KoujiKeirekiSonotaList(ibfPos).SonotaKensu, "#,##0") & "件"
                            .UkeoiKingaku = Format(ShinsaData.KoujiKeirekiSonotaList(ibfPos).SonotaUkeoi, "#,##0")
                            .KingakuUtiwake = Format(ShinsaData.KoujiKeirekiSonotaList(ibfPos).SonotaUtiwake, "#,##0")
                        End With
                    End With
                    ' The Motouke figures are added to the subtotal but are not shown on the row;
                    ' the caller then writes them into Table2 through Set工事経歴小計.
                    KoujiRireki小計.Kensuu = KoujiRireki小計.Kensuu + ShinsaData.KoujiKeirekiSonotaList(ibfPos).SonotaKensu
                    KoujiRireki小計.Ukeoi = KoujiRireki小計.Ukeoi + ShinsaData.KoujiKeirekiSonotaList(ibfPos).SonotaUkeoi
                    KoujiRireki小計.UkeoiUtiwake = KoujiRireki小計.UkeoiUtiwake + ShinsaData.KoujiKeirekiSonotaList(ibfPos).SonotaUtiwake
                    KoujiRireki小計.Motouke = KoujiRireki小計.Motouke + ShinsaData.KoujiKeirekiSonotaList(ibfPos).SonotaMotouke
                    KoujiRireki小計.MotoukeUtiwake = KoujiRireki小計.MotoukeUtiwake + ShinsaData.KoujiKeirekiSonotaList(ibfPos).SonotaMotoUtiwake
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Formats the running subtotal with thousands separators into Table2 of the page being built,
    ''' so 1234567 becomes "1,234,567". The main loop calls this before advancing each row, so a
    ''' full page already has its subtotal when the next page is opened.
    ''' </summary>
    Private Sub Set工事経歴小計()

        Try
            With PageDataKoujiRireki(IntKoujiRirekiPageNo)
                .Table2.Kensuu = Format(KoujiRireki小計.Kensuu, "#,##0")
                .Table2.UkeoiKingaku = Format(KoujiRireki小計.Ukeoi, "#,##0")
                .Table2.KingakuUtiwake = Format(KoujiRireki小計.UkeoiUtiwake, "#,##0")
                .Table2.MotoukeKouji1 = Format(KoujiRireki小計.Motouke, "#,##0")
                .Table2.MotoukeKouji2 = Format(KoujiRireki小計.MotoukeUtiwake, "#,##0")
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills Table3 with the work type's total, taken from the registered summary lists rather than
    ''' summed from the printed rows. The count comes from the その他 entry's Kensu. The contract
    ''' amount prefers the completed-works designation entry for KoushuCode*10, with its breakdown
    ''' from entry 11, 51 or 111 for codes 1, 5 and 11; other codes get a breakdown of 0. For
    ''' example, code 5 looks up 50 for the amount and 51 for the breakdown.
    ''' </summary>
    Private Sub Set工事経歴合計(ByVal KoushuCode As Integer)
        Dim ibf工種 As Integer = 0
        Dim ibfPos As Integer

        Try
            '<<< 内職は完成工事高がほとんどだから、完成工事高指定データが見つかれば、これにすればよかろう
            ibfPos = 0
            ibf工種 = KoushuCode * 10
            ibfPos = Get工事経歴その他KoushuCodeToRecNo(ibf工種)
            If ibfPos >= 0 Then KoujiRireki合計.Kensuu = ShinsaData.KoujiKeirekiSonotaList(ibfPos).Kensu '件数はその他に保存してある

            ibfPos = Get完成工事の工種指定データPos(ibf工種)
            If ibfPos >= 0 Then
                KoujiRireki合計.Ukeoi = ShinsaData.KanseiKoujidakaList(ibfPos).Kijun
                ' The breakdown is set to 0 before the lookup, so a missing sub-entry prints 0
                ' instead of a stale value.
                KoujiRireki合計.UkeoiUtiwake = 0
                Select Case KoushuCode
                    Case 1 '土木工事
                        ibfPos = Get完成工事の工種指定データPos(11)
                    Case 5
                        ibfPos = Get完成工事の工種指定データPos(51)
                    Case 11
                        ibfPos = Get完成工事の工種指定データPos(111)
                    Case Else
                        ibfPos = -1
                End Select
                If ibfPos >= 0 Then KoujiRireki合計.UkeoiUtiwake = ShinsaData.KanseiKoujidakaList(ibfPos).Kijun
            Else
                ' When no designation entry exists, the amount and the breakdown both come from
                ' the history total list entry under the same key. If that entry is also missing,
                ' the accumulator keeps its previous values.
                ibfPos = Get工事経歴合計KoushuCodeToRecNo(ibf工種)
                If ibfPos >= 0 Then
                    KoujiRireki合計.Ukeoi = ShinsaData.KoujiKeirekiGoukeiList(ibfPos).GoukeiUkeoi
                    KoujiRireki合計.UkeoiUtiwake = ShinsaData.KoujiKeirekiGoukeiList(ibfPos).GoukeiUtiwake
                End If
            End If

            ' The prime-contract figures are resolved separately from the amount branch above, so
            ' one can come from a designation list while the other comes from the total list.
            ibfPos = Get元請完成工事の工種指定データPos(ibf工種)
            If ibfPos >= 0 Then
                KoujiRireki合計.Motouke = ShinsaData.MotoukeKanseiKoujidakaList(ibfPos).Kijun
                KoujiRireki合計.MotoukeUtiwake = 0
                Select Case KoushuCode
                    Case 1 '土木工事
                        ibfPos = Get元請完成工事の工種指定データPos(11)
                    Case 5
                        ibfPos = Get元請完成工事の工種指定データPos(51)
                    Case 11
                        ibfPos = Get元請完成工事の工種指定データPos(111)
                    Case Else
                        ibfPos = -1
                End Select
                If ibfPos >= 0 Then KoujiRireki合計.MotoukeUtiwake = ShinsaData.MotoukeKanseiKoujidakaList(ibfPos).Kijun
            Else
                ibfPos = Get工事経歴合計KoushuCodeToRecNo(ibf工種)
                If ibfPos >= 0 Then
                    KoujiRireki合計.Motouke = ShinsaData.KoujiKeirekiGoukeiList(ibfPos).GoukeiMotouke
                    KoujiRireki合計.MotoukeUtiwake = ShinsaData.KoujiKeirekiGoukeiList(ibfPos).GoukeiMotoUtiwake
                End If
            End If

            With PageDataKoujiRireki(IntKoujiRirekiPageNo)
                .Table3.Kensuu = Format(KoujiRireki合計.Kensuu, "#,##0")
                .Table3.UkeoiKingaku = Format(KoujiRireki合計.Ukeoi, "#,##0")
                .Table3.KingakuUtiwake = Format(KoujiRireki合計.UkeoiUtiwake, "#,##0")
                .Table3.MotoukeKouji1 = Format(KoujiRireki合計.Motouke, "#,##0")
                .Table3.MotoukeKouji2 = Format(KoujiRireki合計.MotoukeUtiwake, "#,##0")
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes a "主な未成工事" heading into the current row before an unfinished record (KanseiMisei 2).
    ''' The record itself then moves to the next row, and a new page opens if row 13 is passed. The
    ''' function returns True for any unfinished record and False otherwise. Because the caller
    ''' stores the result in Bool未成工事, the heading appears once per run of consecutive unfinished
    ''' records and appears again after a completed record breaks the run.
    ''' </summary>
    Private Function Set工事経歴未成工事行(ByVal iRecNo As Integer) As Boolean
        Dim bolRet As Boolean = False

        Try
            Dim IBF As Integer = iRecNo
            With ShinsaData.KoujiKeirekiList(IBF)
                If .KanseiMisei = 2 And Bool未成工事 = False Then
                    bolRet = True
                    PageDataKoujiRireki(IntKoujiRirekiPageNo).Table1(IntRowInPage).ChuumonshaName = "　主な未成工事"
                    IntRowInPage = IntRowInPage + 1
                    If IntRowInPage > 13 Then
                        IntRowInPage = 1
                        Call InitPageDataKoujiRireki(IBF)
                    End If
                End If
                If .KanseiMisei = 2 And Bool未成工事 = True Then
                    bolRet = True
                End If
            End With
        Catch ex As Exception
        End Try
        Return bolRet
    End Function
    ''' <summary>
    ''' Writes one record into row IntRowInPage of the current page; a record with KeirekiNo 0
    ''' leaves the row blank. It also sets the page-level breakdown marks.
    ''' </summary>
    Private Sub Set工事経歴行(ByVal iRecNo As Integer)
        Dim IBF As Integer
        Dim IntRow As Integer
        Dim KoushuCode As Integer

        Try
            IBF = iRecNo
            IntRow = IntRowInPage
            KoushuCode = ShinsaData.KoujiKeirekiList(IBF).KousyuCode
            With PageDataKoujiRireki(IntKoujiRirekiPageNo)
                If ShinsaData.KoujiKeirekiList(IBF).KeirekiNo > 0 Then '件数データがある時にデータを代入する
                    With .Table1(IntRow)
                        .ChuumonshaName = ShinsaData.KoujiKeirekiList(IBF).Tyuumonsya
                        .MotoukeShitauke = Get元請下請名称(ShinsaData.KoujiKeirekiList(IBF).MotoShita)
                        .JV = IIf(ShinsaData.KoujiKeirekiList(IBF).JVKubun = 1, "JV", "")
                        .Koujimei = ShinsaData.KoujiKeirekiList(IBF).KoujiName
                        .Koujigenba = ShinsaData.KoujiKeirekiList(IBF).KoujiGenba
                        .HaitiGijutushaName = ShinsaData.KoujiKeirekiList(IBF).GijutusyaName
                        .HaitiGijutushaShunin = IIf(ShinsaData.KoujiKeirekiList(IBF).Syunin = 1, "レ", "")
                        .HaitiGijutushaKanri = IIf(ShinsaData.KoujiKeirekiList(IBF).kanri = 1, "レ", "")
                        ' When KoujiShinkouKijun is 1, the amount is shown in parentheses. If
                        ' KoujiUkeoiGaku is 0 or more, it is added on a second line, so 1200000
                        ' and 800000 give "(1,200,000)" then "800,000".
                        If ShinsaData.KoujiKeirekiList(IBF).KoujiShinkouKijun = 1 Then
                            .UkeoiKingaku = "(" & Format(ShinsaData.KoujiKeirekiList(IBF).UkeoiGaku, "#,##0") & ")"
                            If ShinsaData.KoujiKeirekiList(IBF).KoujiUkeoiGaku >= 0 Then
                                .UkeoiKingaku = .UkeoiKingaku & vbCrLf & Format(ShinsaData.KoujiKeirekiList(IBF).KoujiUkeoiGaku, "#,##0")
                            End If
                        Else
                            .UkeoiKingaku = Format(ShinsaData.KoujiKeirekiList(IBF).UkeoiGaku, "#,##0")
                        End If
                        ' The Uchi marks belong to the page, not the row, so one qualifying record
                        ' with code 1, 5 or 11 marks the whole page. Bool工事経歴書内訳チェック sets the mark
                        ' even when there is no breakdown amount.
                        If Bool工事経歴書内訳チェック = True Or ShinsaData.KoujiKeirekiList(IBF).Utiwake > 0 Then
                            Select Case KoushuCode
                                Case 1
                                    PageDataKoujiRireki(IntKoujiRirekiPageNo).Uchi1 = "○"
                                Case 5
                                    PageDataKoujiRireki(IntKoujiRirekiPageNo).Uchi2 = "○"
                                Case 11
                                    PageDataKoujiRireki(IntKoujiRirekiPageNo).Uchi3 = "○"
                            End Select
                        End If
                        ' Only codes 1, 5 and 11 get a breakdown value. A breakdown of 0 or less
                        ' prints "0" when Bool工事経歴書内訳ゼロ is set and is left blank otherwise.
                        If KoushuCode = 1 Or KoushuCode = 5 Or KoushuCode = 11 Then
                            If ShinsaData.KoujiKeirekiList(IBF).Utiwake > 0 Then
                                If ShinsaData.KoujiKeirekiList(IBF).KoujiShinkouKijun = 1 Then
                                    .KingakuUtiwake = "(" & Format(ShinsaData.KoujiKeirekiList(IBF).Utiwake, "#,##0") & ")"
                                Else
                                    .KingakuUtiwake = Format(ShinsaData.KoujiKeirekiList(IBF).Utiwake, "#,##0")
                                End If
                            ElseIf Bool工事経歴書内訳ゼロ = True Then
                                .KingakuUtiwake = "0"
                            End If
                        End If
                        ' The start and completion dates are shown as the str年月 value returned by
                        ' cc.bsWAREKI.
                        .Chakkoubi = cc.bsWAREKI(ShinsaData.KoujiKeirekiList(IBF).TyakkouDate).str年月
                        .Kanseibi = cc.bsWAREKI(ShinsaData.KoujiKeirekiList(IBF).KanseiDate).str年月
                    End With
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Closes out a work type in a fixed order: the その他 row, then the page subtotal, then the type
    ''' total. The その他 row may open a new page and adds to the subtotal, so Set工事経歴小計 must run after
    ''' it. The method gets the loop index at the type change and steps back one to the record
    ''' before it; an index of 0 stays at 0.
    ''' </summary>
    Private Sub Set工種の後始末(ByVal KoushuCode As Integer, ByVal intRecNo As Integer)
        Dim intRec As Integer = -1
        If intRecNo > 0 Then
            intRec = intRecNo - 1
        Else
            intRec = 0
        End If
        Set工事経歴その他行(KoushuCode, intRec)
        Set工事経歴小計()
        Set工事経歴合計(KoushuCode)
    End Sub
    ''' <summary>
    ''' Runs the main layout loop over indexes 0 to UBound-1, so the top slot of the list is never
    ''' read. Nothing runs when the upper bound is 0.
    ''' </summary>
    Private Sub GetData工事経歴書DataToPage()
        Dim cls As New Cls工事経歴書
        Dim ibf As Integer
        Dim ibfPrevKousyu As Integer
        Dim ibfUpper As Integer

        Try
            If UBound(ShinsaData.KoujiKeirekiList) > 0 Then
                ibfPrevKousyu = 0
                ibfUpper = UBound(ShinsaData.KoujiKeirekiList) - 1
                For ibf = 0 To ibfUpper  'データのある時
                    ' On the first record the previous code is 0, so the wrap-up runs once with
                    ' code 0 before any real type has a page. The unfinished-heading check is not
                    ' made for the first record of a type.
                    If ibfPrevKousyu <> ShinsaData.KoujiKeirekiList(ibf).KousyuCode Then
                        Set工種の後始末(ibfPrevKousyu, ibf)
                        IntRowInPage = 1
                        Call InitPageDataKoujiRireki(ibf)       '新しい工種になった時のページ開始初期化

                        ibfPrevKousyu = ShinsaData.KoujiKeirekiList(ibf).KousyuCode
                        Bool未成工事 = False
                    Else
                        ' For the same work type, the subtotal that includes the previous row is
                        ' written before the row advances. A page that fills up therefore has
                        ' Table2 set before the next page resets the accumulators.
                        Set工事経歴小計()
                        IntRowInPage = IntRowInPage + 1
                        If IntRowInPage > 13 Then
                            IntRowInPage = 1
                            Call InitPageDataKoujiRireki(ibf)   '新しい工種でなく今までの工種のページがあふれた時のページ開始初期化
                        End If
                        Bool未成工事 = Set工事経歴未成工事行(ibf)
                    End If
                    Call Set工事経歴行(ibf)


                    ' Only completed records (KanseiMisei 1) are added to the subtotal, and the
                    ' prime-contract sums take only records with MotoShita 1. For example,
                    ' completed rows of 300 (MotoShita 1) and 200 (other) give Ukeoi 500 and
                    ' Motouke 300.
                    If ShinsaData.KoujiKeirekiList(ibf).KanseiMisei = 1 Then
                        KoujiRireki小計.Kensuu = KoujiRireki小計.Kensuu + 1
                        KoujiRireki小計.Ukeoi = KoujiRireki小計.Ukeoi + ShinsaData.KoujiKeirekiList(ibf).UkeoiGaku
                        KoujiRireki小計.UkeoiUtiwake = KoujiRireki小計.UkeoiUtiwake + ShinsaData.KoujiKeirekiList(ibf).Utiwake
                        If ShinsaData.KoujiKeirekiList(ibf).MotoShita = 1 Then
                            KoujiRireki小計.Motouke = KoujiRireki小計.Motouke + ShinsaData.KoujiKeirekiList(ibf).UkeoiGaku
                            KoujiRireki小計.MotoukeUtiwake = KoujiRireki小計.MotoukeUtiwake + ShinsaData.KoujiKeirekiList(ibf).Utiwake
                        End If
                    End If
                Next
                ' The last work type has no following type change, so it is closed out here.
                Call Set工種の後始末(ibfPrevKousyu, UBound(ShinsaData.KoujiKeirekiList) - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds the layout, then appends one landscape print page to PrintDataYoko for each laid-out
    ''' page from 1 to IntKoujiRirekiPageNo. Unlike the layout helpers, this method rethrows errors
    ''' to its caller.
    ''' </summary>
    Private Sub GetData工事経歴書()
        Dim cls As New Cls工事経歴書
        Dim intPageTotal As Integer
        Dim ibf As Integer
        Dim ibf2 As Integer
        Try
            Call GetData工事経歴書DataToPage()
            intPageTotal = IntKoujiRirekiPageNo

            If intPageTotal > 0 Then
                For ibf = 1 To intPageTotal
                    intPageNumberYoko = intPageNumberYoko + 1
                    ReDim Preserve PrintDataYoko(intPageNumberYoko)
                    PrintDataYoko(intPageNumberYoko).Landscape = True
                    PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KoujiKeirekisho
                    PrintDataYoko(intPageNumberYoko).ReportFileName = cls.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)
                    ' Each field is blanked and Table1 is sized to 13 before SetData工事経歴書 runs,
                    ' because that copy assigns into Table1 by index.
                    With PrintDataYoko(intPageNumberYoko)
                        .KoujiKeirekisho.Kousyu = ""
                        .KoujiKeirekisho.Zeikomi = ""
                        .KoujiKeirekisho.Zeinuki = ""
                        .KoujiKeirekisho.Uchi1 = ""
                        .KoujiKeirekisho.Uchi2 = ""
                        .KoujiKeirekisho.Uchi3 = ""
                        ReDim .KoujiKeirekisho.Table1(13)
                        For ibf2 = 1 To 13
                            .KoujiKeirekisho.Table1(ibf2) = cls.ClearTableData()
                        Next
                        .KoujiKeirekisho.Table2 = cls.ClearGoukeiData()
                        .KoujiKeirekisho.Table3 = cls.ClearGoukeiData()
                    End With
                    Call SetData工事経歴書(ibf)
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            cls = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Copies laid-out page iPageNo into the most recently appended print page (intPageNumberYoko),
    ''' so it must be called right after that page is added. Rows 1 to 13 are copied.
    ''' </summary>
    Private Sub SetData工事経歴書(ByVal iPageNo As Integer)
        Dim cls As New Cls工事経歴書
        Dim ibfMax As Integer
        Dim ibf As Integer
        Try
            With PrintDataYoko(intPageNumberYoko)
                .KoujiKeirekisho.Kousyu = PageDataKoujiRireki(iPageNo).KoushuName
                .KoujiKeirekisho.Zeikomi = PageDataKoujiRireki(iPageNo).Zeikomi
                .KoujiKeirekisho.Zeinuki = PageDataKoujiRireki(iPageNo).Zeinuki
                .KoujiKeirekisho.Uchi1 = PageDataKoujiRireki(iPageNo).Uchi1
                .KoujiKeirekisho.Uchi2 = PageDataKoujiRireki(iPageNo).Uchi2
                .KoujiKeirekisho.Uchi3 = PageDataKoujiRireki(iPageNo).Uchi3
                ibfMax = 13
                For ibf = 1 To ibfMax
                    .KoujiKeirekisho.Table1(ibf) = PageDataKoujiRireki(iPageNo).Table1(ibf)
                Next
                .KoujiKeirekisho.Table2 = PageDataKoujiRireki(iPageNo).Table2
                .KoujiKeirekisho.Table3 = PageDataKoujiRireki(iPageNo).Table3
            End With
        Catch ex As Exception
            Throw ex
        Finally
            cls = Nothing
        End Try
    End Sub
#End Region
#Region "換算後の財務諸表"
    ''' <summary>
    ''' Appends one portrait page for the converted financial statements to PrintDataTate. It blanks
    ''' the header fields and the Uriage (9), Eigyou (24) and Keijou (9) rows, which are used from
    ''' index 1, before calling SetData換算後の財務諸表1. Any field not assigned afterwards stays an empty
    ''' string, and errors are rethrown.
    ''' </summary>
    Private Sub GetData換算後の財務諸表1()
        Dim cls As New ChouhyouStruct
        Try
            intPageNumberTate = intPageNumberTate + 1
            ReDim Preserve PrintDataTate(intPageNumberTate)
            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KansangonoZaimuShohyou1
            PrintDataTate(intPageNumberTate).ReportFileName = cls.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)
            With PrintDataTate(intPageNumberTate)
                .KansangonoZaimuShohyou1.ZenkiTukisuu = ""
                .KansangonoZaimuShohyou1.ZenkiKansanGaku = ""
                .KansangonoZaimuShohyou1.ToukiTukisuu = ""
                .KansangonoZaimuShohyou1.ToukiKansanGaku = ""
                .KansangonoZaimuShohyou1.Zen_Nen = ""
                .KansangonoZaimuShohyou1.Zen_Tuki = ""
                .KansangonoZaimuShohyou1.Nen = ""
                .KansangonoZaimuShohyou1.Tuki = ""
                ReDim .KansangonoZaimuShohyou1.Uriage(9)
                For i As Integer = 1 To 9
                    .KansangonoZaimuShohyou1.Uriage(i).ZenkiKessan = ""
                    .KansangonoZaimuShohyou1.Uriage(i).ZenkiKansanKirisute = ""
                    .KansangonoZaimuShohyou1.Uriage(i).ToukiKessan = ""
                    .KansangonoZaimuShohyou1.Uriage(i).KansanKekka = ""
                Next
                ReDim .KansangonoZaimuShohyou1.Eigyou(24)
                For i As Integer = 1 To 24
                    .KansangonoZaimuShohyou1.Eigyou(i).ZenkiKessan = ""
                    .KansangonoZaimuShohyou1.Eigyou(i).ZenkiKansanKirisute = ""
                    .KansangonoZaimuShohyou1.Eigyou(i).ToukiKessan = ""
                    .KansangonoZaimuShohyou1.Eigyou(i).KansanKekka = ""
                Next
                ReDim .KansangonoZaimuShohyou1.Keijou(9)
                For i As Integer = 1 To 9
                    .KansangonoZaimuShohyou1.Keijou(i).ZenkiKessan = ""
                    .KansangonoZaimuShohyou1.Keijou(i).ZenkiKansanKirisute = ""
                    .KansangonoZaimuShohyou1.Keijou(i).ToukiKessan = ""
                    .KansangonoZaimuShohyou1.Keijou(i).KansanKekka = ""
                Next
            End With
            Call SetData換算後の財務諸表1()
        Catch ex As Exception
            Throw ex
        Finally
            cls = Nothing
        End Try
    End Sub
#End Region

End Class
