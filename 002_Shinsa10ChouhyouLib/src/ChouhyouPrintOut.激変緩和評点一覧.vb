' Fills print data for two report pages of ChouhyouPrintOut. SetData激変緩和評点一覧 runs the KeisanHoujin
' calculator four times, with Gekihen set to 1, 2, 3 and 4 in turn, and lays each run's results
' side by side in columns P1 to P4 of one page. It then stars the highest P value in each row and
' puts back the Gekihen value the calculator had on entry. GetData経営状況分析申請書 appends a new
' PrintDataTate page, blanks every field of its form, and then hands off to SetData経営状況分析申請書. The
' other functions are helpers for the largest P value, split date parts, two-digit year text and
' the applicant name block.
Imports System.Data.SqlServerCe
Imports Shinsa10ChouhyouLib.ChouhyouStruct
Imports Shinsa10ChouhyouLib.Cls経営状況分析申請書

Partial Public Class ChouhyouPrintOut

    ''' <summary>
    ''' The four calculation passes must all walk arrayKoshuCode with the same filter, so that row
    ''' gc names the same trade code in Hyou4P1, Hyou4P2, Hyou4P3 and Hyou4P4. The starring pass at
    ''' the end compares those rows by index and depends on that alignment.
    ''' </summary>
    Private Sub SetData激変緩和評点一覧()

        Dim kf As New Shinsa10CalcLib.KeisanFactory
        Dim keisan As Shinsa10CalcLib.KeisanHoujin
        Dim i As Integer
        Dim Y As Long
        Dim gyousyu As Integer, kari_gyousyu As Integer
        Dim sGengou As String
        Dim intTempP1 As Integer, intTempP2 As Integer, intTempP3 As Integer, intTempP4 As Integer
        Dim intPMax As Integer
        Dim intWork As Integer

        Dim intPageNumber As Integer
        ' Holds the calculator's Gekihen value on entry. It is written back after the four passes,
        ' so the later settings 1 to 4 do not stay on keisan.
        Dim intGekihenTemp As Integer = 0   '激変緩和措置一時退避用
        Dim intKinnou As Integer = 0   '金属製建具があるかどうか

        intKinnou = 0
        Try
            ' Every value is written into the page slot at intPageNumberYoko, so PrintDataYoko
            ' must already have an element at that index before this runs.
            intPageNumber = intPageNumberYoko

            keisan = kf.GetKeisanClass(Me.ShinsaCode)
            With keisan

                '-------------------------------------------------------------------------------
                '   金額計算
                '-------------------------------------------------------------------------------
                intGekihenTemp = .Gekihen   '現在の激変緩和措置の状態を取得
                ' This first CalcALL uses the Gekihen value on entry. Only the header fields and Y
                ' below are taken from this state.
                .CalcALL()

                With PrintDataYoko(intPageNumber).GekihenKanwaHyoutenItiran

                    .TextAppName = Me.AppName
                    ' The output date is built from the current time through cc.bsWAREKI, with "
                    ' 出力" appended.
                    .TextDate = Me.cc.bsWAREKI(Now).str年月日 & " 出力"

                    '許可番号
                    .HyouLeftKyokabangou = Me.cc.bsVal(keisan.Kyokabangou, "        ") & "号"

                    '企業名
                    .HyouLeftKigyoumei = keisan.Shougou

                    ' HyouLeftKessanki is built by appending to whatever it already holds, so the
                    ' field must start empty. For a 9-character value, characters 0–4 and 5–7 are
                    ' joined and the ninth is dropped. Any other length gives blank placeholders
                    ' instead.
                    sGengou = keisan.Kessanki
                    If sGengou.Length = 9 Then
                        .HyouLeftKessanki = .HyouLeftKessanki & sGengou.Substring(0, 5)
                        .HyouLeftKessanki = .HyouLeftKessanki & sGengou.Substring(5, 3)
                    Else
                        .HyouLeftKessanki = .HyouLeftKessanki & "　　　年"
                        .HyouLeftKessanki = .HyouLeftKessanki & "　月"
                    End If
                    .HyouLeftKessanki = .HyouLeftKessanki & "  期"

                    ' Fixed column labels. The column order P1 to P4 matches the Gekihen passes 1
                    ' to 4 below.
                    .Hyou1NenkanHeukinKankoudaka.P1 = "2年"
                    .Hyou1NenkanHeukinKankoudaka.P2 = "3年"
                    .Hyou1NenkanHeukinKankoudaka.P3 = "2年"
                    .Hyou1NenkanHeukinKankoudaka.P4 = "3年"

                    .Hyou1JikoShihongaku.P1 = "1年"
                    .Hyou1JikoShihongaku.P2 = "1年"
                    .Hyou1JikoShihongaku.P3 = "2年"
                    .Hyou1JikoShihongaku.P4 = "2年"

                    ' Y is read while Gekihen still holds its entry value, before the passes below
                    ' change it.
                    Y = keisan.Y
                    .Hyou3HyoutenY = KanmaNum(Y, True)
                End With

                'ヘッダ用計算
                Dim sCodeTemp As String
                Dim strGyousyuCode As Integer
                Dim gc As Integer
                Dim i2 As Integer

                gc = 0

                strGyousyuCode = 0

                ' Pass 1. Gekihen = 1 is set and everything is recalculated, and the results go
                ' into column P1 and the Hyou4P1 rows.
                .Gekihen = 1
                .CalcALL()

                With PrintDataYoko(intPageNumber).GekihenKanwaHyoutenItiran
                    .Hyou2JikoShihongakuTensuu.P1 = KanmaNum(keisan.X21, True)
                    .Hyou2RiekigakuTensuu.P1 = KanmaNum(keisan.X22, True)
                    .Hyou2X2.P1 = KanmaNum(keisan.X2, True)
                    .Hyou2Y.P1 = KanmaNum(keisan.W, True)

                    gc = 0

                    ' A code gets a row only when keisan.Gyoushu is True for it and it is not 970
                    ' or 980. gc counts the qualifying codes, so rows start at 1 and have no gaps.
                    For Each kari_gyousyu In Me.arrayKoshuCode
                        gyousyu = kari_gyousyu
                        i = gyousyu
                        strGyousyuCode = i
                        If keisan.Gyoushu(i) = True And i <> 980 And i <> 970 Then
                            If i = 50 Or i = 290 Then
                                intKinnou = 1
                            End If
                            gc = gc + 1

                            ' The "00#" format pads to at least three digits: 50 becomes "050" and
                            ' 290 stays "290".
                            sCodeTemp = Format(strGyousyuCode, "00#")
                            ' The code and the trade name are written only in this first pass. The
                            ' later passes fill only the numeric cells of the same row numbers.
                            .Hyou4Code(gc) = sCodeTemp
                            .Hyou4Shurui(gc) = keisan.GyoushuName(i)
                            .Hyou4P1(gc).P1 = KanmaNum(keisan.P(i), True)
                            .Hyou4P1(gc).X1 = KanmaNum(keisan.X1(i), True)
                            .Hyou4P1(gc).Z = KanmaNum(keisan.Z(i), True)
                            .Hyou4P1(gc).Z1 = KanmaNum(keisan.Z1(i), True)
                            .Hyou4P1(gc).Z2 = KanmaNum(keisan.Z2(i), True)
                        End If
                    Next

                    intKinnou = 0
                    If intKinnou = 1 Then
                        strGyousyuCode = 990
                        gc = gc + 1
                        sCodeTemp = Format(strGyousyuCode, "00#")
                        .Hyou4Code(gc) = sCodeTemp
                        .Hyou4Shurui(gc) = keisan.GyoushuName(strGyousyuCode)
                        .Hyou4P1(gc).P1 = KanmaNum(keisan.P(strGyousyuCode), True)
                        .Hyou4P1(gc).X1 = KanmaNum(keisan.X1(strGyousyuCode), True)
                        .Hyou4P1(gc).Z = KanmaNum(keisan.Z(strGyousyuCode), True)
                        .Hyou4P1(gc).Z1 = KanmaNum(keisan.Z1(strGyousyuCode), True)
                        .Hyou4P1(gc).Z2 = KanmaNum(keisan.Z2(strGyousyuCode), True)
                    End If
                    intKinnou = 0
                End With


                ' Pass 2 works the same way with Gekihen = 2 and fills column P2. gc restarts at 0
                ' so the rows line up with pass 1.
                .Gekihen = 2
                .CalcALL()

                With PrintDataYoko(intPageNumber).GekihenKanwaHyoutenItiran
                    .Hyou2JikoShihongakuTensuu.P2 = KanmaNum(keisan.X21, True)
                    .Hyou2RiekigakuTensuu.P2 = KanmaNum(keisan.X22, True)
                    .Hyou2X2.P2 = KanmaNum(keisan.X2, True)
                    .Hyou2Y.P2 = KanmaNum(keisan.W, True)

                    gc = 0
                    For Each kari_gyousyu In Me.arrayKoshuCode
                        gyousyu = kari_gyousyu
                        i2 = gyousyu
                        strGyousyuCode = i2
                        If keisan.Gyoushu(i2) = True And i2 <> 980 And i2 <> 970 Then
                            If i2 = 50 Or i2 = 290 Then
                                intKinnou = 1
                            End If
                            gc = gc + 1
                            .Hyou4P2(gc).P1 = KanmaNum(keisan.P(i2), True)
                            .Hyou4P2(gc).X1 = KanmaNum(keisan.X1(i2), True)
                            .Hyou4P2(gc).Z = KanmaNum(keisan.Z(i2), True)
                            .Hyou4P2(gc).Z1 = KanmaNum(keisan.Z1(i2), True)
                            .Hyou4P2(gc).Z2 = KanmaNum(keisan.Z2(i2), True)
                        End If
                    Next

                    intKinnou = 0
                    If intKinnou = 1 Then
                        strGyousyuCode = 990
                        gc = gc + 1
                        .Hyou4P2(gc).P1 = KanmaNum(keisan.P(strGyousyuCode), True)
                        .Hyou4P2(gc).X1 = KanmaNum(keisan.X1(strGyousyuCode), True)
                        .Hyou4P2(gc).Z = KanmaNum(keisan.Z(strGyousyuCode), True)
                        .Hyou4P2(gc).Z1 = KanmaNum(keisan.Z1(strGyousyuCode), True)
                        .Hyou4P2(gc).Z2 = KanmaNum(keisan.Z2(strGyousyuCode), True)
                    End If
                    intKinnou = 0
                End With


                ' Pass 3 with Gekihen = 3, filling column P3 and Hyou4P3 row by row in the same
                ' order.
                .Gekihen = 3
                .CalcALL()

                With PrintDataYoko(intPageNumber).GekihenKanwaHyoutenItiran
                    .Hyou2JikoShihongakuTensuu.P3 = KanmaNum(keisan.X21, True)
                    .Hyou2RiekigakuTensuu.P3 = KanmaNum(keisan.X22, True)
                    .Hyou2X2.P3 = KanmaNum(keisan.X2, True)
                    .Hyou2Y.P3 = KanmaNum(keisan.W, True)

                    gc = 0
                    For Each kari_gyousyu In Me.arrayKoshuCode
                        gyousyu = kari_gyousyu
                        intWork = gyousyu
                        strGyousyuCode = intWork
                        If keisan.Gyoushu(intWork) = True And intWork <> 980 And intWork <> 970 Then
                            If intWork = 50 Or intWork = 290 Then
                                intKinnou = 1
                            End If
                            gc = gc + 1
                            .Hyou4P3(gc).P1 = KanmaNum(keisan.P(intWork), True)
                            .Hyou4P3(gc).X1 = KanmaNum(keisan.X1(intWork), True)
                            .Hyou4P3(gc).Z = KanmaNum(keisan.Z(intWork), True)
                            .Hyou4P3(gc).Z1 = KanmaNum(keisan.Z1(intWork), True)
                            .Hyou4P3(gc).Z2 = KanmaNum(keisan.Z2(intWork), True)
                        End If
                    Next

                    intKinnou = 0
                    If intKinnou = 1 Then
                        strGyousyuCode = 990
                        gc = gc + 1
                        .Hyou4P3(gc).P1 = KanmaNum(keisan.P(strGyousyuCode), True)
                        .Hyou4P3(gc).X1 = KanmaNum(keisan.X1(strGyousyuCode), True)
                        .Hyou4P3(gc).Z = KanmaNum(keisan.Z(strGyousyuCode), True)
                        .Hyou4P3(gc).Z1 = KanmaNum(keisan.Z1(strGyousyuCode), True)
                        .Hyou4P3(gc).Z2 = KanmaNum(keisan.Z2(strGyousyuCode), True)
                    End If
                    intKinnou = 0
                End With

                ' Pass 4 with Gekihen = 4, filling column P4 and Hyou4P4 in the same row order.
                .Gekihen = 4
                .CalcALL()

                With PrintDataYoko(intPageNumber).GekihenKanwaHyoutenItiran
                    .Hyou2JikoShihongakuTensuu.P4 = KanmaNum(keisan.X21, True)
                    .Hyou2RiekigakuTensuu.P4 = KanmaNum(keisan.X22, True)
                    .Hyou2X2.P4 = KanmaNum(keisan.X2, True)
                    .Hyou2Y.P4 = KanmaNum(keisan.W, True)

                    gc = 0
                    For Each kari_gyousyu In Me.arrayKoshuCode
                        gyousyu = kari_gyousyu
                        intWork = gyousyu
                        strGyousyuCode = intWork
                        If keisan.Gyoushu(intWork) = True And intWork <> 980 And intWork <> 970 Then
                            If intWork = 50 Or intWork = 290 Then
                                intKinnou = 1
                            End If
                            gc = gc + 1

                            .Hyou4P4(gc).P1 = KanmaNum(keisan.P(intWork), True)
                            .Hyou4P4(gc).X1 = KanmaNum(keisan.X1(intWork), True)
                            .Hyou4P4(gc).Z = KanmaNum(keisan.Z(intWork), True)
                            .Hyou4P4(gc).Z1 = KanmaNum(keisan.Z1(intWork), True)
                            .Hyou4P4(gc).Z2 = KanmaNum(keisan.Z2(intWork), True)
                        End If
                    Next

                    intKinnou = 0
                    If intKinnou = 1 Then
                        strGyousyuCode = 990
                        gc = gc + 1
                        .Hyou4P4(gc).P1 = KanmaNum(keisan.P(strGyousyuCode), True)
                        .Hyou4P4(gc).X1 = KanmaNum(keisan.X1(strGyousyuCode), True)
                        .Hyou4P4(gc).Z = KanmaNum(keisan.Z(strGyousyuCode), True)
                        .Hyou4P4(gc).Z1 = KanmaNum(keisan.Z1(strGyousyuCode), True)
                        .Hyou4P4(gc).Z2 = KanmaNum(keisan.Z2(strGyousyuCode), True)
                    End If
                    intKinnou = 0
                    ' gc is reset so the starring pass walks the same rows again, using the same
                    ' code filter as the four passes.
                    gc = 0

                    For Each kari_gyousyu In Me.arrayKoshuCode
                        gyousyu = kari_gyousyu
                        intWork = gyousyu
                        strGyousyuCode = intWork
                        If keisan.Gyoushu(intWork) = True And intWork <> 980 And intWork <> 970 Then
                            If intWork = 50 Or intWork = 290 Then
                                intKinnou = 1
                            End If
                            gc = gc + 1

                            ' The four P values are read back from the text cells filled above,
                            ' with 0 passed to bsVal as the fallback. The comparison therefore
                            ' works on what is already in the cells, not on fresh calculator
                            ' output.
                            intTempP1 = Me.cc.bsVal(.Hyou4P1(gc).P1, 0)
                            intTempP2 = Me.cc.bsVal(.Hyou4P2(gc).P1, 0)
                            intTempP3 = Me.cc.bsVal(.Hyou4P3(gc).P1, 0)
                            intTempP4 = Me.cc.bsVal(.Hyou4P4(gc).P1, 0)
                            ' Every column equal to the maximum gets a leading "*", so ties are
                            ' all marked. For example, with 700, 720, 720 and 690 the maximum is
                            ' 720, and columns P2 and P3 become "*" followed by their text.
                            intPMax = GetPMax(intTempP1, intTempP2, intTempP3, intTempP4)
                            If intTempP1 = intPMax Then
                                .Hyou4P1(gc).P1 = "*" & KanmaNum(intTempP1, True)
                            End If
                            If intTempP2 = intPMax Then
                                .Hyou4P2(gc).P1 = "*" & KanmaNum(intTempP2, True)
                            End If
                            If intTempP3 = intPMax Then
                                .Hyou4P3(gc).P1 = "*" & KanmaNum(intTempP3, True)
                            End If
                            If intTempP4 = intPMax Then
                                .Hyou4P4(gc).P1 = "*" & KanmaNum(intTempP4, True)
                            End If
                        End If
                    Next

                    intKinnou = 0
                    If intKinnou = 1 Then
                        strGyousyuCode = 990
                        gc = gc + 1
                        intTempP1 = Me.cc.bsVal(.Hyou4P1(gc).P1, 0)
                        intTempP2 = Me.cc.bsVal(.Hyou4P2(gc).P1, 0)
                        intTempP3 = Me.cc.bsVal(.Hyou4P3(gc).P1, 0)
                        intTempP4 = Me.cc.bsVal(.Hyou4P4(gc).P1, 0)
                        intPMax = GetPMax(intTempP1, intTempP2, intTempP3, intTempP4)
                        If intTempP1 = intPMax Then
                            .Hyou4P1(gc).P1 = "*" & KanmaNum(intTempP1, True)
                        End If
                        If intTempP2 = intPMax Then
                            .Hyou4P2(gc).P1 = "*" & KanmaNum(intTempP2, True)
                        End If
                        If intTempP3 = intPMax Then
                            .Hyou4P3(gc).P1 = "*" & KanmaNum(intTempP3, True)
                        End If
                        If intTempP4 = intPMax Then
                            .Hyou4P4(gc).P1 = "*" & KanmaNum(intTempP4, True)
                        End If
                    End If
                    intKinnou = 0
                End With

                ' Puts back the Gekihen value saved at entry. Without this, keisan would be left
                ' at setting 4 for any later use.
                .Gekihen = intGekihenTemp   '保存してあった激変緩和措置の状態に戻す

            End With
        Catch ex As Exception
            Throw ex
        Finally
            ' Releases the factory reference. The keisan object obtained from it is not reset here
            ' apart from Gekihen.
            kf = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns the largest of four values, starting from a floor of 0. For 650, 710, 710 and 690 it
    ''' returns 710. If every value is zero or below it returns 0, so in the caller no column
    ''' matches and none is starred unless one of them is exactly 0. Errors are swallowed, and the
    ''' function then returns its default of 0.
    ''' </summary>
    Private Function GetPMax(ByVal P1 As Integer, ByVal P2 As Integer, ByVal P3 As Integer, ByVal P4 As Integer) As Integer
        Dim intPMax As Integer
        Try
            intPMax = 0
            If P1 > intPMax Then intPMax = P1
            If P2 > intPMax Then intPMax = P2
            If P3 > intPMax Then intPMax = P3
            If P4 > intPMax Then intPMax = P4
            GetPMax = intPMax
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Splits a date into era, year, month and day parts. Each part from cc.bsWAREKI is passed to
    ''' cc.ConvTextToStrAry with a length of 2, and the parts are stored in the matching fields of
    ''' StruWarekiNenGatuHi.
    ''' </summary>
    Private Function Set分解和暦年月日(ByVal dDate As Date) As StruWarekiNenGatuHi

        If IsDate(dDate) = True Then
            Set分解和暦年月日.Gengo = (cc.ConvTextToStrAry(cc.bsWAREKI(dDate).Gengo, 2, False))
            Set分解和暦年月日.Nen = (cc.ConvTextToStrAry(cc.bsWAREKI(dDate).str年, 2, False))
            Set分解和暦年月日.Gatu = (cc.ConvTextToStrAry(cc.bsWAREKI(dDate).str月, 2, False))
            Set分解和暦年月日.Hi = (cc.ConvTextToStrAry(cc.bsWAREKI(dDate).str日, 2, False))
        Else
            Set分解和暦年月日.Gengo = (cc.ConvTextToStrAry("", 2, False))
            Set分解和暦年月日.Nen = (cc.ConvTextToStrAry("", 2, False))
            Set分解和暦年月日.Gatu = (cc.ConvTextToStrAry("", 2, False))
            Set分解和暦年月日.Hi = (cc.ConvTextToStrAry("", 2, False))
        End If

    End Function

    ''' <summary>
    ''' Turns a date into a two-digit year string in which January to March count toward the
    ''' previous year. The function returns "" if any step throws, because the result is set to ""
    ''' before the Try block.
    ''' </summary>
    Private Function Conv許可年To許可年度(ByVal dDate As Date) As String

        Conv許可年To許可年度 = ""

        Try

            Dim d1 As Date
            Dim tmpVal As Integer
            ' The year, month and day strings all come from separate calls to cc.bsWAREKI on the
            ' same dDate.
            Dim sNen As String = Me.cc.bsWAREKI(dDate).str年
            Dim sTsuki As String = Me.cc.bsWAREKI(dDate).str月
            Dim sHi As String = Me.cc.bsWAREKI(dDate).str日
            Dim sGengou As String = Me.cc.Chg略号和暦年月日(Me.cc.bsWAREKI(dDate).Gengo)
            ' If this parse throws, control goes to the empty Catch block, and the function
            ' returns the "" set above.
            d1 = System.DateTime.Parse(sGengou & sNen & "/" & sTsuki & "/" & sHi).ToShortDateString

            tmpVal = 0
            ' Months 1 to 3 belong to the previous year. For example, year "05" with month "03"
            ' gives 4, while the same year with month "04" gives 5.
            If CInt(sTsuki) < 4 Then
                tmpVal = CInt(sNen) - 1
            Else
                tmpVal = CInt(sNen)
            End If

            ' The "0#" format pads to two digits, so 4 becomes "04" and 12 stays "12".
            Conv許可年To許可年度 = Format(tmpVal, "0#")
            Exit Function
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Returns eight strings for the applicant block of a form. Index 0 is never written and stays
    ''' "". Indexes 1 to 5 hold name lines, and indexes 6 and 7 hold role labels.
    ''' </summary>
    Private Function SetShinseishaName() As String()

        Dim ss() As String = {"", "", "", "", "", "", "", ""}

        Dim intSS As Integer = 0
        Dim flgTatenin As Boolean = False

        Try

            Dim sTempButtanken As String
            Dim sTempKeiyaku As String
            sTempButtanken = ""
            sTempKeiyaku = ""


            ' When there is no examination code (a value below 1), all eight slots are returned
            ' blank.
            If ShinsaData.FormPrintInfo.ShinsaCode < 1 Then
                SetShinseishaName = ss
                Exit Function
            End If

            Dim sHenkan1 As String
            Dim sHenkan2 As String
            Dim Work4() As String
            Dim Work5() As String

            ' CRLF pairs are first reduced to CR, so a single Split on CR turns either line-break
            ' style into one array element per line.
            sHenkan1 = ShinsaData.FormPrintInfo.Shinseisya.Replace(vbCrLf, vbCr)
            sHenkan2 = ShinsaData.FormPrintInfo.Syoshi.Replace(vbCrLf, vbCr)
            Work4 = sHenkan1.Split(vbCr)
            Work5 = sHenkan2.Split(vbCr)

            ' A non-blank first line in Syoshi selects the layout with two parties. Its first two
            ' lines fill slots 4 and 5.
            If Trim(Work5(0)).Length > 0 Then
                flgTatenin = True
                ss(4) = Work5(0)
            End If
            If UBound(Work5) >= 1 Then
                If Trim(Work5(1)).Length > 0 Then
                    ss(5) = Work5(1)
                End If
            End If

            ' Layout with two parties: the applicant lines go to slots 1 to 3, and both role
            ' labels are filled, with "申請者" in slot 6 and "代理人" in slot 7.
            If flgTatenin = True Then
                ss(6) = "申請者"
                ss(7) = "代理人"

                If Trim(Work4(0)).Length > 0 Then
                    flgTatenin = True
                    ss(1) = Work4(0)
                End If
                If UBound(Work4) >= 1 Then
                    If Trim(Work4(1)).Length > 0 Then
                        ss(2) = Work4(1)
                    End If
                End If
                If UBound(Work4) >= 1 Then
                    If Trim(Work4(2)).Length > 0 Then
                        ss(3) = Work4(2)
                    End If
                End If
            Else
                ' Layout with the applicant only: the applicant lines shift down to slots 3 to 5,
                ' so they sit next to the single "申請者" label in slot 7, and slots 1, 2 and 6 are
                ' blanked.
                ss(1) = ""
                ss(2) = ""
                ss(6) = ""
                ss(7) = "申請者"

                If Trim(Work4(0)).Length > 0 Then
                    flgTatenin = True
                    ss(3) = Work4(0)
                End If
                If UBound(Work4) >= 1 Then
                    If Trim(Work4(1)).Length > 0 Then
                        ss(4) = Work4(1)
                    End If
                End If
                If UBound(Work4) >= 1 Then
                    If Trim(Work4(2)).Length > 0 Then
                        ss(5) = Work4(2)
                    End If
                End If
            End If


        Catch ex As Exception
        End Try
        ' Whatever slots were filled before any exception are returned, so a failure part-way
        ' gives a partly filled block rather than an error.
        SetShinseishaName = ss
    End Function


    ''' <summary>
    ''' Adds one page to the print set and sets up its form record with empty values before the
    ''' detail data is written.
    ''' </summary>
    Private Sub GetData経営状況分析申請書()


        '経営状況分析の申請書取得

        Dim cls経営状況分析申請書 As New Cls経営状況分析申請書
        Try

            ' The counter is raised first, and ReDim Preserve then grows PrintDataTate to that
            ' index. Earlier pages are kept, and the new page takes the new last slot.
            intPageNumberTate = intPageNumberTate + 1
            ReDim Preserve PrintDataTate(intPageNumberTate)
            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouType.C_KeieijyoukyouBunsekiShinseisho
            ' The report file name is looked up from IntChouhyouType, so the type must be set on
            ' the line above before this lookup.
            PrintDataTate(intPageNumberTate).ReportFileName = cls経営状況分析申請書.GetChouhyouTypeToReportFileName(
                                                                                    PrintDataTate(intPageNumberTate).IntChouhyouType)
            With PrintDataTate(intPageNumberTate)
                .KeieijoukyouBunsekiShinseisho.TextDate = ""
                .KeieijoukyouBunsekiShinseisho.ShinsaKikan = ""
                .KeieijoukyouBunsekiShinseisho.Riji = ""

                .KeieijoukyouBunsekiShinseisho.TextShinseisya1 = ""
                .KeieijoukyouBunsekiShinseisho.TextShinseisya2 = ""
                .KeieijoukyouBunsekiShinseisho.TextShinseisya3 = ""
                .KeieijoukyouBunsekiShinseisho.TextShinseisya4 = ""
                .KeieijoukyouBunsekiShinseisho.TextShinseisya5 = ""
                .KeieijoukyouBunsekiShinseisho.TextShinseisha6 = ""
                .KeieijoukyouBunsekiShinseisho.TextShinseisha7 = ""

                ' The date, permit and year sub-records come from the Clear helpers rather than
                ' from "", so each one starts as a fully formed blank structure.
                .KeieijoukyouBunsekiShinseisho.ShinseiDate = cls経営状況分析申請書.Clear年月日()
                .KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData = cls経営状況分析申請書.Clear審査許可データ()
                .KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData = cls経営状況分析申請書.Clear審査許可データ()
                .KeieijoukyouBunsekiShinseisho.KijunDate = cls経営状況分析申請書.Clear年月日()
                .KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo = cls経営状況分析申請書.Clear審査年度データ()
                .KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo = cls経営状況分析申請書.Clear審査年度データ()
                .KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo = cls経営状況分析申請書.Clear審査年度データ()

                .KeieijoukyouBunsekiShinseisho.HoujinKojin = ""
                .KeieijoukyouBunsekiShinseisho.ZenShinseiUmu = ""
                .KeieijoukyouBunsekiShinseisho.TandokuRenketu = ""

                ' Fixed-width fields are built with cc.ConvTextToStrAry at their own lengths: 40
                ' for the trade name and address, 20 and 10 for the two name fields, 13 for the
                ' phone number, and 7 for the postal code.
                .KeieijoukyouBunsekiShinseisho.SyougouKana = cc.ConvTextToStrAry("", 40, False)
                .KeieijoukyouBunsekiShinseisho.Syougou = cc.ConvTextToStrAry("", 40, False)
                .KeieijoukyouBunsekiShinseisho.ShimeiKana = cc.ConvTextToStrAry("", 20, False)
                .KeieijoukyouBunsekiShinseisho.Shimei = cc.ConvTextToStrAry("", 10, False)
                .KeieijoukyouBunsekiShinseisho.SyozaiCode = cc.ConvTextToStrAry("", 5, False)
                .KeieijoukyouBunsekiShinseisho.Syozai = cc.ConvTextToStrAry("", 40, False)
                .KeieijoukyouBunsekiShinseisho.Yuubin = cc.ConvTextToStrAry("", 7, False)
                .KeieijoukyouBunsekiShinseisho.Tel = cc.ConvTextToStrAry("", 13, False)

                .KeieijoukyouBunsekiShinseisho.GenkaSyoukyaku = cc.ConvTextToStrAry("", 10, False)
                .KeieijoukyouBunsekiShinseisho.ZenGenkaSyoukyaku = cc.ConvTextToStrAry("", 10, False)
                .KeieijoukyouBunsekiShinseisho.Bikou = cc.ConvTextToStrAry("", 8, False)

                .KeieijoukyouBunsekiShinseisho.RenrakusakiSyozoku = ""
                .KeieijoukyouBunsekiShinseisho.RenrakusakiShimei = ""
                .KeieijoukyouBunsekiShinseisho.RenrakusakiTel = ""
                .KeieijoukyouBunsekiShinseisho.RenrakusakiFax = ""

                .KeieijoukyouBunsekiShinseisho.Syounin = ""
                .KeieijoukyouBunsekiShinseisho.ZenZenGenka = ""
                .KeieijoukyouBunsekiShinseisho.GyouseiSyoshi = ""

                ' This call runs after every field has been cleared, so anything it sets replaces
                ' the blanks on the new page.
                SetData経営状況分析申請書()

            End With    'PrintDataTate(intPageNumberTate)

        Catch ex As Exception
            ' Any failure here is passed on to the caller. The counter has already been raised and
            ' the array grown by this point.
            Throw ex
        Finally
            cls経営状況分析申請書 = Nothing
        End Try

    End Sub


End Class
