' Builds print data from the loaded ShinsaData for two outputs. The first is a landscape
' 株主資本等変動計算書 page appended to PrintDataYoko. The second is the notes, whose portrait page is
' appended to PrintDataTate. The equity page is blanked by GetData株主資本等変動計算書 and then filled by
' SetData株主資本等変動計算書, which maps each movement record to one of 11 table rows. Notes text is
' collected in the shared Data注記表 row buffer through AddTitleText, AddDataText and AddBlank, with
' IntDataRow as the last used index, and ClearDataRow must run before each new buffer is built.
Imports System.Data.SqlServerCe
Imports Shinsa16CalcLib

Partial Public Class ChouhyouPrintOut

    '--------------------------------------------------------------------------------------------
    Private Sub GetData株主資本等変動計算書()
        ' The local ChouhyouStruct instance is used only to reach the report type constants and
        ' GetChouhyouTypeToReportFileName, and it is released in Finally.
        Dim ChouhyouStruct As New ChouhyouStruct
        Try
            ' Each call appends a new landscape page: the counter is advanced first, then ReDim
            ' Preserve grows PrintDataYoko to the new index while keeping pages already built.
            intPageNumberYoko = intPageNumberYoko + 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)
            PrintDataYoko(intPageNumberYoko).Landscape = True
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KabunusiShihonHendouKeisansho
            ' The report file name is derived from the type set on the line before, so that
            ' assignment must come first.
            PrintDataYoko(intPageNumberYoko).ReportFileName = ChouhyouStruct.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)
            With PrintDataYoko(intPageNumberYoko).KabunusiShihonHendouKeisansho
                Dim Hyou1Max As Integer
                '1～11
                Hyou1Max = 11
                .KaishiDate = ""
                .SyuuryouDate = ""
                .Kaisyamei = ""
                .TateSono1 = ""
                .TateSono2 = ""
                .KamokuSono1 = ""
                .KamokuSono2 = ""
                ' Every column array gets upper bound 11 (indices 0 to 11), but only rows 1 to 11
                ' are used, matching the row index computed in SetData株主資本等変動計算書.
                ReDim .Hyou1Shihonkin(Hyou1Max)
                ReDim .Hyou1SinKabusikiMousikomiShoukokin(Hyou1Max)
                ReDim .Hyou1ShihonJunbikin(Hyou1Max)
                ReDim .Hyou1SonotaShihinJouyokin(Hyou1Max)
                ReDim .Hyou1ShihonJouyokinGoukei(Hyou1Max)
                ReDim .Hyou1RiekiJunbikin(Hyou1Max)
                ReDim .Hyou1KamokuSono1(Hyou1Max)
                ReDim .Hyou1KamokuSono2(Hyou1Max)
                ReDim .Hyou1KurikosiRiekiJouyokin(Hyou1Max)
                ReDim .Hyou1RiekiJouyokinGoukei(Hyou1Max)
                ReDim .Hyou1JikoKabusiki(Hyou1Max)
                ReDim .Hyou1JikoKabusikiMousikomiShoukokin(Hyou1Max)
                ReDim .Hyou1KabunusiShihonGoukei(Hyou1Max)
                ReDim .Hyou1SonotaYuukaShoukenHyoukaSagakukin(Hyou1Max)
                ReDim .Hyou1KurikosiHeddiSoneki(Hyou1Max)
                ReDim .Hyou1TotiSaiHyoukaSagakukin(Hyou1Max)
                ReDim .Hyou1HyoukaKansanSagakuGoukei(Hyou1Max)
                ReDim .Hyou1SinKabuYoyakuken(Hyou1Max)
                ReDim .Hyou1JunShisanGoukei(Hyou1Max)
                Dim intRow As Integer
                ' Rows 1 to 11 are cleared to empty strings so that rows with no matching movement
                ' record come out blank rather than Nothing; index 0 is left unset.
                For intRow = 1 To Hyou1Max
                    .Hyou1Shihonkin(intRow) = ""
                    .Hyou1SinKabusikiMousikomiShoukokin(intRow) = ""
                    .Hyou1ShihonJunbikin(intRow) = ""
                    .Hyou1SonotaShihinJouyokin(intRow) = ""
                    .Hyou1ShihonJouyokinGoukei(intRow) = ""
                    .Hyou1RiekiJunbikin(intRow) = ""
                    .Hyou1KamokuSono1(intRow) = ""
                    .Hyou1KamokuSono2(intRow) = ""
                    .Hyou1KurikosiRiekiJouyokin(intRow) = ""
                    .Hyou1RiekiJouyokinGoukei(intRow) = ""
                    .Hyou1JikoKabusiki(intRow) = ""
                    .Hyou1JikoKabusikiMousikomiShoukokin(intRow) = ""
                    .Hyou1KabunusiShihonGoukei(intRow) = ""
                    .Hyou1SonotaYuukaShoukenHyoukaSagakukin(intRow) = ""
                    .Hyou1KurikosiHeddiSoneki(intRow) = ""
                    .Hyou1TotiSaiHyoukaSagakukin(intRow) = ""
                    .Hyou1HyoukaKansanSagakuGoukei(intRow) = ""
                    .Hyou1SinKabuYoyakuken(intRow) = ""
                    .Hyou1JunShisanGoukei(intRow) = ""
                Next
            End With
            '-------------------------------------------------------
            '株主資本等変動計算書
            '-------------------------------------------------------
            SetData株主資本等変動計算書()
        Catch ex As Exception
            Throw ex
        Finally
            ChouhyouStruct = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Fills the page prepared by GetData株主資本等変動計算書, which must run first because this writes into
    ''' PrintDataYoko(intPageNumberYoko) and its pre-sized arrays. Any field whose source record has
    ''' ShinsaCode 0 or less keeps the blank value set there.
    ''' </summary>
    Private Sub SetData株主資本等変動計算書()
        Dim ChouhyouStruct As New ChouhyouStruct
        Try
            With PrintDataYoko(intPageNumberYoko).KabunusiShihonHendouKeisansho
                Dim Hyou1Max As Integer
                ' The period dates and company name are set only when the registration record
                ' exists.
                If ShinsaData.ShinsaTouroku.ShinsaCode > 0 Then
                    Dim Waday As BsCommon.WAREKI
                    Waday = Nothing
                    ' When KeieiKiboJoukyou exists, both dates come from it. Otherwise the start
                    ' date is built from three empty parts and the end date is taken from
                    ' ShinsaTouroku.KessanDate with the True flag.
                    If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                        .KaishiDate = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.KaishiDate, False)
                        .SyuuryouDate = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.SyuuryouDate, False)
                    Else
                        .KaishiDate = Set年月日空対応("", "", "")
                        .SyuuryouDate = Set年月日空対応(ShinsaData.ShinsaTouroku.KessanDate, True)
                    End If
                    .Kaisyamei = ShinsaData.ShinsaTouroku.Syougou
                End If
                If ShinsaData.ShihonHendouKanjou.ShinsaCode > 0 Then
                    '該当欄があれば反映
                    .KamokuSono1 = ShinsaData.ShihonHendouKanjou.JunbikinName
                    .KamokuSono2 = ShinsaData.ShihonHendouKanjou.TumitatekinName
                End If
                Dim intRow As Integer
                Dim intData As Integer
                Dim intIndex As Integer
                ' Only entries 0 to UBound-1 are read, so the element at the upper bound is never
                ' used and a list with upper bound 0 counts as having no entries. Only types
                ' C_Deli_Sono1 and C_Deli_Sono2 set the custom labels; if several entries share a
                ' type, the last one wins.
                If UBound(ShinsaData.ShihonHendouTateList) > 0 Then
                    For intData = 0 To UBound(ShinsaData.ShihonHendouTateList) - 1
                        Select Case ShinsaData.ShihonHendouTateList(intData).Type
                            Case ChouhyouStruct.ShihonHendou.C_Deli_Sono1
                                .TateSono1 = ShinsaData.ShihonHendouTateList(intData).NewName
                            Case ChouhyouStruct.ShihonHendou.C_Deli_Sono2
                                .TateSono2 = ShinsaData.ShihonHendouTateList(intData).NewName
                        End Select
                    Next
                End If
                Hyou1Max = 11
                ' The same rule as above applies here: entries 0 to UBound-1 are read, and upper
                ' bound 0 means no rows are filled.
                If UBound(ShinsaData.ShihonHendouList) > 0 Then
                    '-------------------------------------------------------------------------------
                    'There is(are) Data.
                    '-------------------------------------------------------------------------------
                    For intData = 0 To UBound(ShinsaData.ShihonHendouList) - 1
                        ' The row index is the record's Type minus C_Yokin1_Zen, plus one. A Type
                        ' equal to C_Yokin1_Zen goes to row 1, and C_Yokin1_Zen + 10 goes to row
                        ' 11. Types outside 1 to 11 are skipped by the check below, and a later
                        ' record with the same Type overwrites an earlier one.
                        intIndex = ShinsaData.ShihonHendouList(intData).Type - ChouhyouStruct.ShihonHendou.C_Yokin1_Zen + 1
                        If intIndex >= 1 And intIndex <= Hyou1Max Then
                            ' All 19 columns of the row are written together from the same record,
                            ' each formatted through KanmaNum with the False flag.
                            .Hyou1Shihonkin(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).Shihonkin, False)
                            .Hyou1SinKabusikiMousikomiShoukokin(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).ShinkabuSyouko, False)
                            .Hyou1ShihonJunbikin(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).ShihonJunbikin, False)
                            .Hyou1SonotaShihinJouyokin(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).SonotaJouyokin, False)
                            .Hyou1ShihonJouyokinGoukei(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).JouyokinGoukei, False)
                            .Hyou1RiekiJunbikin(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).RiekiJunbikin, False)
                            .Hyou1KamokuSono1(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).Junbikin, False)
                            .Hyou1KamokuSono2(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).Tumitatekin, False)
                            .Hyou1KurikosiRiekiJouyokin(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).KurikoshiRiekiJouyo, False)
                            .Hyou1RiekiJouyokinGoukei(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).RiekiJouyoGouokei, False)
                            .Hyou1JikoKabusiki(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).JikoKabushiki, False)
                            .Hyou1JikoKabusikiMousikomiShoukokin(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).JikoKabuSyouko, False)
                            .Hyou1KabunusiShihonGoukei(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).KabunushiGoukei, False)
                            .Hyou1SonotaYuukaShoukenHyoukaSagakukin(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).YuukasyoukenSagaku, False)
                            .Hyou1KurikosiHeddiSoneki(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).Hedge, False)
                            .Hyou1TotiSaiHyoukaSagakukin(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).TotiSagaku, False)
                            .Hyou1HyoukaKansanSagakuGoukei(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).HyoukaKansanSagaku, False)
                            .Hyou1SinKabuYoyakuken(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).ShinkabuYoyaku, False)
                            .Hyou1JunShisanGoukei(intIndex) = KanmaNum(ShinsaData.ShihonHendouList(intData).JunShisanGoukei, False)
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
            Throw ex
        Finally
            ChouhyouStruct = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Resets the notes row buffer. IntDataRow returns to 0 so the next Add call writes index 1,
    ''' and Data注記表 shrinks to a single unused element at index 0. IntSetedLastRow is zeroed as
    ''' well.
    ''' </summary>
    Private Sub ClearDataRow()
        IntDataRow = 0
        IntSetedLastRow = 0
        ReDim Data注記表(0)
    End Sub

    ''' <summary>
    ''' The order matters. The first-page buffer is built, the portrait page is created by
    ''' GetData注記表0, and GetData注記表1 runs against that buffer. InitData注記表LastPage then clears and
    ''' rebuilds the buffer before GetData注記表1 runs again. Any exception, including the missing-data
    ''' errors from InitData注記表FirstPage, stops the remaining steps and is shown in a message box
    ''' instead of being passed up.
    ''' </summary>
    Private Sub Get注記表Main()
        Try
            InitData注記表FirstPage()
            GetData注記表0()
            GetData注記表1()
            ' Kaikeikansanin 0 selects GetData注記表3 and 1 selects GetData注記表2; any other value
            ' calls neither.
            If ShinsaData.Tyukihyo2.Kaikeikansanin = 0 Then
                '監事
                GetData注記表3()
            End If
            If ShinsaData.Tyukihyo2.Kaikeikansanin = 1 Then
                '会計参与
                GetData注記表2()
            End If
            InitData注記表LastPage()
            GetData注記表1()
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation + vbOKOnly, AppName)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds Data注記表 from scratch with the first-page note sections, adding title rows followed
    ''' by their text in a fixed order. Tyukihyo1 and then Tyukihyo2 must be registered (ShinsaCode
    ''' &gt; 0). If Tyukihyo1 is missing, an exception is thrown before any rows are added. If only
    ''' Tyukihyo2 is missing, the Tyukihyo1 rows are already in the buffer when the exception is
    ''' thrown.
    ''' </summary>
    Private Sub InitData注記表FirstPage()
        Dim ChouhyouStruct As New ChouhyouStruct
        Try
            ClearDataRow()
            If ShinsaData.Tyukihyo1.ShinsaCode > 0 Then
                AddTitleText("注")
                AddTitleText(Title0100)
                AddDataText(ShinsaData.Tyukihyo1.Tyu1)
                '
                AddTitleText(Title0200)
                AddTitleText(Title0210)
                AddDataText(ShinsaData.Tyukihyo1.Tyu2_1)
                AddTitleText(Title0220)
                AddDataText(ShinsaData.Tyukihyo1.Tyu2_2)
                AddTitleText(Title0230)
                AddDataText(ShinsaData.Tyukihyo1.Tyu2_3)
                AddTitleText(Title0240)
                AddDataText(ShinsaData.Tyukihyo1.Tyu2_4)
                AddTitleText(Title0250)
                ' Two text fields share the Title0250 heading, with Tyu2_5_2 written before
                ' Tyu2_5.
                AddDataText(ShinsaData.Tyukihyo1.Tyu2_5_2)
                AddDataText(ShinsaData.Tyukihyo1.Tyu2_5)
                AddTitleText(Title0260)
                AddDataText(ShinsaData.Tyukihyo1.Tyu2_6)

                '2030(3)1 クレジット償却制度による損金経理額の内訳
                AddTitleText(Tie020300)
                AddDataText(ShinsaData.Tyukihyo1.Tyu20301)

                '2030(4)1 特定設備等の特別償却制度による償却限度額超過額
                AddTitleText(Tie020400)
                AddDataText(ShinsaData.Tyukihyo1.Tyu20401)

                '2030(5)1 特定資産の買換え特例の圧縮限度額超過額
                AddTitleText(Tie020500)
                AddDataText(ShinsaData.Tyukihyo1.Tyu20501)

                '2030(6)1 繰越欠損控除制度の活用に係る特例適用額
                AddTitleText(Tie020600)
                AddDataText(ShinsaData.Tyukihyo1.Tyu20601)

                AddTitleText(Title0300)
                AddTitleText(Title0310)
                AddTitleText(Title0311)
                AddDataText(ShinsaData.Tyukihyo1.Tyu3_1_1)
                AddTitleText(Title0312)
                AddDataText(ShinsaData.Tyukihyo1.Tyu3_1_2)

                AddTitleText(Title0320)
                ' Amounts use thousands separators and no decimals, so 1234567 becomes 1,234,567
                ' followed by the 千円 unit. These lines go through AddDataText and so get the same
                ' indent and wrapping as other text.
                AddDataText("      受取手形割引高  " & Format(ShinsaData.Tyukihyo1.TegataWaribiki, "#,##0") & "  千円")
                AddDataText("　　  裏書手形譲渡高  " & Format(ShinsaData.Tyukihyo1.TegataJouto, "#,##0") & "  千円")

                AddDataText(ShinsaData.Tyukihyo1.Tyu3_2)

                AddTitleText(Title0330)
                AddDataText(ShinsaData.Tyukihyo1.Tyu3_3)

                AddTitleText(Title0341)
                AddTitleText(Title0342)
                AddDataText(ShinsaData.Tyukihyo1.Tyu3_4)

                AddTitleText(Title0350)
                AddDataText(ShinsaData.Tyukihyo1.Tyu3_5)

                AddTitleText(Title0360)
                AddDataText(ShinsaData.Tyukihyo1.Taishaku_Miseikouji)

            Else
                ' The bracketed tag in the message names the missing record, and Get注記表Main shows
                ' the message to the user.
                Throw New Exception("注記表を印刷する為に必要なデータが登録されていません。[注記表1]")
            End If

            If ShinsaData.Tyukihyo2.ShinsaCode > 0 Then
                AddBlank()  '注記表１２行目に計上するため、修正追加
                AddTitleText(Title0400)
                AddTitleText(Title0410)
                AddDataText(ShinsaData.Tyukihyo2.Tyu4_1)
                AddTitleText(Title0420)
                AddDataText(ShinsaData.Tyukihyo2.Tyu4_2)
                AddTitleText(Title0430)
                AddDataText(ShinsaData.Tyukihyo2.Tyu4_3)
                AddTitleText(Title0440)
                AddDataText(ShinsaData.Tyukihyo2.Soneki_Kuriagegaku)
                AddTitleText(Title0450)
                AddDataText(ShinsaData.Tyukihyo2.Tyu4_4)
                AddTitleText(Title0460)
                AddDataText(ShinsaData.Tyukihyo2.Tyu4_5)

                AddBlank()
                AddTitleText(Title0500)
                AddTitleText(Title0510)
                AddDataText(ShinsaData.Tyukihyo2.Tyu5_1)
                AddTitleText(Title0520)
                AddDataText(ShinsaData.Tyukihyo2.Tyu5_2)
                AddTitleText(Title0530)
                AddDataText(ShinsaData.Tyukihyo2.Tyu5_3)
                AddTitleText(Title0540)
                AddDataText(ShinsaData.Tyukihyo2.Tyu5_4)

                AddBlank()
                AddTitleText(Title0600)
                AddDataText(ShinsaData.Tyukihyo2.Tyu6)

                AddBlank()
                AddTitleText(Title0700)
                AddDataText(ShinsaData.Tyukihyo2.Tyu7)

                AddBlank()
                AddTitleText(Title0800)
                AddTitleText(Title0810)
                AddDataText(ShinsaData.Tyukihyo2.Kinyu_Jokyo)
                AddTitleText(Title0820)
                AddDataText(ShinsaData.Tyukihyo2.Kinyu_Jika)

                AddBlank()
                AddTitleText(Title0900)
                AddTitleText(Title0910)
                AddDataText(ShinsaData.Tyukihyo2.Taishaku_Jokyo)
                AddTitleText(Title0920)
                AddDataText(ShinsaData.Tyukihyo2.Taishaku_Jika)

            Else
                Throw New Exception("注記表を印刷する為に必要なデータが登録されていません。[注記表2]")
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ChouhyouStruct = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Clears the buffer and builds the last-page sections. Unlike the first page, a missing
    ''' Tyukihyo2 throws nothing and simply leaves the buffer empty.
    ''' </summary>
    Private Sub InitData注記表LastPage()
        Dim ChouhyouStruct As New ChouhyouStruct
        Try
            ClearDataRow()
            If ShinsaData.Tyukihyo2.ShinsaCode > 0 Then

                ' When TyukiTorihikiList has upper bound 0, only titles are written: Title1011 for
                ' Kaikeikansanin 0 and Title1010 for 1. When the list has entries, the
                ' Title1020/Title1030 rows with their text are written only for 1, and for 0 this
                ' section adds nothing.
                If UBound(ShinsaData.TyukiTorihikiList) = 0 Then
                    If ShinsaData.Tyukihyo2.Kaikeikansanin = 0 Then
                        '１．会計参与設置会社の会計参与に該当しない場合(0)
                        AddTitleText(Title1000)
                        AddTitleText(Title1011)
                    End If
                    If ShinsaData.Tyukihyo2.Kaikeikansanin = 1 Then
                        '２．会計参与設置会社の会計参与に該当する場合(1)
                        AddTitleText(Title1000)
                        AddTitleText(Title1010)
                    End If
                Else
                    If ShinsaData.Tyukihyo2.Kaikeikansanin = 1 Then
                        '２．会計参与設置会社の会計参与に該当する場合(1)
                        'CPAの数
                        AddTitleText(Title1020)
                        AddDataText(ShinsaData.Tyukihyo2.Tyu8_2)
                        'JCPAの数
                        AddTitleText(Title1030)
                        AddDataText(ShinsaData.Tyukihyo2.Tyu8_3)
                    End If
                End If

                AddBlank()
                AddTitleText(Title1100)
                AddTitleText(Title1110)
                AddDataText(ShinsaData.Tyukihyo2.Tyu9_1)
                AddTitleText(Title1120)
                AddDataText(ShinsaData.Tyukihyo2.Tyu9_2)

                AddBlank()
                AddTitleText(Title1200)
                AddDataText(ShinsaData.Tyukihyo2.Tyu10)

                AddBlank()
                AddTitleText(Title1300)
                AddDataText(ShinsaData.Tyukihyo2.Tyu11)

                AddBlank()
                AddTitleText(Title1400)
                AddDataText(ShinsaData.Tyukihyo2.Tyu12)

            End If

        Catch ex As Exception
            Throw ex
        Finally
            ChouhyouStruct = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Appends one row flagged as a title, growing the array by one with ReDim Preserve. The text
    ''' is stored as is, with no indent or wrapping.
    ''' </summary>
    Private Sub AddTitleText(ByVal strText As String)
        IntDataRow = IntDataRow + 1
        ReDim Preserve Data注記表(IntDataRow)
        Data注記表(IntDataRow).Text = strText
        Data注記表(IntDataRow).IsTitle = True
    End Sub
    ''' <summary>
    ''' Appends body text as non-title rows. The text is split at line breaks, any LF left in a
    ''' piece is removed, and each piece is wrapped by CutTextB at 46 full-width widths (92 bytes).
    ''' Every output row is indented with two full-width spaces. An empty string adds no rows, but
    ''' an empty line inside the text still adds an indented blank row. Errors are swallowed, so a
    ''' failure partway keeps the rows added so far.
    ''' </summary>
    Private Sub AddDataText(ByVal strText As String)
        Try

            Dim ArrText() As String
            Dim intLoop As Integer
            Dim intLoop2 As Integer
            Dim strText2 As String
            If strText.Length > 0 Then


                For intLoop = 0 To strText.Split(vbCrLf).Length - 1
                    strText2 = strText.Split(vbCrLf)(intLoop).Replace(vbLf, "")
                    ArrText = CutTextB(strText2, 46)
                    ' When CutTextB splits a line, it returns one spare trailing element, so only
                    ' indices 0 to UBound-1 hold pieces. A line that fits comes back with upper
                    ' bound 0, and an empty array from a failed split has upper bound -1; in both
                    ' cases the line is added whole below.
                    If UBound(ArrText) > 0 Then
                        '改行が必要
                        For intLoop2 = 0 To UBound(ArrText) - 1
                            IntDataRow = IntDataRow + 1
                            ReDim Preserve Data注記表(IntDataRow)
                            Data注記表(IntDataRow).Text = "　　" & ArrText(intLoop2)
                            Data注記表(IntDataRow).IsTitle = False
                        Next
                    Else
                        IntDataRow = IntDataRow + 1
                        ReDim Preserve Data注記表(IntDataRow)
                        Data注記表(IntDataRow).Text = "　　" & strText2
                        Data注記表(IntDataRow).IsTitle = False
                    End If

                Next
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends an empty non-title row, used as a spacer between sections.
    ''' </summary>
    Private Sub AddBlank()
        Try
            IntDataRow = IntDataRow + 1
            ReDim Preserve Data注記表(IntDataRow)
            Data注記表(IntDataRow).Text = ""
            Data注記表(IntDataRow).IsTitle = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Splits by character count, with the piece count being the quotient rounded up. For 25
    ''' characters and intKeta 10, Fix(2.5) gives 2, plus 1 for the remainder, so Mid takes 3 pieces
    ''' from start positions 1, 11 and 21. The array's upper bound equals the count, which leaves
    ''' the last element unset. Text no longer than intKeta returns as a single element, and on an
    ''' error the array as built so far is returned.
    ''' </summary>
    Private Function CutText(ByVal strText As String, ByVal intKeta As Integer) As String()
        Dim ArrText(-1) As String
        Try
            If strText.Length > intKeta Then
                Dim intLoop1 As Integer
                Dim intLoop2 As Integer
                Dim intStartIndex As Integer
                intLoop1 = Fix(strText.Length / intKeta)
                intLoop1 = intLoop1 + IIf(strText.Length Mod intKeta = 0, 0, 1)
                ReDim ArrText(intLoop1)
                For intLoop2 = 0 To intLoop1 - 1
                    intStartIndex = intLoop2 * intKeta + 1
                    ArrText(intLoop2) = Mid(strText, intStartIndex, intKeta)
                Next
            Else
                ReDim ArrText(0)
                ArrText(0) = strText
            End If
        Catch ex As Exception

        End Try
        CutText = ArrText
    End Function

    ''' <summary>
    ''' Uses the same layout as CutText but counts with cc.bsLenB and cuts with cc.bsMidB, doubling
    ''' the limit because intKeta is in full-width characters. For example, 200 bytes against a
    ''' limit of 92 gives Fix(2.17) = 2, plus 1 for the remainder 16, which is 3 pieces. These start
    ''' at bytes 1, 93 and 185 and are stored at indices 0 to 2, leaving index 3 unset.
    ''' </summary>
    Private Function CutTextB(ByVal strText As String, ByVal intKeta As Integer) As String()
        '指定されたバイト数で文字列を分割し、文字列を返す（バイト数、全角２・半角１）
        Dim ArrText(-1) As String
        Dim LenBCnt As Integer
        Dim KetaB As Integer
        Try
            LenBCnt = cc.bsLenB(strText)
            KetaB = intKeta * 2
            If LenBCnt > KetaB Then
                Dim intLoop1 As Integer
                Dim intLoop2 As Integer
                Dim intStartIndex As Integer
                intLoop1 = Fix(LenBCnt / KetaB)
                intLoop1 = intLoop1 + IIf(LenBCnt Mod KetaB = 0, 0, 1)
                ReDim ArrText(intLoop1)
                For intLoop2 = 0 To intLoop1 - 1
                    intStartIndex = intLoop2 * KetaB + 1
                    ArrText(intLoop2) = cc.bsMidB(strText, intStartIndex, KetaB)
                Next
            Else
                ReDim ArrText(0)
                ArrText(0) = strText
            End If
        Catch ex As Exception

        End Try
        CutTextB = ArrText
    End Function

    ''' <summary>
    ''' Appends a portrait page to PrintDataTate in the same way the equity page is appended to
    ''' PrintDataYoko, blanks its header fields and text rows, and then lets SetData注記表0 fill them.
    ''' </summary>
    Private Sub GetData注記表0()
        Dim ChouhyouStruct As New ChouhyouStruct
        Try
            intPageNumberTate = intPageNumberTate + 1
            ReDim Preserve PrintDataTate(intPageNumberTate)
            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_TyuukiHyou0
            PrintDataTate(intPageNumberTate).ReportFileName = ChouhyouStruct.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)
            With PrintDataTate(intPageNumberTate).TyuukiHyou0
                .Kaisyamei = ""
                .KaishiDate = ""
                .SyuuryouDate = ""
                Dim HyouMax As Integer
                HyouMax = 26
                ' HyouText gets upper bound 26, but only indices 0 to 25 are cleared, so index 26
                ' stays Nothing unless SetData注記表0 writes it.
                ReDim .HyouText(HyouMax)
                Dim intRow As Integer
                For intRow = 0 To 25
                    .HyouText(intRow) = ""
                Next
            End With
            SetData注記表0()
        Catch ex As Exception
            Throw ex
        Finally
            ChouhyouStruct = Nothing
        End Try
    End Sub

End Class
