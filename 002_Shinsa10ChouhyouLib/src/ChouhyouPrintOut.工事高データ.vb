' Builds print data for two portrait report sections held in the shared PrintDataTate page array.
' Set工事高データ fills one row of the completed-construction table on the current page
' (intPageNumberTate): it looks up the work-type code in the completed-amount list and the
' prime-contract list, writes the current amount and a previous-period figure, and adds eligible
' rows to running class-level totals. The previous-period figure is the prior amount alone or,
' when Keisankijun is 2, the floored two-year average from calc2年平均, on which calc3年平均 also
' builds. GetData技術職員名簿 counts qualifying staff entries, appends one blank 30-row page per 30 of
' them, and has SetData技術職員名簿 fill each page.
Imports System.Data.SqlServerCe
Imports Shinsa10ChouhyouLib.ShinsaDBDataSetTableAdapters
Imports Shinsa16CalcLib

Partial Public Class ChouhyouPrintOut


#Region "工事データを設定する"
    ''' -------------------------------------------------------------------
    ''' <summary>
    '''     工事データを設定する </summary>
    ''' <param name="intRow">行</param>
    ''' <param name="KoushuData"></param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------
    Private Sub Set工事高データ(ByVal intRow As Integer, KoushuData As StrucKoushuDataCodeName) '工事高のデータをセット
        Dim i300KojiPos1 As Integer = 0
        Dim i300KojiPos2 As Integer = 0
        Dim i300KojiPos3 As Integer = 0
        Dim i980KojiPos2 As Integer = 0
        Dim i980KojiPos3 As Integer = 0
        Dim i980KojiPos4 As Integer = 0
        ' List positions returned by the lookups below; the later checks treat a negative value as
        ' "code not found" and skip that list.
        Dim iKojiPos1 As Integer
        Dim iMotoukeKojiPos1 As Integer

        Dim dZen3Nen As Double
        Dim lFinalGaku As Long
        Dim lTmp As Long
        Dim lTmp2 As Long
        Dim lMotoukeGaku As Long

        Try
            ' The row is written to whatever page intPageNumberTate points at, so the caller must
            ' already have allocated that page and a KoujiData slot for intRow.
            Dim intPage As Integer = intPageNumberTate
            ' Empty codes and "300" leave the row untouched. Because And evaluates both sides, a
            ' Nothing code throws on Length, and the empty Catch then skips the IntListPos
            ' increment too.
            If KoushuData.KoushuCode.Length > 0 And KoushuData.KoushuCode <> "300" Then

                ' Looked up separately in the completed list and the prime-contract list, since a
                ' code may exist in one and not the other.
                iKojiPos1 = Get完成工事の工種指定データPos(KoushuData.KoushuCode)

                iMotoukeKojiPos1 = Get元請完成工事の工種指定データPos(KoushuData.KoushuCode)

                If KoushuData.KoushuCode = "300" Then
                    iKojiPos1 = Get完成工事の工種指定データPos("980") + 1
                    iMotoukeKojiPos1 = Get元請完成工事の工種指定データPos("980") + 1

                    i300KojiPos1 = Get完成工事の工種指定データPos("050")
                    i300KojiPos2 = Get元請完成工事の工種指定データPos("050")
                    i300KojiPos3 = Get完成工事の工種指定データPos("290")
                    i980KojiPos2 = Get元請完成工事の工種指定データPos("290")
                    i980KojiPos3 = Get完成工事の工種指定データPos("970")
                    i980KojiPos4 = Get元請完成工事の工種指定データPos("970")
                End If
                ' For "980" the "970" entries are also located in both lists so that their amounts
                ' are folded into the 980 row below.
                If KoushuData.KoushuCode = "980" Then
                    i980KojiPos3 = Get完成工事の工種指定データPos("970")
                    i980KojiPos4 = Get元請完成工事の工種指定データPos("970")
                End If

                PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).GyousyuCode = _
                 cc.ConvTextToStrAry(KoushuData.KoushuCode, 3, False)

                ' Only one of the two name fields is set per row: a 6-character name goes to
                ' Kousyu1, a name of 5 or fewer characters to Kousyu2.
                If KoushuData.KoushuName.Length > 5 Then
                    PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).Kousyu1 = KoushuData.KoushuName
                Else
                    PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).Kousyu2 = KoushuData.KoushuName
                End If

                ' Accumulators are cleared here because the same variables are reused for the
                ' prime-contract list further down.
                lFinalGaku = 0
                lTmp = 0
                lTmp2 = 0
                dZen3Nen = 0.0
                lMotoukeGaku = 0

                If iKojiPos1 >= 0 Then

                    If KoushuData.KoushuCode = "300" Then
                        If i300KojiPos1 >= 0 Then
                            lFinalGaku = Me.ShinsaData.KanseiKoujidakaList(i300KojiPos1).Kijun
                            lTmp = Me.ShinsaData.KanseiKoujidakaList(i300KojiPos1).KijunMae
                            lTmp2 = Me.ShinsaData.KanseiKoujidakaList(i300KojiPos1).Tyokuzen3
                        End If
                        If i300KojiPos3 >= 0 Then
                            lFinalGaku += Me.ShinsaData.KanseiKoujidakaList(i300KojiPos3).Kijun
                            lTmp += Me.ShinsaData.KanseiKoujidakaList(i300KojiPos3).KijunMae
                            lTmp2 += Me.ShinsaData.KanseiKoujidakaList(i300KojiPos3).Tyokuzen3
                        End If
                        If i980KojiPos3 >= 0 Then
                            lFinalGaku += Me.ShinsaData.KanseiKoujidakaList(i980KojiPos3).Kijun
                            lTmp += Me.ShinsaData.KanseiKoujidakaList(i980KojiPos3).KijunMae
                            lTmp2 += Me.ShinsaData.KanseiKoujidakaList(i980KojiPos3).Tyokuzen3
                        End If
                    Else
                        ' Kijun becomes the current amount, KijunMae the prior amount and
                        ' Tyokuzen3 the one before it.
                        lFinalGaku = Me.ShinsaData.KanseiKoujidakaList(iKojiPos1).Kijun
                        lTmp = Me.ShinsaData.KanseiKoujidakaList(iKojiPos1).KijunMae
                        lTmp2 = Me.ShinsaData.KanseiKoujidakaList(iKojiPos1).Tyokuzen3
                        ' Example: a 980 entry with Kijun 1,000 plus a 970 entry with Kijun 200
                        ' prints 1,200 on the 980 row; KijunMae and Tyokuzen3 are summed the same
                        ' way.
                        If KoushuData.KoushuCode = "980" Then
                            If i980KojiPos3 >= 0 Then
                                lFinalGaku += Me.ShinsaData.KanseiKoujidakaList(i980KojiPos3).Kijun
                                lTmp += Me.ShinsaData.KanseiKoujidakaList(i980KojiPos3).KijunMae
                                lTmp2 += Me.ShinsaData.KanseiKoujidakaList(i980KojiPos3).Tyokuzen3
                            End If
                        End If
                    End If

                    ' Keisankijun 2 selects the two-year basis. Example: Tyokuzen3 101 and
                    ' KijunMae 200 give Floor(301 / 2) = 150 in ZenKouji, and both raw amounts are
                    ' also printed with thousands separators.
                    If Me.ShinsaData.ShinsaTouroku.Keisankijun = 2 Then

                        PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenKoujiGaku = _
                            Format(lTmp, "#,##0")

                        PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenzenKoujiGaku = _
                            Format(lTmp2, "#,##0")

                        dZen3Nen = calc2年平均(lTmp2, lTmp)

                        PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenKouji = _
                        cc.ConvNumberToStrAry(CLng(dZen3Nen), 10, "")

                        '特定10業種と業種コードが990、970以外なら加算
                        If KoushuData.KoushuCode <> "011" And KoushuData.KoushuCode <> "051" And KoushuData.KoushuCode <> "111" And KoushuData.KoushuCode <> "300" And KoushuData.KoushuCode <> "990" And KoushuData.KoushuCode <> "970" Then
                            ' lGoukeiZenKansei is shared class state that accumulates across every
                            ' row printed. dZen3Nen is already floored, so CLng adds a whole
                            ' number.
                            lGoukeiZenKansei = CLng(lGoukeiZenKansei + dZen3Nen)
                        End If

                    Else
                        ' On any other basis the prior amount is used as is, and the ZenKoujiGaku
                        ' and ZenzenKoujiGaku cells are not written.
                        dZen3Nen = lTmp

                        PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenKouji = _
                        cc.ConvNumberToStrAry(CLng(dZen3Nen), 10, "")

                        '特定10業種と業種コードが990、970以外なら加算
                        If KoushuData.KoushuCode <> "011" And KoushuData.KoushuCode <> "051" And KoushuData.KoushuCode <> "111" And KoushuData.KoushuCode <> "300" And KoushuData.KoushuCode <> "990" And KoushuData.KoushuCode <> "970" Then
                            lGoukeiZenKansei = CLng(lGoukeiZenKansei + dZen3Nen)
                        End If
                    End If

                    ' The current amount is printed the same way whatever Keisankijun is.
                    PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).Kouji = _
                         cc.ConvNumberToStrAry(lFinalGaku, 10, "")


                    '特定10業種と業種コードが990、970以外なら加算
                    If KoushuData.KoushuCode <> "011" And KoushuData.KoushuCode <> "051" And KoushuData.KoushuCode <> "111" And KoushuData.KoushuCode <> "300" And KoushuData.KoushuCode <> "990" And KoushuData.KoushuCode <> "970" Then
                        ' Codes 011, 051, 111, 300, 990 and 970 are kept out of the running
                        ' totals; every other found code is added.
                        lGoukeiKansei = lGoukeiKansei + lFinalGaku
                    End If

                End If

                ' dZen3Nen is not cleared because both branches below overwrite it before use.
                lFinalGaku = 0
                lTmp = 0
                lTmp2 = 0

                ' Repeats the completed-list logic against MotoukeKanseiKoujidakaList, writing the
                ' Motouke print cells and feeding lGoukeiMotoZenKansei and lGoukeiMotoKansei
                ' instead.
                If iMotoukeKojiPos1 >= 0 Then

                    If KoushuData.KoushuCode = "300" Then
                        If i300KojiPos2 >= 0 Then
                            lFinalGaku = Me.ShinsaData.MotoukeKanseiKoujidakaList(i300KojiPos2).Kijun
                            lTmp = Me.ShinsaData.MotoukeKanseiKoujidakaList(i300KojiPos2).KijunMae
                            lTmp2 = Me.ShinsaData.MotoukeKanseiKoujidakaList(i300KojiPos2).Tyokuzen3
                        End If
                        If i980KojiPos2 >= 0 Then
                            lFinalGaku += Me.ShinsaData.MotoukeKanseiKoujidakaList(i980KojiPos2).Kijun
                            lTmp += Me.ShinsaData.MotoukeKanseiKoujidakaList(i980KojiPos2).KijunMae
                            lTmp2 += Me.ShinsaData.MotoukeKanseiKoujidakaList(i980KojiPos2).Tyokuzen3
                        End If
                        ' The "970" entry is added to the 980 row for the prime-contract list as
                        ' well, as it is for the completed list.
                        If i980KojiPos4 >= 0 Then
                            lFinalGaku += Me.ShinsaData.MotoukeKanseiKoujidakaList(i980KojiPos4).Kijun
                            lTmp += Me.ShinsaData.MotoukeKanseiKoujidakaList(i980KojiPos4).KijunMae
                            lTmp2 += Me.ShinsaData.MotoukeKanseiKoujidakaList(i980KojiPos4).Tyokuzen3
                        End If
                    Else
                        lFinalGaku = Me.ShinsaData.MotoukeKanseiKoujidakaList(iMotoukeKojiPos1).Kijun
                        lTmp = Me.ShinsaData.MotoukeKanseiKoujidakaList(iMotoukeKojiPos1).KijunMae
                        lTmp2 = Me.ShinsaData.MotoukeKanseiKoujidakaList(iMotoukeKojiPos1).Tyokuzen3
                        If KoushuData.KoushuCode = "980" Then
                            If i980KojiPos4 >= 0 Then
                                lFinalGaku += Me.ShinsaData.MotoukeKanseiKoujidakaList(i980KojiPos4).Kijun
                                lTmp += Me.ShinsaData.MotoukeKanseiKoujidakaList(i980KojiPos4).KijunMae
                                lTmp2 += Me.ShinsaData.MotoukeKanseiKoujidakaList(i980KojiPos4).Tyokuzen3
                            End If
                        End If
                    End If

                    ' Same basis switch as for the completed list: 2 prints both raw prior amounts
                    ' and their floored average, anything else prints KijunMae alone.
                    If Me.ShinsaData.ShinsaTouroku.Keisankijun = 2 Then

                        PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenMotoukeKoujiGaku = _
                            Format(lTmp, "#,##0")

                        PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenzenMotoukeKoujiGaku = _
                            Format(lTmp2, "#,##0")

                        dZen3Nen = calc2年平均(lTmp2, lTmp)

                        PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenMotoukeKouji = _
                        cc.ConvNumberToStrAry(CLng(dZen3Nen), 10, "")

                        '特定10業種と業種コードが990、970以外なら加算
                        If KoushuData.KoushuCode <> "011" And KoushuData.KoushuCode <> "051" And KoushuData.KoushuCode <> "111" And KoushuData.KoushuCode <> "300" And KoushuData.KoushuCode <> "990" And KoushuData.KoushuCode <> "970" Then
                            lGoukeiMotoZenKansei = CLng(lGoukeiMotoZenKansei + dZen3Nen)
                        End If

                    Else
                        dZen3Nen = lTmp

                        PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenMotoukeKouji = _
                        cc.ConvNumberToStrAry(CLng(dZen3Nen), 10, "")

                        '特定10業種と業種コードが990、970以外なら加算
                        If KoushuData.KoushuCode <> "011" And KoushuData.KoushuCode <> "051" And KoushuData.KoushuCode <> "111" And KoushuData.KoushuCode <> "300" And KoushuData.KoushuCode <> "990" And KoushuData.KoushuCode <> "970" Then
                            lGoukeiMotoZenKansei = CLng(lGoukeiMotoZenKansei + dZen3Nen)
                        End If
                    End If

                    lMotoukeGaku = Me.ShinsaData.MotoukeKanseiKoujidakaList(iMotoukeKojiPos1).Kijun

                    ' Printed from lFinalGaku, so for "980" this includes the added "970" amount.
                    PrintDataTate(intPage).KoujishuruibetuKanseikoujidaka.KoujiData(intRow).MotoukeKouji = _
                         cc.ConvNumberToStrAry(lFinalGaku, 10, "")

                    '特定10業種と業種コードが990、970以外なら加算
                    If KoushuData.KoushuCode <> "011" And KoushuData.KoushuCode <> "051" And KoushuData.KoushuCode <> "111" And KoushuData.KoushuCode <> "300" And KoushuData.KoushuCode <> "990" And KoushuData.KoushuCode <> "970" Then
                        ' The same exclusion list as above keeps those codes out of the
                        ' prime-contract total.
                        lGoukeiMotoKansei = lGoukeiMotoKansei + lFinalGaku
                    End If

                End If
            End If

            ' IntListPos advances once per successful call, including calls where the code was
            ' empty or "300" and no cells were written.
            IntListPos += 1

        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "3年平均を返す"
    ''' -------------------------------------------------------------------
    ''' <summary>
    '''     3年平均を返す </summary>
    ''' <param name="ZenZennen"></param>
    ''' <param name="Zennen"></param>
    ''' <param name="Touki"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------
    Private Function calc3年平均(ByVal ZenZennen As Long, ByVal Zennen As Long, ByVal Touki As Long) As Double
        ' Stays 0 if the two-year step or the division fails.
        Dim dResult As Double = 0
        Try

            Dim dTmp As Double = calc2年平均(ZenZennen, Zennen)

            ' The two-year average is weighted twice against the current period. Example: 100 and
            ' 201 average to 150, and with Touki 300 the result is Floor(600 / 3) = 200; with
            ' Touki 301 it is Floor(601 / 3) = 200.
            dResult = Math.Floor((dTmp * 2 + Touki) / 3)

        Catch ex As Exception
        End Try
        Return dResult
    End Function
#End Region

#Region "2年平均を返す"
    ''' -------------------------------------------------------------------
    ''' <summary>
    '''     2年平均を返す </summary>
    ''' <param name="ZenZennen"></param>
    ''' <param name="Zennen"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------
    Private Function calc2年平均(ByVal ZenZennen As Long, ByVal Zennen As Long) As Double
        ' Returned unchanged when the sum overflows Long, because the empty Catch swallows the
        ' OverflowException that VB's checked Long arithmetic raises.
        Dim dResult As Double = 0
        Try
            '計算は前年と前前年の値
            dResult = Math.Floor((Zennen + ZenZennen) / 2)
        Catch ex As Exception
        End Try
        Return dResult
    End Function
#End Region

#Region "技術職員名簿のデータを取得する"
    ''' <summary>
    ''' 技術職員名簿のデータを取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData技術職員名簿()

        ' c is released in the Finally block whether or not paging succeeds.
        Dim c As New ChouhyouStruct

        Try
            Dim intRowCount As Integer
            Dim intCount As Integer
            Dim intPageCount As Integer
            Dim bytGijutuKbn As String
            Dim strupcharLaw As String
            Dim strFHouChar As String
            Dim iU As Integer
            Dim iGjt As Integer
            Dim iU2 As Integer

            ' Fixed number of staff rows per printed page; it drives both the page count and the
            ' size of every row array.
            intRowCount = 30
            strupcharLaw = ""
            strFHouChar = ""
            bytGijutuKbn = ""
            intCount = 0
            '技術職員名簿の行数
            For iU = 0 To UBound(Me.ShinsaData.GijutusyaList) - 1
                strupcharLaw = Me.ShinsaData.GijutusyaList(iU).ShikakuCode1
                strFHouChar = Me.ShinsaData.GijutusyaList(iU).ShikakuCode2
                bytGijutuKbn = Me.ShinsaData.GijutusyaList(iU).GijutusyaKbn

                ' An entry counts only when its GijutusyaKbn is empty, "0" or "2" and at least one
                ' of its two qualification codes is something other than "-1", "0" or empty.
                ' Example: kbn "0" with codes "-1" and "12" counts, kbn "1" never counts.
                If (bytGijutuKbn = "" Or bytGijutuKbn = "0" Or bytGijutuKbn = "2") Then
                    If ((strupcharLaw = "-1" Or strupcharLaw = "0" Or strupcharLaw = "") And (strFHouChar = "-1" Or strFHouChar = "0" Or strFHouChar = "")) Then
                    Else
                        intCount = intCount + 1
                    End If
                End If
            Next iU

            ' Ceiling division of the counted entries: 45 give 2 pages, 60 give 2.
            intPageCount = CInt(Fix(intCount / intRowCount))
            ' Integer quotient plus one extra page for any remainder, so a partial last page still
            ' gets printed.
            intPageCount = intPageCount + IIf(intCount Mod intRowCount = 0, 0, 1)

            ' With no qualifying entries, no pages are appended and SetData技術職員名簿 is never called.
            If intPageCount > 0 Then

                For iGjt = 1 To intPageCount

                    '縦
                    intPageNumberTate += 1
                    ' Preserve keeps all earlier report pages; each new page becomes the last
                    ' element, and intPageNumberTate is the same shared index that Set工事高データ
                    ' writes to.
                    ReDim Preserve PrintDataTate(intPageNumberTate)

                    PrintDataTate(intPageNumberTate).Landscape = False
                    PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_GijutuShokuinMeibo
                    ' The report file name is derived from IntChouhyouType, so the type has to be
                    ' assigned on the line above first.
                    PrintDataTate(intPageNumberTate).ReportFileName = _
                        c.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

                    With PrintDataTate(intPageNumberTate).GijutuShokuinMeibo

                        .Sinseisya = ""
                        .SinseisyaTitle = ""
                        .TextLine = ""

                        .Page1 = ""
                        .Page2 = ""
                        .Page3 = ""
                        ' ReDim with 30 creates indices 0 to 30; rows use 1 to 30 and index 0
                        ' keeps its default value.
                        ReDim .Hyou2Maru(intRowCount)
                        ReDim .Hyou1Renban(intRowCount)
                        ReDim .Hyou1ShinkiKeisai(intRowCount)
                        ReDim .Hyou1Shimei(intRowCount)
                        ReDim .Hyou1Seinengappi(intRowCount)
                        ReDim .Hyou1ManNenrei(intRowCount)
                        ReDim .Hyou1GyoushuCode1(intRowCount)
                        ReDim .Hyou1YuusikakuKubunCode1(intRowCount)
                        ReDim .Hyou1KoushuuJukou1(intRowCount)

                        ReDim .Hyou1GyoushuCode2(intRowCount)
                        ReDim .Hyou1YuusikakuKubunCode2(intRowCount)
                        ReDim .Hyou1KoushuuJukou2(intRowCount)

                        ReDim .Hyou1KanriGijutushaShikakushaKoufuBangou(intRowCount)
                        ReDim .Hyou1GijutushakbnCPDptsLevelLevelupYMD(intRowCount)
                        ReDim .Hyou1GijutushaCPDpts(intRowCount)

                        ReDim .HyoujiKbn(intRowCount)

                        ReDim .Hyou1Gijutushakbn(intRowCount)

                        ' Every row starts blank, except HyoujiKbn and Hyou1Gijutushakbn, which
                        ' start as "0". Rows left unfilled on a short last page therefore carry
                        ' these defaults.
                        For iU2 = 1 To intRowCount
                            .Hyou2Maru(iU2) = ""
                            .Hyou1Renban(iU2) = ""
                            .Hyou1ShinkiKeisai(iU2) = ""
                            .Hyou1Shimei(iU2) = ""
                            .Hyou1Seinengappi(iU2) = ""
                            .Hyou1ManNenrei(iU2) = ""

                            .Hyou1GyoushuCode1(iU2).Code1 = ""
                            .Hyou1GyoushuCode1(iU2).Code2 = ""

                            .Hyou1YuusikakuKubunCode1(iU2).Code1 = ""
                            .Hyou1YuusikakuKubunCode1(iU2).Code2 = ""
                            .Hyou1YuusikakuKubunCode1(iU2).Code3 = ""

                            .Hyou1KoushuuJukou1(iU2) = ""

                            .Hyou1GyoushuCode2(iU2).Code1 = ""
                            .Hyou1GyoushuCode2(iU2).Code2 = ""

                            .Hyou1YuusikakuKubunCode2(iU2).Code1 = ""
                            .Hyou1YuusikakuKubunCode2(iU2).Code2 = ""
                            .Hyou1YuusikakuKubunCode2(iU2).Code3 = ""

                            .Hyou1KoushuuJukou2(iU2) = ""

                            .Hyou1KanriGijutushaShikakushaKoufuBangou(iU2) = ""
                            .Hyou1GijutushakbnCPDptsLevelLevelupYMD(iU2) = ""
                            .Hyou1GijutushaCPDpts(iU2) = ""
                            .HyoujiKbn(iU2) = "0"
                            .Hyou1Gijutushakbn(iU2) = "0"
                        Next
                    End With
                    ' Runs only after the page arrays exist. It receives the 1-based page ordinal
                    ' and the total page count while intPageNumberTate still points at this page.
                    Call SetData技術職員名簿(iGjt, intPageCount)
                Next
            End If

        Catch ex As Exception
            ' Unlike the calculation helpers above, failures here are passed on to the caller
            ' instead of being swallowed.
            Throw ex
        Finally
            c = Nothing
        End Try
    End Sub
#End Region

End Class
