' Builds the landscape pages of an overall diagnosis report, one page per qualifying work type,
' and fills each page with comments, scale labels and bar lengths. GetData経審の総合診断 loads the
' registration and completed-amount lists for ShinsaCode. For each entry with ShinseiFlg 1 and a
' code outside the excluded set, it appends a cleared page to PrintDataYoko and then calls
' SetData経審の総合診断. SetData runs the score calculation, looks up ranks and averages per item, and
' fills that same page through the shared intPageNumberYoko index and the shared comment buffer.
' The remaining functions map ranks to fixed wording, format bound values, or scale values into
' bar lengths.
Option Strict Off
Option Explicit On
Imports Shinsa10CalcLib
Partial Public Class ChouhyouPrintOut

    ''' <summary>
    ''' 経営状況診断表コメント取得処理（非Pｓ項目用）
    ''' </summary>
    ''' <param name="nRanku">ランク値</param>
    ''' <returns>コメント</returns>
    ''' <remarks></remarks>
    Private Function Get経営状況診断表コメント(ByVal nRanku As Integer) As String

        ' The result starts empty, so a rank outside 0–10 (for example -1 or 11) matches no Case
        ' and returns "". A swallowed exception also returns "".
        Get経営状況診断表コメント = ""

        Try
            Select Case nRanku
                Case 0, 1, 2, 3
                    Get経営状況診断表コメント = "・極めて低調な水準にあり、早急に改善に向けた行動をとる必要があります。"
                Case 4
                    Get経営状況診断表コメント = "・平均以下の水準であり、改善に向けた行動をとる必要があります。"
                Case 5
                    Get経営状況診断表コメント = "・平均的水準ですが、改善に向けた行動をとる必要があります。"
                Case 6
                    Get経営状況診断表コメント = "・平均以上の水準にありますが、まだ、改善の余地があります。"
                Case 7, 8
                    Get経営状況診断表コメント = "・良好な状態にあり、当面問題はありません。"
                Case 9, 10
                    Get経営状況診断表コメント = "・極めて良好な状態にあり、この状態を維持するようにしてください。"
            End Select
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' 経営状況診断表コメント取得処理（非Pｓ項目用）
    ''' </summary>
    ''' <param name="nMin">下限平均値</param>
    ''' <param name="nMax">上限平均値</param>
    ''' <param name="isUp">True：上限、False:下限</param>
    ''' <param name="boolPs">True:Pｓの時の処理（文字付加のため）</param>
    ''' <returns>コメント</returns>
    ''' <remarks></remarks>
    Private Function Get経営状況診断表コメント低(ByVal nMin As Double, ByVal nMax As Double, ByVal isUp As Boolean, Optional ByVal boolPs As Boolean = False) As String

        ' Returns "" if formatting throws. "％" is placed between the number and "(低)" only when
        ' boolPs is True.
        Get経営状況診断表コメント低 = ""

        Try
            Dim str As String = ""
            If boolPs = True Then
                str = "％"
            End If

            ' With isUp True the low label shows nMin, otherwise nMax. For example, nMin=12.34,
            ' isUp=True and boolPs=True give "12.3％(低)".
            If isUp = True Then
                Get経営状況診断表コメント低 = Format(nMin, "#0.0") & str & "(低)"
            Else
                Get経営状況診断表コメント低 = Format(nMax, "#0.0") & str & "(低)"
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' 経営状況診断表コメント取得処理（非Pｓ項目用）
    ''' </summary>
    ''' <param name="nMin">下限平均値</param>
    ''' <param name="nMax">上限平均値</param>
    ''' <param name="isUp">True：上限、False:下限</param>
    ''' <param name="boolPs">True:Pｓの時の処理（文字付加のため）</param>
    ''' <returns>コメント</returns>
    ''' <remarks></remarks>
    Private Function Get経営状況診断表コメント高(ByVal nMin As Double, ByVal nMax As Double, ByVal isUp As Boolean, Optional ByVal boolPs As Boolean = False) As String

        Get経営状況診断表コメント高 = ""

        Try
            Dim str As String = ""
            If boolPs = True Then
                str = "％"
            End If

            ' This mirrors the 低 function with the bounds swapped: isUp True shows nMax. For
            ' example, nMax=3 gives "3.0(高)".
            If isUp = True Then
                Get経営状況診断表コメント高 = Format(nMax, "#0.0") & str & "(高)"
            Else
                Get経営状況診断表コメント高 = Format(nMin, "#0.0") & str & "(高)"
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' 経審の総合診断データ取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData経審の総合診断()

        ' This instance only supplies the report file name and the cleared row templates. SetData
        ' creates its own instance.
        Dim outData As New Cls経審の総合診断
        Dim db As New DbTableShinsa10
        Dim frmWait As WaitForm = Nothing

        Try
            ' Both loads must run before DataShinsa10 is read, because the list is taken from it.
            db.GetDataShinsaTouroku(ShinsaCode)
            db.GetDataKanseiKoujidaka(ShinsaCode)
            Dim ShinsaData As DbTableShinsa10.TableShinsaData = db.DataShinsa10

            ' A positive ShinsaCode in entry 0 is the test for data being present. Otherwise no
            ' page is added and no wait form is shown.
            If ShinsaData.KanseiKoujidakaList(0).ShinsaCode > 0 Then

                Dim intWork As Integer
                Dim i As Integer
                frmWait = New WaitForm
                frmWait.ProgressBar1.Minimum = 0
                ' The loop stops at UBound - 1, and the progress maximum matches that last visited
                ' index. For example, UBound 5 visits 0–4 with a maximum of 4.
                frmWait.ProgressBar1.Maximum = UBound(ShinsaData.KanseiKoujidakaList) - 1
                frmWait.Show()
                ' DoEvents lets the wait form paint before the loop blocks the UI thread.
                System.Windows.Forms.Application.DoEvents()

                For i = 0 To UBound(ShinsaData.KanseiKoujidakaList) - 1
                    intWork = ShinsaData.KanseiKoujidakaList(i).KousyuCode
                    ' Only entries with ShinseiFlg 1 can produce a page. Other entries only
                    ' advance the progress bar.
                    If ShinsaData.KanseiKoujidakaList(i).ShinseiFlg = 1 Then
                        '獲得工事
                        Select Case intWork
                            Case 11, 51, 111, 980, 990, 999
                                '機械等、輸入、Total、他
                            Case Else
                                ' The counter is raised and the array grown with Preserve before
                                ' anything is written, so earlier pages survive and SetData writes
                                ' to this new last index.
                                intPageNumberYoko = intPageNumberYoko + 1
                                ReDim Preserve PrintDataYoko(intPageNumberYoko)
                                PrintDataYoko(intPageNumberYoko).Landscape = True
                                PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KeisinNoSougouShindan
                                PrintDataYoko(intPageNumberYoko).ReportFileName = outData.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

                                '経審の総合診断データセット
                                With PrintDataYoko(intPageNumberYoko)
                                    .KeisinNoSougouShindan.TextDate = ""
                                    .KeisinNoSougouShindan.Kigyoumei = ""
                                    .KeisinNoSougouShindan.KyokaBangou = ""
                                    .KeisinNoSougouShindan.Kessannki = ""
                                    .KeisinNoSougouShindan.TextAppName = ""
                                    .KeisinNoSougouShindan.TextKoushuName = ""
                                    .KeisinNoSougouShindan.TextSougouShindan = ""
                                    .KeisinNoSougouShindan.T1X1 = outData.ClearKeisinNoSougouShindanRow1
                                    .KeisinNoSougouShindan.T1X2 = outData.ClearKeisinNoSougouShindanRow1
                                    .KeisinNoSougouShindan.T1Y = outData.ClearKeisinNoSougouShindanRow1
                                    .KeisinNoSougouShindan.T1Z = outData.ClearKeisinNoSougouShindanRow1
                                    .KeisinNoSougouShindan.T1W = outData.ClearKeisinNoSougouShindanRow1

                                    .KeisinNoSougouShindan.SougouHyouten = ""
                                    .KeisinNoSougouShindan.TextSougou = ""
                                    ' ReDim gives indices 0–4. Only 1–4 are blanked here, and
                                    ' SetData later fills them from nMemori(0..3).
                                    ReDim .KeisinNoSougouShindan.TextMemori(4)
                                    Dim intKey As Integer
                                    For intKey = 1 To 4
                                        .KeisinNoSougouShindan.TextMemori(intKey) = ""
                                    Next
                                    .KeisinNoSougouShindan.LineSougouSize = 0

                                    .KeisinNoSougouShindan.T4X1 = outData.ClearKeisinNoSougouShindanRow2
                                    .KeisinNoSougouShindan.T4X2 = outData.ClearKeisinNoSougouShindanRow2
                                    .KeisinNoSougouShindan.T4Y = outData.ClearKeisinNoSougouShindanRow2
                                    .KeisinNoSougouShindan.T4Z = outData.ClearKeisinNoSougouShindanRow2
                                    .KeisinNoSougouShindan.T4W = outData.ClearKeisinNoSougouShindanRow2

                                    .KeisinNoSougouShindan.TextHikaku = ""
                                End With

                                ' Must run while intPageNumberYoko still points at the page just
                                ' prepared, because SetData writes through that index.
                                Call SetData経審の総合診断(intWork)
                        End Select
                    End If
                    ' Progress advances for every visited entry, including skipped ones.
                    frmWait.ProgressBar1.Value = i
                    System.Windows.Forms.Application.DoEvents()
                Next

                frmWait.Close()
                frmWait = Nothing

            End If

        Catch ex As Exception
            ' Passes the failure to the caller. The Finally block still closes the wait form
            ' first.
            Throw ex

        Finally
            ' Only non-Nothing when an exception left the form open. The normal path has already
            ' closed it.
            If frmWait IsNot Nothing Then
                frmWait.Close()
                frmWait = Nothing
            End If
            db = Nothing
            outData = Nothing

        End Try

    End Sub


    ''' <summary>
    ''' Maps nVal onto 0–100 piecewise-linearly. The five bands nMin–Memori(0), then Memori(0..3),
    ''' then up to nMax each get 20 units. Example: nMin=400, Memori={600,700,800,900}, nVal=750
    ''' gives 20*(750-700)/(800-700)+40 = 50. Memori needs at least four elements; a Nothing array
    ''' throws and the swallowed exception returns 0.
    ''' </summary>
    Private Function GetLineSize総合評点(ByVal nVal As Integer, ByVal nMin As Double, ByVal nMax As Double, ByVal intLineMaxSize As Integer, ByVal Memori() As Integer) As Integer

        GetLineSize総合評点 = 0

        Try
            ' Clamping to nMax makes the top band end at exactly 100. Values below nMin are not
            ' clamped and give a negative length.
            If nVal >= nMax Then
                nVal = nMax
            End If

            ' These are separate Ifs, but the bands do not overlap, so only one assignment
            ' applies. The Double result is rounded into the Integer return value.
            If nVal < Memori(0) Then
                GetLineSize総合評点 = 20 * (nVal - nMin) / (Memori(0) - nMin)
            End If

            If nVal >= Memori(0) And nVal < Memori(1) Then
                GetLineSize総合評点 = 20 * (nVal - Memori(0)) / (Memori(1) - Memori(0)) + 20
            End If

            If nVal >= Memori(1) And nVal < Memori(2) Then
                GetLineSize総合評点 = 20 * (nVal - Memori(1)) / (Memori(2) - Memori(1)) + 40
            End If

            If nVal >= Memori(2) And nVal < Memori(3) Then
                GetLineSize総合評点 = 20 * (nVal - Memori(2)) / (Memori(3) - Memori(2)) + 60
            End If

            If nVal >= Memori(3) Then
                GetLineSize総合評点 = 20 * (nVal - Memori(3)) / (nMax - Memori(3)) + 80
            End If

        Catch ex As Exception
        End Try

    End Function

    Private Function GetLineSize比較(ByVal nVal As Integer, ByVal intLineMaxSize As Integer) As Integer

        GetLineSize比較 = 0

        Try
            ' Scales a percentage so that 50 equals intLineMaxSize. With 75 from SetData and
            ' inputs clamped to ±25, 25 gives 37.5, which rounds to 38, and 10 gives 15.
            GetLineSize比較 = nVal * intLineMaxSize / (50)
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' 項目別評価コメント取得処理
    ''' </summary>
    ''' <param name="nRanku">ランク値</param>
    ''' <returns>コメント</returns>
    ''' <remarks></remarks>
    Private Function Get審査項目別評価コメント(ByVal nRanku As Integer) As String

        Get審査項目別評価コメント = ""

        Try

            ' Cases are tested top-down, so each threshold covers values up to the one above it.
            ' For example, 85 falls in the ">= 81" band, and anything below 3, including
            ' negatives, gets the last wording.
            Select Case nRanku
                Case Is >= 100
                    Get審査項目別評価コメント = "トップに位置しています｡"
                Case Is >= 99
                    Get審査項目別評価コメント = "トップ層にいます。"
                Case Is >= 98
                    Get審査項目別評価コメント = "上位層に位置しています。"
                Case Is >= 81
                    Get審査項目別評価コメント = "中の上と上位層の中間に位置しています｡"
                Case Is >= 69
                    Get審査項目別評価コメント = "中の上の水準です｡"
                Case Is >= 50
                    Get審査項目別評価コメント = "中位に位置しています｡"
                Case Is >= 31
                    Get審査項目別評価コメント = "中の下の水準です｡"
                Case Is >= 19
                    Get審査項目別評価コメント = "下位層に位置しています｡"
                Case Is >= 7
                    Get審査項目別評価コメント = "低位の水準です｡"
                Case Is >= 3
                    Get審査項目別評価コメント = "きわめて低位の水準です｡"
                Case Else
                    Get審査項目別評価コメント = "最低水準です｡"
            End Select
        Catch ex As Exception
        End Try

    End Function

    Private Function Get総合診断コメント(ByVal nRanku As Double) As String

        Get総合診断コメント = ""

        Try

            ' nRanku is a Double, and the To ranges include only their end points and the values
            ' between. A fractional value such as 99.5 or 96.5 matches no range and falls to Case
            ' Else, returning "".
            Select Case nRanku

                Case Is >= 100
                    Get総合診断コメント = "総合評点は最優良クラスです。このままの状態を確保するように努めてください。"
                Case 97 To 99
                    Get総合診断コメント = "総合評点は優良クラスです。このままの状態を確保するように努めてください。"
                Case 90 To 96
                    Get総合診断コメント = "総合評点は良好クラスです。優良クラスを目指すように努めてください。"
                Case 60 To 89
                    Get総合診断コメント = "総合評点は平均クラスです。良好クラスを目指すように努めてください。"
                Case Is <= 59
                    Get総合診断コメント = "総合評点は努力クラスです。平均クラスを目指して努力するよう努めてください。"
                Case Else
                    Get総合診断コメント = ""
            End Select
        Catch ex As Exception
        End Try

    End Function

    Private Function Set同工種比較評点(ByVal nVal As Integer, ByVal nHeikin As Double) As String
        Set同工種比較評点 = ""
        Try
            ' The first line is the value, then CrLf, then the average in parentheses. For
            ' example, 850 and 812.5 give "850点" and "(812.5点)". An average of 0 or less shows
            ' "(---点)".
            Set同工種比較評点 = Set同工種比較評点 & nVal & "点" & ControlChars.CrLf
            If nHeikin > 0 Then
                Set同工種比較評点 = Set同工種比較評点 & "(" & nHeikin & "点)"
            Else
                Set同工種比較評点 = Set同工種比較評点 & "(---点)"
            End If
        Catch ex As Exception
        End Try
    End Function
    Private Function Calc同工種比較PS(ByVal nVal As Integer, ByVal nHeikin As Double) As Integer
        Calc同工種比較PS = 0
        Try
            Dim nValWork As Integer = nVal
            ' The average is rounded to an Integer before use, so 812.5 becomes 812.
            Dim nHeikinWork As Integer = nHeikin
            ' Fix(x + 0.5) rounds half up for positive results. Example: 900 against 800 gives
            ' 100*100/800 = 12.5, then 13. An average of 0 makes the quotient non-finite, the
            ' Integer conversion fails, and the swallowed exception leaves 0.
            Calc同工種比較PS = Fix(((nValWork - nHeikinWork) * 100) / nHeikinWork + 0.5)
            ' Clamping to ±25 keeps the comparison bar within ±38 when scaled by GetLineSize比較
            ' with 75.
            If Calc同工種比較PS > 25 Then Calc同工種比較PS = 25
            If Calc同工種比較PS < -25 Then Calc同工種比較PS = -25
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>経審の総合診断データ登録処理</summary>
    ''' <remarks></remarks>
    Private Sub SetData経審の総合診断(ByVal intKoushuCode As Integer)

        ' This instance is reused for every item, with intFldType switched before each rank,
        ' minimum or maximum lookup.
        Dim outData As New Cls経審の総合診断
        Dim instKeisan As New KeisanY
        Dim KeisanF As New KeisanFactory

        Try
            Dim nMemori() As Integer
            Dim nMin As Double = 0
            Dim nMax As Double = 0
            Dim nTen As Double = 0
            Dim nRank As Integer = 0
            Dim nKomoku As Double = 0

            '総合点登録
            Dim nHikakuPS As Integer = 0
            Dim nHeikin As Double = 0
            Dim nMaxBar As Integer = 0
            Dim intSougouHyouten As Integer

            ' Simulation mode uses the in-memory _Keisan. Otherwise a calculator is built from
            ' ShinsaCode.
            If IsSimulationMode = True Then
                instKeisan.Comp = _Keisan
            Else
                instKeisan.Comp = KeisanF.GetKeisanClass(ShinsaCode)
            End If
            ' The calculator gets one tenth of the code, rounded, so 220 becomes 22. P, X1 and Z
            ' below are still indexed with the full code.
            instKeisan.KoushuCode = CInt(intKoushuCode * 0.1)
            instKeisan.Calc()


            With PrintDataYoko(intPageNumberYoko)
                .KeisinNoSougouShindan.TextDate = cc.bsWAREKI(Now()).str年月日 & " 出力"
                .KeisinNoSougouShindan.Kigyoumei = instKeisan.Comp.Shougou
                .KeisinNoSougouShindan.KyokaBangou = cc.bsVal(instKeisan.Comp.Kyokabangou, "         ") & "号"
                .KeisinNoSougouShindan.Kessannki = cc.bsVal(instKeisan.Comp.Kessanki, "　　  年  月  期")
                .KeisinNoSougouShindan.TextAppName = AppName
                ' The work type, region and field type P are set before Getランク and Getメモリ, which
                ' take no other selector arguments.
                intSougouHyouten = cc.bsVal(instKeisan.Comp.P(intKoushuCode), 0)
                outData.int工種コード = intKoushuCode
                outData.dbl地区コード = instKeisan.TodofukenCode
                outData.intFldType = DbTableSogoRankuCls.nFldType.p
                nRank = outData.Getランク(intSougouHyouten)
                '(02)2007/07/10 ↓
                nMemori = outData.Getメモリ()
                '(02)2007/07/10 ↑
                If IsArray(nMemori) Then
                    For intKey As Integer = 1 To 4    '(02)2007/07/10
                        .KeisinNoSougouShindan.TextMemori(intKey) = nMemori(intKey - 1)  '(02)2007/07/10
                    Next
                End If
                .KeisinNoSougouShindan.TextKoushuName = "(対象工種：" & Get工種名(intKoushuCode) & " 工事)"

                'コメント01データセット
                Call Setコメント桁数(54)
                Call Clearコメント()
                Call Addコメント(Get総合診断コメント(nRank), "")
                Call Addコメント("また、同工種・同規模の企業の比較については、[3] の  バーチャートを参照して下さい。", "")
                .KeisinNoSougouShindan.TextSougouShindan = Getコメント()

                'セット
                .KeisinNoSougouShindan.SougouHyouten = Format(intSougouHyouten, "#0") & " 点"
            End With

            'コメント02データセット
            Call Setコメント桁数(62)
            Call Clearコメント()
            ' The rank is turned into an upper percentage: rank 95 gives "6". Rank 0 is
            ' special-cased to "100" instead of 101.
            Dim strCom As String = 101 - nRank
            If nRank = 0 Then strCom = "100"
            Call Addコメント("当社データベースの中の上位" & strCom & "%です。", "")
            Call Addコメント("※　" & instKeisan.TodofukenName & "のデータです｡", "")
            PrintDataYoko(intPageNumberYoko).KeisinNoSougouShindan.TextSougou = Getコメント()

            '棒グラフ総合評点

            nMin = outData.GetMin()
            nMax = outData.GetMax()


            ' Uses the minimum and maximum read just above while intFldType is still P, so the
            ' total-score bar is scaled to the total score's range.
            PrintDataYoko(intPageNumberYoko).KeisinNoSougouShindan.LineSougouSize = GetLineSize総合評点(intSougouHyouten, nMin, nMax, 100, nMemori)
            nMaxBar = 100
            'コメント04データセット
            Call Setコメント桁数(44)

            With PrintDataYoko(intPageNumberYoko)
                'X1
                outData.intFldType = DbTableSogoRankuCls.nFldType.x
                nMin = outData.GetMin()
                nMax = outData.GetMax()
                ' X1 and Z are indexed by work type. X2, Y and W are single values for the
                ' company.
                nKomoku = instKeisan.Comp.X1(intKoushuCode)
                nRank = outData.Getランク(nKomoku)
                .KeisinNoSougouShindan.T1X1.Text = Get審査項目別評価コメント(nRank)
                .KeisinNoSougouShindan.T1X1.LineSize = nRank

                'X2
                outData.intFldType = DbTableSogoRankuCls.nFldType.x2
                nMin = outData.GetMin()
                nMax = outData.GetMax()
                nKomoku = instKeisan.Comp.X2
                nRank = outData.Getランク(nKomoku)
                .KeisinNoSougouShindan.T1X2.Text = Get審査項目別評価コメント(nRank)
                .KeisinNoSougouShindan.T1X2.LineSize = nRank

                'Y
                outData.intFldType = DbTableSogoRankuCls.nFldType.y
                nMin = outData.GetMin()
                nMax = outData.GetMax()
                nKomoku = instKeisan.Comp.Y
                nRank = outData.Getランク(nKomoku)
                .KeisinNoSougouShindan.T1Y.Text = Get審査項目別評価コメント(nRank)
                .KeisinNoSougouShindan.T1Y.LineSize = nRank

                'Z
                outData.intFldType = DbTableSogoRankuCls.nFldType.z
                nMin = outData.GetMin()
                nMax = outData.GetMax()
                nKomoku = instKeisan.Comp.Z(intKoushuCode)
                nRank = outData.Getランク(nKomoku)
                .KeisinNoSougouShindan.T1Z.Text = Get審査項目別評価コメント(nRank)
                .KeisinNoSougouShindan.T1Z.LineSize = nRank

                'W
                outData.intFldType = DbTableSogoRankuCls.nFldType.w
                nMin = outData.GetMin()
                nMax = outData.GetMax()
                nKomoku = instKeisan.Comp.W
                nRank = outData.Getランク(nKomoku)
                .KeisinNoSougouShindan.T1W.Text = Get審査項目別評価コメント(nRank)
                .KeisinNoSougouShindan.T1W.LineSize = nRank
            End With


            ' Loads averages keyed by region, work type and total score into val平均. Every
            ' comparison below and the closing text read from it.
            Call outData.Get平均(instKeisan.TodofukenCode, intKoushuCode, intSougouHyouten)
            ' Full bar length for the comparison chart. Combined with the ±25 clamp, this gives
            ' bars of at most ±38.
            nMaxBar = 75

            With PrintDataYoko(intPageNumberYoko)
                'X1
                nKomoku = instKeisan.Comp.X1(intKoushuCode)
                nHeikin = outData.val平均.KkdHtn
                ' nKomoku is a Double passed to an Integer parameter, so it is rounded on the way
                ' in.
                nHikakuPS = Calc同工種比較PS(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4X1.Hyouten = Set同工種比較評点(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4X1.LineSize = GetLineSize比較(nHikakuPS, nMaxBar)

                'X2
                nKomoku = instKeisan.Comp.X2
                nHeikin = outData.val平均.JssHtn
                nHikakuPS = Calc同工種比較PS(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4X2.Hyouten = Set同工種比較評点(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4X2.LineSize = GetLineSize比較(nHikakuPS, nMaxBar)

                'Y
                nKomoku = instKeisan.Comp.Y
                nHeikin = outData.val平均.KjkHtn
                nHikakuPS = Calc同工種比較PS(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4Y.Hyouten = Set同工種比較評点(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4Y.LineSize = GetLineSize比較(nHikakuPS, nMaxBar)

                'Z
                nKomoku = instKeisan.Comp.Z(intKoushuCode)
                nHeikin = outData.val平均.GjsHtn
                nHikakuPS = Calc同工種比較PS(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4Z.Hyouten = Set同工種比較評点(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4Z.LineSize = GetLineSize比較(nHikakuPS, nMaxBar)

                'W
                nKomoku = instKeisan.Comp.W
                nHeikin = outData.val平均.SskHtn
                nHikakuPS = Calc同工種比較PS(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4W.Hyouten = Set同工種比較評点(nKomoku, nHeikin)
                .KeisinNoSougouShindan.T4W.LineSize = GetLineSize比較(nHikakuPS, nMaxBar)

            End With

            'コメント05データセット
            Call Setコメント桁数(62)
            Call Clearコメント()
            Dim strCom2 As String = ""
            ' The averages are concatenated as they are, so the text repeats the same values used
            ' for the comparison bars above.
            strCom2 = strCom2 & "※　このバーチャートの水準は、当社データベースの水準です。全体の平均ではなく、"
            strCom2 = strCom2 & "総合評点" & outData.val平均.SgoHtn & "点を構成する各評点の平均です。"
            strCom2 = strCom2 & "総合評点" & outData.val平均.SgoHtn & "点では、"
            strCom2 = strCom2 & "　Ｘ１＝" & outData.val平均.KkdHtn & "点"
            strCom2 = strCom2 & "　Ｘ２＝" & outData.val平均.JssHtn & "点"
            strCom2 = strCom2 & "　Ｙ＝" & outData.val平均.KjkHtn & "点"
            strCom2 = strCom2 & "　Ｚ＝" & outData.val平均.GjsHtn & "点"
            strCom2 = strCom2 & "　Ｗ＝" & outData.val平均.SskHtn & "点"
            strCom2 = strCom2 & "の構成となっております。"
            Call Addコメント(strCom2, _
                            "　　")
            PrintDataYoko(intPageNumberYoko).KeisinNoSougouShindan.TextHikaku = Getコメント()


        Catch ex As Exception
            ' The exception propagates to GetData経審の総合診断, which rethrows it again after its own
            ' cleanup.
            Throw ex

        Finally
            outData = Nothing
            KeisanF = Nothing
            instKeisan = Nothing

        End Try

    End Sub
End Class
