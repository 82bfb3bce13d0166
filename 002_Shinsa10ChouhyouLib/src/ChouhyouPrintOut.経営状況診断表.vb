' Fills the current page's KeieiJoukyouShindanHyou entry in PrintDataYoko from a KeisanY
' calculation, and provides two helpers that turn a rank or a raw value into a bar length. The
' calculation needs its company object assigned and Calc run before any result is read. Each of
' the nine rows then takes its value, average, contribution, rank verdict, comment text, min/max
' labels and bar length from that object. The comment text goes through a shared buffer that each
' row clears, appends to and reads back in turn.
Option Explicit On 

Imports System.Data.SqlServerCe
Imports System.Drawing.Printing

Partial Public Class ChouhyouPrintOut

#Region "経営状況診断表"

    ''' <summary>
    ''' Writes the header fields and nine rows into PrintDataYoko(intPageNumberYoko), which must
    ''' already exist. The rows are the overall score and eight ratios. Any exception is passed on
    ''' to the caller.
    ''' </summary>
    Private Sub SetData経営状況診断表()

        Dim keiei As New Shinsa10CalcLib.KeisanY
        Dim Keisan As New Shinsa10CalcLib.KeisanFactory()

        Try

            Dim isEnd As Boolean
            Dim intLineMaxSize As Integer

            ' In simulation mode the company object comes from _Keisan; otherwise it is loaded
            ' through the factory by ShinsaCode.
            If (IsSimulationMode) Then
                keiei.Comp = _Keisan
            Else
                keiei.Comp = Keisan.GetKeisanClass(ShinsaCode)
            End If

            ' Calc must run after Comp is set and before any Lank10Stage, Juni, Heikin or nKiyodo
            ' value below is read.
            keiei.Calc()

            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou
                .TextDate = cc.bsWAREKI(Now).str年月日 & " 出力"
                PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.Kigyoumei = keiei.Comp.Shougou

                ' Appends the permit-number suffix to whatever bsVal returns, so the suffix is
                ' printed even when the blank spacer string stands in for the number.
                PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.KyokaBangou = cc.bsVal(keiei.Comp.Kyokabangou, "         ") & "号"
                PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.Kessannki = cc.bsVal(keiei.Comp.Kessanki, "　　  年  月  期")
                PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.TextAppName = Me.AppName

                ' isEnd is passed as True only to the Y1, Y3, Y4, Y5 and Y6 rows; the other rows
                ' pass a literal False to the min/max label helpers.
                isEnd = True
                ' Full bar length handed to GetLineSize経営状況診断表; a rank of 1 yields the whole 160.
                intLineMaxSize = 160

                ' Set once before the first Addコメント, so every row below builds its text under the
                ' same column setting.
                Setコメント桁数(126)
            End With


            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.Hyouten
                .Jisuuti = keiei.Comp.Y
                ' The overall score row has no average, so this field is left blank.
                .Heikinti = ""

                .Kiyodo = Format(keiei.Keieijoukyou.nKiyodo, "#0.0％")
                .Hantei = keiei.Lank10StageY
                ' The comment buffer is shared by all rows, so it is cleared first; otherwise the
                ' previous row's text would reach this row's Text.
                Clearコメント()
                Addコメント(Get経営状況診断表コメント(keiei.Lank10StageY), "　")
                .Text = Getコメント()

                ' The min and max labels come from the same range and direction (isUp) that the
                ' calculation reports for this item.
                .Min = Get経営状況診断表コメント低(keiei.Keieijoukyou.nMin, keiei.Keieijoukyou.nMax, keiei.Keieijoukyou.isUp, False)
                .Max = Get経営状況診断表コメント高(keiei.Keieijoukyou.nMin, keiei.Keieijoukyou.nMax, keiei.Keieijoukyou.isUp, False)

                ' Bar length is driven by rank (JuniY), not by the raw value, so a better rank
                ' draws a longer bar.
                .LineSize = GetLineSize経営状況診断表(keiei.JuniY, intLineMaxSize)
            End With

            '（2.支払利息率）支払利息－受取利息・配当金／売上高※2×１００
            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu
                ' The company's own value is shown to three decimals and the average to two, and
                ' each row below repeats this pattern.
                .Jisuuti = Format(keiei.Comp.Y1, "#0.000")
                .Heikinti = Format(keiei.HeikinY1, "#0.00")

                .Kiyodo = Format(keiei.JunShiharaiRisokuhiritsu.nKiyodo, "#0.0％")
                .Hantei = keiei.Lank10StageY1
                Clearコメント()
                Addコメント("（支払利息－受取利息配当金）／売上高×100", "")
                Addコメント("・実質的な金利負担が売上高に対してどの程度かを見ます。数値が低いほど好ましいとされます。", "")
                ' The rank-based verdict sentence always comes last, after the formula line and
                ' the explanation.
                Addコメント(Get経営状況診断表コメント(keiei.Lank10StageY1), "　")
                .Text = Getコメント()

                .Min = Get経営状況診断表コメント低(keiei.JunShiharaiRisokuhiritsu.nMin, keiei.JunShiharaiRisokuhiritsu.nMax, keiei.JunShiharaiRisokuhiritsu.isUp, isEnd)
                .Max = Get経営状況診断表コメント高(keiei.JunShiharaiRisokuhiritsu.nMin, keiei.JunShiharaiRisokuhiritsu.nMax, keiei.JunShiharaiRisokuhiritsu.isUp, isEnd)

                .LineSize = GetLineSize経営状況診断表(keiei.JuniY1, intLineMaxSize)
            End With


            '（3.負債回転期間）負債合計※3／（売上高／12ヶ月）
            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.FusaiKaitenKikan
                .Jisuuti = Format(keiei.Comp.Y2, "#0.000")
                .Heikinti = Format(keiei.HeikinY2, "#0.00")

                .Kiyodo = Format(keiei.FusaikaitenKikan.nKiyodo, "#0.0％")
                .Hantei = keiei.Lank10StageY2
                Clearコメント()
                Addコメント("（流動負債＋固定負債）／（売上高÷12）", "　")
                Addコメント("・有利子負債（長短借入金等）を始め、支払手形、工事未払金等の負債総額が月商の何ヶ月分に相当するかを見ます。回転期間が短いほど負債の負荷が低いため良好と判断されます。", "　")
                Addコメント(Get経営状況診断表コメント(keiei.Lank10StageY2), "　")
                .Text = Getコメント()

                ' Unlike the neighbouring ratio rows, this one passes False rather than isEnd to
                ' the label helpers.
                .Min = Get経営状況診断表コメント低(keiei.FusaikaitenKikan.nMin, keiei.FusaikaitenKikan.nMax, keiei.FusaikaitenKikan.isUp, False)
                .Max = Get経営状況診断表コメント高(keiei.FusaikaitenKikan.nMin, keiei.FusaikaitenKikan.nMax, keiei.FusaikaitenKikan.isUp, False)

                .LineSize = GetLineSize経営状況診断表(keiei.JuniY2, intLineMaxSize)
            End With

            '（4.総資本売上総利益率）売上総利益（粗利益額）*２／総資本※4（２期平均）×１００
            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu
                .Jisuuti = Format(keiei.Comp.Y3, "#0.000")
                .Heikinti = Format(keiei.HeikinY3, "#0.00")

                .Kiyodo = Format(keiei.SoushihonUriageSouriekiritsu.nKiyodo, "#0.0％")
                .Hantei = keiei.Lank10StageY3
                Clearコメント()
                Addコメント("売上総利益／総資本※2（2期平均）×100", "　")
                Addコメント("・調達した総資本に対し、主に工事現場でどのくらい利益を残せたかを見る指標です。工事の採算性や資本の多寡に左右されます。", "　")
                Addコメント(Get経営状況診断表コメント(keiei.Lank10StageY3), "　")
                .Text = Getコメント()

                .Min = Get経営状況診断表コメント低(keiei.SoushihonUriageSouriekiritsu.nMin, keiei.SoushihonUriageSouriekiritsu.nMax, keiei.SoushihonUriageSouriekiritsu.isUp, isEnd)
                .Max = Get経営状況診断表コメント高(keiei.SoushihonUriageSouriekiritsu.nMin, keiei.SoushihonUriageSouriekiritsu.nMax, keiei.SoushihonUriageSouriekiritsu.isUp, isEnd)

                .LineSize = GetLineSize経営状況診断表(keiei.JuniY3, intLineMaxSize)
            End With

            '（5.売上高経常利益率）経常利益／売上高※2×１００
            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu
                .Jisuuti = Format(keiei.Comp.Y4, "#0.000")
                .Heikinti = Format(keiei.HeikinY4, "#0.00")

                .Kiyodo = Format(keiei.UriagedakaKeijoriekiritsu.nKiyodo, "#0.0％")
                .Hantei = keiei.Lank10StageY4
                Clearコメント()
                Addコメント("経常利益／売上高×100", "　")
                Addコメント("・売上高に対して本業利益だけではなく財務活動等も含めた経常利益で総合的な収益力を見ます。", "　")
                Addコメント(Get経営状況診断表コメント(keiei.Lank10StageY4), "　")
                .Text = Getコメント()

                .Min = Get経営状況診断表コメント低(keiei.UriagedakaKeijoriekiritsu.nMin, keiei.UriagedakaKeijoriekiritsu.nMax, keiei.UriagedakaKeijoriekiritsu.isUp, isEnd)
                .Max = Get経営状況診断表コメント高(keiei.UriagedakaKeijoriekiritsu.nMin, keiei.UriagedakaKeijoriekiritsu.nMax, keiei.UriagedakaKeijoriekiritsu.isUp, isEnd)

                .LineSize = GetLineSize経営状況診断表(keiei.JuniY4, intLineMaxSize)
            End With

            '（6.自己資本固定資産対長期比率）自己資本※5／固定資産※2×１００
            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu
                .Jisuuti = Format(keiei.Comp.Y5, "#0.000")
                .Heikinti = Format(keiei.HeikinY5, "#0.00")

                .Kiyodo = Format(keiei.JikoShihontaiKoteishisanhiritsu.nKiyodo, "#0.0％")
                .Hantei = keiei.Lank10StageY5
                Clearコメント()
                Addコメント("自己資本／固定資産×100", "　")
                Addコメント("・財務の健全性を見る指標です。固定資産は一度資金が投下されると短期間では回収されないものです。そのための返済を要さない自己資本の範囲内で固定資産を調達することが望ましいとされます。", "　")
                Addコメント(Get経営状況診断表コメント(keiei.Lank10StageY5), "　")
                .Text = Getコメント()

                .Min = Get経営状況診断表コメント低(keiei.JikoShihontaiKoteishisanhiritsu.nMin, keiei.JikoShihontaiKoteishisanhiritsu.nMax, keiei.JikoShihontaiKoteishisanhiritsu.isUp, isEnd)
                .Max = Get経営状況診断表コメント高(keiei.JikoShihontaiKoteishisanhiritsu.nMin, keiei.JikoShihontaiKoteishisanhiritsu.nMax, keiei.JikoShihontaiKoteishisanhiritsu.isUp, isEnd)

                .LineSize = GetLineSize経営状況診断表(keiei.JuniY5, intLineMaxSize)
            End With

            '（7.自己資本比率）自己資本※5／総資本※2×１００
            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.JikoShihonHiritu
                .Jisuuti = Format(keiei.Comp.Y6, "#0.000")
                .Heikinti = Format(keiei.HeikinY6, "#0.00")

                .Kiyodo = Format(keiei.JikoShihonhiritsu.nKiyodo, "#0.0％")
                .Hantei = keiei.Lank10StageY6
                Clearコメント()
                Addコメント("自己資本／総資本×100", "　")
                Addコメント("・資金調達のうち、返済不要な自己調達分がどれくらいあるかを見るもので、財務の健全正を判断する代表指標です。数値が高いほど好ましいとされます。", "　")
                Addコメント(Get経営状況診断表コメント(keiei.Lank10StageY6), "　")
                .Text = Getコメント()

                .Min = Get経営状況診断表コメント低(keiei.JikoShihonhiritsu.nMin, keiei.JikoShihonhiritsu.nMax, keiei.JikoShihonhiritsu.isUp, isEnd)
                .Max = Get経営状況診断表コメント高(keiei.JikoShihonhiritsu.nMin, keiei.JikoShihonhiritsu.nMax, keiei.JikoShihonhiritsu.isUp, isEnd)

                .LineSize = GetLineSize経営状況診断表(keiei.JuniY6, intLineMaxSize)
            End With

            'No．長期 No．８－３）営業キャッシュフロー／1億
            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.EigyouKyasshuFurou
                .Jisuuti = Format(keiei.Comp.Y7, "#0.000")
                .Heikinti = Format(keiei.HeikinY7, "#0.00")

                .Kiyodo = Format(keiei.EigyoCacheFlow.nKiyodo, "#0.0％")
                .Hantei = keiei.Lank10StageY7
                Clearコメント()
                Addコメント("営業キャッシュフロー※1（2期平均）／1億", "　")
                Addコメント("・営業活動から得たキャッシュ（現金及び同等物）の量を示します。毎年の営業キャッシュフローはプラス・マイナスに大きく振れるケースも多いため2年平均の数値で評価します。", "　")
                Addコメント(Get経営状況診断表コメント(keiei.Lank10StageY7), "　")
                .Text = Getコメント()

                ' The cash-flow and retained-earnings rows also pass False here.
                .Min = Get経営状況診断表コメント低(keiei.EigyoCacheFlow.nMin, keiei.EigyoCacheFlow.nMax, keiei.EigyoCacheFlow.isUp, False)
                .Max = Get経営状況診断表コメント高(keiei.EigyoCacheFlow.nMin, keiei.EigyoCacheFlow.nMax, keiei.EigyoCacheFlow.isUp, False)

                .LineSize = GetLineSize経営状況診断表(keiei.JuniY7, intLineMaxSize)
            End With

            'No．長期 No．８－２）利益及び剰余金／1億
            With PrintDataYoko(intPageNumberYoko).KeieiJoukyouShindanHyou.RiekiJyouyoKin
                .Jisuuti = Format(keiei.Comp.Y8, "#0.000")
                .Heikinti = Format(keiei.HeikinY8, "#0.00")

                .Kiyodo = Format(keiei.Riekijoyokin.nKiyodo, "#0.0％")
                .Hantei = keiei.Lank10StageY8
                Clearコメント()
                Addコメント("利益剰余金／1億", "　")
                Addコメント("・利益の蓄積、すなわち利益の内部留保を見るもので、多いほど好ましいとされます。", "　")
                Addコメント(Get経営状況診断表コメント(keiei.Lank10StageY8), "　")
                .Text = Getコメント()

                .Min = Get経営状況診断表コメント低(keiei.Riekijoyokin.nMin, keiei.Riekijoyokin.nMax, keiei.Riekijoyokin.isUp, False)
                .Max = Get経営状況診断表コメント高(keiei.Riekijoyokin.nMin, keiei.Riekijoyokin.nMax, keiei.Riekijoyokin.isUp, False)

                .LineSize = GetLineSize経営状況診断表(keiei.JuniY8, intLineMaxSize)
            End With

        Catch ex As Exception
            Throw ex
        Finally
            Keisan = Nothing
            keiei = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Turns a rank into a bar length: rank 1 gives the full length, and each rank below that
    ''' shortens the bar by one percent of intLineMaxSize.
    ''' </summary>
    Private Function GetLineSize経営状況診断表(ByVal nRank As Long, ByVal intLineMaxSize As Integer) As Integer
        Dim ret As Integer = 0

        Try

            ' With rank 21, X = 80; with rank 101, X = 0 and the bar vanishes. A rank above 101
            ' makes X negative, and that negative value is not clamped.
            Dim X As Integer = 101 - nRank

            ' Ranks of 0 or below would exceed 100 percent, so they are held to the full length.
            If X > 100 Then
                X = 100
            End If

            ' The Double result is converted implicitly to Integer with rounding. For example,
            ' rank 50 gives 160 * 0.01 * 51 = 81.6, which becomes 82.
            ret = intLineMaxSize * 0.01 * X

        Catch ex As Exception
            '何もしない
        End Try

        ' If the Long-to-Integer conversion of X overflows, the swallowed exception leaves ret at
        ' 0.
        Return ret

    End Function

    ''' <summary>
    ''' Scales a raw value into a bar length over the range nMin..nMax. When isUp is True the bar
    ''' grows with the value; otherwise it shrinks.
    ''' </summary>
    Private Function GetLineSize経営状況診断表実値(ByVal nVal As Double, ByVal nMin As Double, ByVal nMax As Double, ByVal isUp As Boolean, ByVal intLineMaxSize As Integer) As Integer
        Dim ret As Integer = 0

        Try

            ' The divisor is |nMin| + |nMax|, which equals the true span only when nMin <= 0 <=
            ' nMax. For example, nMin 10 and nMax 50 give 60, not 40.
            Dim amari As Double = Math.Abs(nMin) + Math.Abs(nMax)

            ' When both bounds are zero the divisor would be zero, so the bar is 0.
            If amari > 0 Then
                If isUp = True Then
                    ' With nMin 0, nMax 50, nVal 20 and a length of 160, the result is 20 * 160 /
                    ' 50 = 64.
                    ret = (nVal - nMin) * intLineMaxSize / amari
                Else
                    ' Same inputs with isUp False: (50 - 20) * 160 / 50 = 96.
                    ret = (nMax - nVal) * intLineMaxSize / amari
                End If
            Else
                ret = 0
            End If

        Catch ex As Exception
            '何もしない
        End Try

        ' The result is not clamped. A value outside nMin..nMax gives a negative length or one
        ' above intLineMaxSize, and a failed Integer conversion returns 0.
        Return ret

    End Function
#End Region

End Class
