' Renders three report pages onto a supplied Graphics: a radar chart of eight ratios, a table of
' eight ratios plus a score, each with an arrow line, and an overall review page with arrow and
' circle lines. Each method reads one PrintData(intPageNumber) entry, pushes its strings into
' named items of PrintControl1 with SetText or SetTableCellText, and then asks GetRectangle for
' the bounds of named layout items to draw into. All three choose a "予想" title when
' IsSimulationMode is set and the normal title otherwise. Text and drawing depend on the layout
' holding every named item. Any exception is caught and dropped, so a failure leaves the rest of
' that page unrendered with no error shown.
Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 90.ビルド区分定数
    ''' </summary>

#Region "帳票設定"


#Region "90番台"


#Region "90-01 経営状況診断表"


#Region "90-01 経営状況チャート"

    ''' <summary>
    ''' 90-01-2 経営状況チャート
    ''' </summary>
    Private Sub SetRep経営状況チャート(ByVal g As System.Drawing.Graphics)
        ' This thin pen draws the outer circle, the inner circle and the spokes. It is later
        ' swapped for a width-3 pen, and the Finally block disposes whichever pen is current at
        ' that point.
        Dim Pen1 As New System.Drawing.Pen(Color.Black, 1) ' 幅1の黒の色をペン

        ' An exception jumps past everything still undrawn and is discarded. Finally still runs,
        ' so the pen is released on both paths.
        Try


            Dim RectBox As New RectangleF

            ' Fixed at 8 below. The eight table rows, spokes and polygon vertices all assume
            ' exactly eight items.
            Dim CntChart As Integer

            '------------------------------------------------------------------
            '               基本データセット
            '------------------------------------------------------------------
            With PrintData(intPageNumber)
                Dim Title As String = ""
                ' Only the title text depends on simulation mode. The data and the drawing are the
                ' same in both modes.
                If IsSimulationMode Then
                    Title = "【　経営状況予想チャート　】"
                Else
                    Title = "【　経営状況チャート　】"
                End If
                PrintControl1.SetText("TextTitle", Title)
                PrintControl1.SetText("TextDate", .KeieiJoukyouChart.TextDate)
                PrintControl1.SetTableCellText("Table3", "Kigyoumei", .KeieiJoukyouChart.Kigyoumei)
                PrintControl1.SetTableCellText("Table3", "KyokaBangou", .KeieiJoukyouChart.KyokaBangou)
                PrintControl1.SetTableCellText("Table3", "Kessannki", .KeieiJoukyouChart.Kessannki)
                PrintControl1.SetTableCellText("Table2", "Tiku", .KeieiJoukyouChart.Tiku)
                PrintControl1.SetTableCellText("Table2", "UriagedakaKubun", .KeieiJoukyouChart.UriagedakaKubun)
                PrintControl1.SetText("TextArea", .KeieiJoukyouChart.TextArea)
                ' TextSample is blanked so it prints nothing. Its rectangle is still read later as
                ' a measure of label size.
                PrintControl1.SetText("TextSample", "")
                PrintControl1.SetText("TextAppName", .KeieiJoukyouChart.TextAppName)

                CntChart = 8       '常に８項目

                ' Indices run 1 to 8, so Jissuti and Heikinti are read from index 1 up and index 0
                ' is never used. The cell names become Jissuti1..Jissuti8 and
                ' Heikinti1..Heikinti8.
                For i As Integer = 1 To CntChart
                    PrintControl1.SetTableCellText("Table1", "Jissuti" & CStr(i), .KeieiJoukyouChart.Jissuti(i))
                    PrintControl1.SetTableCellText("Table1", "Heikinti" & CStr(i), .KeieiJoukyouChart.Heikinti(i))

                Next

                Dim x1 As Single = 0
                Dim y1 As Single = 0

                Dim x2 As Single = 0
                Dim y2 As Single = 0

                Dim w As Single = 0
                Dim h As Single = 0

                ' Bounding box of the chart circle. Its centre is the origin of every spoke and
                ' polygon vertex.
                RectBox = PrintControl1.GetRectangle(g, "TextArc")

                '大きい円
                g.DrawArc(Pen1, RectBox.Left, RectBox.Top, RectBox.Width, RectBox.Height, 0, 360)
                ' The fill comes after the outline, so lavender paints over the outline's inner
                ' edge. The inner circle, spokes and polygon are drawn later, so they stay on top
                ' of the fill.
                g.FillEllipse(Brushes.Lavender, RectBox.Left, RectBox.Top, RectBox.Width, RectBox.Height)

                '小さい円
                x1 = RectBox.Left + (RectBox.Width / 4)
                ' The inner circle is inset by a quarter of the box on each side, making it
                ' concentric at half size. Example: a 200x200 box at (0,0) gives an inner circle
                ' at (50,50) sized 100x100.
                y1 = RectBox.Top + (RectBox.Height / 4)

                w = RectBox.Width / 2   '扇形の半径
                h = RectBox.Height / 2  '扇形の半径

                ' With Hosuu set to 60, this ring sits where a Wariai value of 30 falls.
                g.DrawArc(Pen1, x1, y1, w, h, 0, 360)


                '*******************************************************


                Dim Hosuu As Integer

                Dim X() As Single
                Dim Y() As Single
                ' x1 and y1 are reused as the circle's centre. Both spokes and polygon vertices
                ' are measured from here.
                x1 = RectBox.Left + (RectBox.Width / 2)
                y1 = RectBox.Top + (RectBox.Height / 2)


                ' Eight spokes at 45-degree steps, with sine driving x and cosine driving y. i2=2
                ' points right, 4 up, 6 left and 8 down, because screen y grows downward.
                For i2 As Integer = 1 To 8
                    x2 = (RectBox.Width / 2 * Math.Sin(Math.PI * i2 / 4)) + x1
                    y2 = (RectBox.Height / 2 * Math.Cos(Math.PI * i2 / 4)) + y1
                    g.DrawLine(Pen1, x1, y1, x2, y2)

                Next


                ' The full-scale value: Wariai of 60 reaches the outer circle and 30 reaches the
                ' inner ring. Example with h=100: Wariai 45 gives 100*45/60 = 75 from the centre.
                Hosuu = 60

                ' Indices 0 to 8; index 0 is never used. Vertices run clockwise: 1 up, 2 up-right,
                ' 3 right, 4 down-right, 5 down, 6 down-left, 7 left, 8 up-left.
                ReDim X(8)
                ReDim Y(8)

                Dim sX As Single
                Dim sY As Single

                X(1) = x1
                ' Subtracting moves up the page. A negative Wariai therefore places vertex 1 below
                ' the centre.
                Y(1) = y1 - CalcXY(.KeieiJoukyouChart.Wariai(1), h, Hosuu)

                ' A diagonal vertex scales its distance r by h, then splits it with cos 45 and tan
                ' 45, so sX and sY are both about 0.7071·r. Example: r=60 gives sX = sY ≈ 42.43.
                ' The diagonals use h for both axes.
                sX = CalcXY(.KeieiJoukyouChart.Wariai(2), h, Hosuu) * Math.Cos(45 * (Math.PI / 180))
                sY = sX * Math.Tan(45 * (Math.PI / 180))
                X(2) = x1 + sX
                Y(2) = y1 - sY

                ' The purely horizontal vertices 3 and 7 scale by the width w. The vertical and
                ' diagonal ones use h.
                X(3) = x1 + CalcXY(.KeieiJoukyouChart.Wariai(3), w, Hosuu)
                Y(3) = y1

                sX = CalcXY(.KeieiJoukyouChart.Wariai(4), h, Hosuu) * Math.Cos(45 * (Math.PI / 180))
                sY = sX * Math.Tan(45 * (Math.PI / 180))
                X(4) = x1 + sX
                Y(4) = y1 + sY

                X(5) = x1
                Y(5) = y1 + CalcXY(.KeieiJoukyouChart.Wariai(5), h, Hosuu)

                sX = CalcXY(.KeieiJoukyouChart.Wariai(6), h, Hosuu) * Math.Cos(45 * (Math.PI / 180))
                sY = sX * Math.Tan(45 * (Math.PI / 180))
                X(6) = x1 - sX
                Y(6) = y1 + sY

                X(7) = x1 - CalcXY(.KeieiJoukyouChart.Wariai(7), w, Hosuu)
                Y(7) = y1

                sX = CalcXY(.KeieiJoukyouChart.Wariai(8), h, Hosuu) * Math.Cos(45 * (Math.PI / 180))
                sY = sX * Math.Tan(45 * (Math.PI / 180))
                X(8) = x1 - sX
                Y(8) = y1 - sY

                ' The thin pen is released before the variable is reassigned. Otherwise Finally
                ' would dispose only the thick pen.
                Pen1.Dispose()
                Pen1 = New System.Drawing.Pen(Color.Black, 3) ' 幅3の黒の色をペン
                ' Eight segments join consecutive vertices, and the last one returns from 8 to 1,
                ' closing the octagon.
                g.DrawLine(Pen1, X(1), Y(1), X(2), Y(2))
                g.DrawLine(Pen1, X(2), Y(2), X(3), Y(3))
                g.DrawLine(Pen1, X(3), Y(3), X(4), Y(4))
                g.DrawLine(Pen1, X(4), Y(4), X(5), Y(5))
                g.DrawLine(Pen1, X(5), Y(5), X(6), Y(6))
                g.DrawLine(Pen1, X(6), Y(6), X(7), Y(7))
                g.DrawLine(Pen1, X(7), Y(7), X(8), Y(8))
                g.DrawLine(Pen1, X(8), Y(8), X(1), Y(1))

                '数字を描く
                Dim p2 As New System.Drawing.Font("ＭＳ　ゴジック", 12)
                Dim Kakudo As Integer
                Kakudo = 20

                ' X and Y are reused as label anchors on the outer circle with the angle negated.
                ' Anchor 1 is down-left and is labelled ⑥, matching polygon vertex 6. Anchor 4 is
                ' straight up and gets ①, anchor 6 is right and gets ③, so each label lands next
                ' to the vertex with its number.
                For i2 As Integer = 1 To 8
                    X(i2) = (RectBox.Width / 2 * Math.Sin((Math.PI * i2 / 4) * -1)) + x1
                    Y(i2) = (RectBox.Height / 2 * Math.Cos((Math.PI * i2 / 4) * -1)) + y1
                Next


                ' Only the size of this rectangle matters. Half of it becomes the unit for the
                ' label offsets below.
                RectBox = PrintControl1.GetRectangle(g, "TextSample")

                w = RectBox.Width / 2   'テキストの幅用
                h = RectBox.Height / 2  'テキストの高さ用

                ' DrawString positions the text's top-left corner. Labels on the left are moved
                ' left by about 2.2 to 2.5 half-widths, upper ones are raised by up to 2.5
                ' half-heights, and right-side ones are nudged by 0.2, so the text sits beside its
                ' anchor.
                g.DrawString("⑥", p2, Brushes.Black, X(1) - (w * 2.2), Y(1) + (h * 0.5))
                g.DrawString("⑦", p2, Brushes.Black, X(2) - (w * 2.5), Y(2) - (h))
                g.DrawString("⑧", p2, Brushes.Black, X(3) - (w * 2.5), Y(3) - (h * 2.5))
                g.DrawString("①", p2, Brushes.Black, X(4) - (w * 1.2), Y(4) - (h * 2.2))
                g.DrawString("②", p2, Brushes.Black, X(5) - (w * 0.2), Y(5) - (h * 2.5))
                g.DrawString("③", p2, Brushes.Black, X(6) + (w * 0.2), Y(6) - (h))
                g.DrawString("④", p2, Brushes.Black, X(7) + (w * 0.2), Y(7) + (h * 0.2))
                g.DrawString("⑤", p2, Brushes.Black, X(8) - (w * 1.2), Y(8) + (h * 0.5))
                p2.Dispose()

            End With

        Catch ex As Exception


        Finally
            ' Setting the variable to Nothing after Dispose leaves no live reference to a disposed
            ' pen.
            Pen1.Dispose()
            Pen1 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 計算(旧P:総合診断表)
    ''' </summary>
    Private Function CalcXY(ByVal nVal As Double, ByVal H As Single, ByVal PH As Integer) As Single

        ' Result stays 0 if the Try block fails, and 0 is what the caller gets.
        Dim Result As Single = 0
        Try

            ' Returns nVal's share of PH, scaled to H. Example: H=100, nVal=45, PH=60 gives 75.
            ' H*nVal is computed as Double, so PH=0 gives infinity or NaN rather than an
            ' exception. Values above PH reach past the outer circle.
            Result = H * nVal / PH


        Catch ex As Exception

        End Try
        Return Result
    End Function

#End Region

#Region "診断表"

    ''' <summary>
    ''' 90-01-1 診断表
    ''' </summary>
    Private Sub SetRep経営状況診断表(ByVal g As System.Drawing.Graphics)

        Try

            ' Reassigned before each use. Each section points it at that section's "Line" item, or
            ' "HyoutenYLine" for the score row.
            Dim RectBox As New RectangleF

            ' Suffix appended to item names. Setting it to "1" through "8" selects Jissuti1,
            ' Heikinti1, Kiyodo1, Hantei1, CommentText1, Min1, Max1 and Line1, up to the 8
            ' versions.
            Dim No As String = ""

            ' The same value 160 goes to every Put矢印線 call on this page, so all nine arrow rows
            ' share it.
            Dim Wwide As Integer = 160


            '------------------------------------------------------------------
            '               タイトル
            '------------------------------------------------------------------
            Dim Title As String = ""
            ' As on the chart page, only the title differs in simulation mode.
            If IsSimulationMode Then
                Title = "【　経営状況予想診断表　】"
            Else
                Title = "【　経営状況診断表　】"
            End If
            PrintControl1.SetText("TextTitle", Title)


            '------------------------------------------------------------------
            '               抬頭
            '------------------------------------------------------------------
            PrintControl1.SetText("TextDate", PrintData(intPageNumber).KeieiJoukyouShindanHyou.TextDate)
            ' The header cells have the same names as on the chart page, but the values come from
            ' KeieiJoukyouShindanHyou rather than KeieiJoukyouChart.
            PrintControl1.SetTableCellText("Table3", "Kigyoumei", PrintData(intPageNumber).KeieiJoukyouShindanHyou.Kigyoumei)
            PrintControl1.SetTableCellText("Table3", "KyokaBangou", PrintData(intPageNumber).KeieiJoukyouShindanHyou.KyokaBangou)
            PrintControl1.SetTableCellText("Table3", "Kessannki", PrintData(intPageNumber).KeieiJoukyouShindanHyou.Kessannki)
            PrintControl1.SetText("TextAppName", PrintData(intPageNumber).KeieiJoukyouShindanHyou.TextAppName)


            '------------------------------------------------------------------
            '               Ｙ：経営状況評点
            '------------------------------------------------------------------
            With PrintData(intPageNumber)

                'データ
                PrintControl1.SetTableCellText("Table1", "HyoutenY", .KeieiJoukyouShindanHyou.Hyouten.Jisuuti)
                PrintControl1.SetTableCellText("Table1", "HyoutenYKiyodo", .KeieiJoukyouShindanHyou.Hyouten.Kiyodo)
                PrintControl1.SetTableCellText("Table1", "HyoutenYHantei", .KeieiJoukyouShindanHyou.Hyouten.Hantei)
                PrintControl1.SetTableCellText("Table1", "HyoutenComment", .KeieiJoukyouShindanHyou.Hyouten.Text)
                ' Min and Max are plain text items rather than Table1 cells. They are set
                ' alongside each row's arrow.
                PrintControl1.SetText("HyoutenYMin", .KeieiJoukyouShindanHyou.Hyouten.Min)
                PrintControl1.SetText("HyoutenYMax", .KeieiJoukyouShindanHyou.Hyouten.Max)


                ' The score row uses its own item names, HyoutenY* and HyoutenYLine, rather than
                ' the numbered pattern that the eight ratio rows follow.
                RectBox = PrintControl1.GetRectangle(g, "HyoutenYLine")

                Put矢印線(g, .KeieiJoukyouShindanHyou.Hyouten.LineSize, Wwide, RectBox)

            End With

            '------------------------------------------------------------------
            '               1：純支払利息比率
            '------------------------------------------------------------------
            With PrintData(intPageNumber)


                'データ設定
                No = "1"
                ' This and the seven sections below repeat one pattern: five Table1 cells, two
                ' Min/Max texts, then an arrow drawn in that row's Line rectangle. The layout must
                ' hold every item for suffixes 1 to 8.
                PrintControl1.SetTableCellText("Table1", "Jissuti" & No, .KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu.Jisuuti)
                PrintControl1.SetTableCellText("Table1", "Heikinti" & No, .KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu.Heikinti)
                PrintControl1.SetTableCellText("Table1", "Kiyodo" & No, .KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu.Kiyodo)
                PrintControl1.SetTableCellText("Table1", "Hantei" & No, .KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu.Hantei)
                PrintControl1.SetTableCellText("Table1", "CommentText" & No, .KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu.Text)
                PrintControl1.SetText("Min" & No, .KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu.Min)
                PrintControl1.SetText("Max" & No, .KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu.Max)

                RectBox = PrintControl1.GetRectangle(g, "Line" & No)

                Put矢印線(g, .KeieiJoukyouShindanHyou.JyunShiharaiRisokuHiritu.LineSize, Wwide, RectBox)

            End With

            '------------------------------------------------------------------
            '               2：負債回転期間
            '------------------------------------------------------------------
            With PrintData(intPageNumber)


                'データ設定
                No = "2"
                ' Same pattern as section 1, reading FusaiKaitenKikan into the suffix-2 items.
                PrintControl1.SetTableCellText("Table1", "Jissuti" & No, .KeieiJoukyouShindanHyou.FusaiKaitenKikan.Jisuuti)
                PrintControl1.SetTableCellText("Table1", "Heikinti" & No, .KeieiJoukyouShindanHyou.FusaiKaitenKikan.Heikinti)
                PrintControl1.SetTableCellText("Table1", "Kiyodo" & No, .KeieiJoukyouShindanHyou.FusaiKaitenKikan.Kiyodo)
                PrintControl1.SetTableCellText("Table1", "Hantei" & No, .KeieiJoukyouShindanHyou.FusaiKaitenKikan.Hantei)
                PrintControl1.SetTableCellText("Table1", "CommentText" & No, .KeieiJoukyouShindanHyou.FusaiKaitenKikan.Text)
                PrintControl1.SetText("Min" & No, .KeieiJoukyouShindanHyou.FusaiKaitenKikan.Min)
                PrintControl1.SetText("Max" & No, .KeieiJoukyouShindanHyou.FusaiKaitenKikan.Max)

                RectBox = PrintControl1.GetRectangle(g, "Line" & No)

                Put矢印線(g, .KeieiJoukyouShindanHyou.FusaiKaitenKikan.LineSize, Wwide, RectBox)

            End With

            '------------------------------------------------------------------
            '               3：総資本売上総利益率
            '------------------------------------------------------------------
            With PrintData(intPageNumber)

                'データ設定
                No = "3"
                ' Same pattern, reading SouShihonUriageSouRiekiritu into the suffix-3 items.
                PrintControl1.SetTableCellText("Table1", "Jissuti" & No, .KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu.Jisuuti)
                PrintControl1.SetTableCellText("Table1", "Heikinti" & No, .KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu.Heikinti)
                PrintControl1.SetTableCellText("Table1", "Kiyodo" & No, .KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu.Kiyodo)
                PrintControl1.SetTableCellText("Table1", "Hantei" & No, .KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu.Hantei)
                PrintControl1.SetTableCellText("Table1", "CommentText" & No, .KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu.Text)
                PrintControl1.SetText("Min" & No, .KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu.Min)
                PrintControl1.SetText("Max" & No, .KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu.Max)

                RectBox = PrintControl1.GetRectangle(g, "Line" & No)

                Put矢印線(g, .KeieiJoukyouShindanHyou.SouShihonUriageSouRiekiritu.LineSize, Wwide, RectBox)

            End With

            '------------------------------------------------------------------
            '               4：売上高経常利益率
            '------------------------------------------------------------------
            With PrintData(intPageNumber)

                'データ設定
                No = "4"
                ' Same pattern, reading UriagedakaKeijyouriekiritu into the suffix-4 items.
                PrintControl1.SetTableCellText("Table1", "Jissuti" & No, .KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu.Jisuuti)
                PrintControl1.SetTableCellText("Table1", "Heikinti" & No, .KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu.Heikinti)
                PrintControl1.SetTableCellText("Table1", "Kiyodo" & No, .KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu.Kiyodo)
                PrintControl1.SetTableCellText("Table1", "Hantei" & No, .KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu.Hantei)
                PrintControl1.SetTableCellText("Table1", "CommentText" & No, .KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu.Text)
                PrintControl1.SetText("Min" & No, .KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu.Min)
                PrintControl1.SetText("Max" & No, .KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu.Max)

                RectBox = PrintControl1.GetRectangle(g, "Line" & No)

                Put矢印線(g, .KeieiJoukyouShindanHyou.UriagedakaKeijyouriekiritu.LineSize, Wwide, RectBox)

            End With

            '------------------------------------------------------------------
            '               5：自己資本対固定資産比率
            '------------------------------------------------------------------
            With PrintData(intPageNumber)

                'データ設定
                No = "5"
                ' Same pattern, reading JikoShihonTaiKoteiShisanHiritu into the suffix-5 items.
                PrintControl1.SetTableCellText("Table1", "Jissuti" & No, .KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu.Jisuuti)
                PrintControl1.SetTableCellText("Table1", "Heikinti" & No, .KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu.Heikinti)
                PrintControl1.SetTableCellText("Table1", "Kiyodo" & No, .KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu.Kiyodo)
                PrintControl1.SetTableCellText("Table1", "Hantei" & No, .KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu.Hantei)
                PrintControl1.SetTableCellText("Table1", "CommentText" & No, .KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu.Text)
                PrintControl1.SetText("Min" & No, .KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu.Min)
                PrintControl1.SetText("Max" & No, .KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu.Max)

                RectBox = PrintControl1.GetRectangle(g, "Line" & No)

                Put矢印線(g, .KeieiJoukyouShindanHyou.JikoShihonTaiKoteiShisanHiritu.LineSize, Wwide, RectBox)

            End With

            '------------------------------------------------------------------
            '               6：自己資本比率
            '------------------------------------------------------------------
            With PrintData(intPageNumber)


                'データ設定
                No = "6"
                ' Same pattern, reading JikoShihonHiritu into the suffix-6 items.
                PrintControl1.SetTableCellText("Table1", "Jissuti" & No, .KeieiJoukyouShindanHyou.JikoShihonHiritu.Jisuuti)
                PrintControl1.SetTableCellText("Table1", "Heikinti" & No, .KeieiJoukyouShindanHyou.JikoShihonHiritu.Heikinti)
                PrintControl1.SetTableCellText("Table1", "Kiyodo" & No, .KeieiJoukyouShindanHyou.JikoShihonHiritu.Kiyodo)
                PrintControl1.SetTableCellText("Table1", "Hantei" & No, .KeieiJoukyouShindanHyou.JikoShihonHiritu.Hantei)
                PrintControl1.SetTableCellText("Table1", "CommentText" & No, .KeieiJoukyouShindanHyou.JikoShihonHiritu.Text)
                PrintControl1.SetText("Min" & No, .KeieiJoukyouShindanHyou.JikoShihonHiritu.Min)
                PrintControl1.SetText("Max" & No, .KeieiJoukyouShindanHyou.JikoShihonHiritu.Max)

                RectBox = PrintControl1.GetRectangle(g, "Line" & No)

                Put矢印線(g, .KeieiJoukyouShindanHyou.JikoShihonHiritu.LineSize, Wwide, RectBox)

            End With

            '------------------------------------------------------------------
            '               7：営業キャシュフロー
            '------------------------------------------------------------------
            With PrintData(intPageNumber)

                'データ設定
                No = "7"
                ' Same pattern, reading EigyouKyasshuFurou into the suffix-7 items.
                PrintControl1.SetTableCellText("Table1", "Jissuti" & No, .KeieiJoukyouShindanHyou.EigyouKyasshuFurou.Jisuuti)
                PrintControl1.SetTableCellText("Table1", "Heikinti" & No, .KeieiJoukyouShindanHyou.EigyouKyasshuFurou.Heikinti)
                PrintControl1.SetTableCellText("Table1", "Kiyodo" & No, .KeieiJoukyouShindanHyou.EigyouKyasshuFurou.Kiyodo)
                PrintControl1.SetTableCellText("Table1", "Hantei" & No, .KeieiJoukyouShindanHyou.EigyouKyasshuFurou.Hantei)
                PrintControl1.SetTableCellText("Table1", "CommentText" & No, .KeieiJoukyouShindanHyou.EigyouKyasshuFurou.Text)
                PrintControl1.SetText("Min" & No, .KeieiJoukyouShindanHyou.EigyouKyasshuFurou.Min)
                PrintControl1.SetText("Max" & No, .KeieiJoukyouShindanHyou.EigyouKyasshuFurou.Max)

                RectBox = PrintControl1.GetRectangle(g, "Line" & No)

                Put矢印線(g, .KeieiJoukyouShindanHyou.EigyouKyasshuFurou.LineSize, Wwide, RectBox)

            End With


            '------------------------------------------------------------------
            '               8：利益余剰金
            '------------------------------------------------------------------
            With PrintData(intPageNumber)

                'データ設定
                No = "8"
                ' Last section of the repeated pattern, reading RiekiJyouyoKin into the suffix-8
                ' items. An exception in any earlier section means this one never runs.
                PrintControl1.SetTableCellText("Table1", "Jissuti" & No, .KeieiJoukyouShindanHyou.RiekiJyouyoKin.Jisuuti)
                PrintControl1.SetTableCellText("Table1", "Heikinti" & No, .KeieiJoukyouShindanHyou.RiekiJyouyoKin.Heikinti)
                PrintControl1.SetTableCellText("Table1", "Kiyodo" & No, .KeieiJoukyouShindanHyou.RiekiJyouyoKin.Kiyodo)
                PrintControl1.SetTableCellText("Table1", "Hantei" & No, .KeieiJoukyouShindanHyou.RiekiJyouyoKin.Hantei)
                PrintControl1.SetTableCellText("Table1", "CommentText" & No, .KeieiJoukyouShindanHyou.RiekiJyouyoKin.Text)
                PrintControl1.SetText("Min" & No, .KeieiJoukyouShindanHyou.RiekiJyouyoKin.Min)
                PrintControl1.SetText("Max" & No, .KeieiJoukyouShindanHyou.RiekiJyouyoKin.Max)

                RectBox = PrintControl1.GetRectangle(g, "Line" & No)

                Put矢印線(g, .KeieiJoukyouShindanHyou.RiekiJyouyoKin.LineSize, Wwide, RectBox)

            End With

        Catch ex As Exception


        End Try

    End Sub
#End Region

#End Region

#Region "90-02 経審の診断"


    ''' <summary>
    ''' 90-02-1 経審の総合診断
    ''' </summary>
    Private Sub SetRep経審の総合診断(ByVal g As System.Drawing.Graphics)

        ' A failure anywhere below skips the rest of the page and is discarded. Table4 rows after
        ' the failing call stay unset.
        Try


            Dim RectBox As New RectangleF

            ' Set to 100 for the five upper arrow rows and the overall arrow, then to 75 for the
            ' circle lines in the comparison block.
            Dim Wwide As Integer = 0


            '------------------------------------------------------------------
            '               基本データセット
            '------------------------------------------------------------------
            Dim Page As Integer = intPageNumber

            '------------------------------------------------------------------
            '               タイトル
            '------------------------------------------------------------------
            Dim Title As String
            If IsSimulationMode Then
                Title = "【　経審の予想診断　】"
            Else
                Title = "【　経審の総合診断　】"
            End If
            PrintControl1.SetText("TextTitle", Title)


            '------------------------------------------------------------------
            '               抬頭
            '------------------------------------------------------------------
            PrintControl1.SetText("TextDate", PrintData(Page).KeisinNoSougouShindan.TextDate)
            ' The header cells have the same names as on the other pages, filled from
            ' KeisinNoSougouShindan.
            PrintControl1.SetTableCellText("Table3", "Kigyoumei", PrintData(Page).KeisinNoSougouShindan.Kigyoumei)
            PrintControl1.SetTableCellText("Table3", "KyokaBangou", PrintData(Page).KeisinNoSougouShindan.KyokaBangou)
            PrintControl1.SetTableCellText("Table3", "Kessannki", PrintData(Page).KeisinNoSougouShindan.Kessannki)
            PrintControl1.SetText("TextAppName", PrintData(Page).KeisinNoSougouShindan.TextAppName)


            '------------------------------------------------------------------
            '               本文
            '------------------------------------------------------------------
            '項目名
            PrintControl1.SetText("TextKoushuName", PrintData(Page).KeisinNoSougouShindan.TextKoushuName)
            '総合診度評点
            PrintControl1.SetText("TextSougouShindan", PrintData(Page).KeisinNoSougouShindan.TextSougouShindan)

            '項目X１
            Wwide = 100
            ' The five rows X1, X2, Y, Z and W each pair a Table1 text cell with an arrow drawn in
            ' the matching Line rectangle, using that row's LineSize.
            PrintControl1.SetTableCellText("Table1", "TextX1", PrintData(Page).KeisinNoSougouShindan.T1X1.Text)
            RectBox = PrintControl1.GetRectangle(g, "LineX1")
            Put矢印線(g, PrintData(Page).KeisinNoSougouShindan.T1X1.LineSize, Wwide, RectBox)

            '項目X２
            PrintControl1.SetTableCellText("Table1", "TextX2", PrintData(Page).KeisinNoSougouShindan.T1X2.Text)
            RectBox = PrintControl1.GetRectangle(g, "LineX2")
            Put矢印線(g, PrintData(Page).KeisinNoSougouShindan.T1X2.LineSize, Wwide, RectBox)

            '項目Y
            PrintControl1.SetTableCellText("Table1", "TextY", PrintData(Page).KeisinNoSougouShindan.T1Y.Text)
            RectBox = PrintControl1.GetRectangle(g, "LineY")
            Put矢印線(g, PrintData(Page).KeisinNoSougouShindan.T1Y.LineSize, Wwide, RectBox)

            '項目Z
            PrintControl1.SetTableCellText("Table1", "TextZ", PrintData(Page).KeisinNoSougouShindan.T1Z.Text)
            RectBox = PrintControl1.GetRectangle(g, "LineZ")
            Put矢印線(g, PrintData(Page).KeisinNoSougouShindan.T1Z.LineSize, Wwide, RectBox)

            '項目W
            PrintControl1.SetTableCellText("Table1", "TextW", PrintData(Page).KeisinNoSougouShindan.T1W.Text)
            RectBox = PrintControl1.GetRectangle(g, "LineW")
            Put矢印線(g, PrintData(Page).KeisinNoSougouShindan.T1W.LineSize, Wwide, RectBox)

            Wwide = 100
            ' TextMemori is read at indices 1 to 4 into items TextMemori1..TextMemori4. Index 0 is
            ' not read.
            For i As Integer = 1 To 4
                '目盛
                PrintControl1.SetText("TextMemori" & CStr(i), PrintData(Page).KeisinNoSougouShindan.TextMemori(i))
            Next

            '総合評点
            PrintControl1.SetTableCellText("Table2", "SougouHyouten", PrintData(Page).KeisinNoSougouShindan.SougouHyouten)
            '総合診度の評価
            PrintControl1.SetTableCellText("Table2", "TextSougou", PrintData(Page).KeisinNoSougouShindan.TextSougou)
            'Line
            RectBox = PrintControl1.GetRectangle(g, "LineSougou")
            ' The overall arrow takes LineSougouSize from the page data, not from a row object.
            Put矢印線(g, PrintData(Page).KeisinNoSougouShindan.LineSougouSize, Wwide, RectBox)


            '------------------------------------------------------------------
            '               比較情報
            '------------------------------------------------------------------

            Wwide = 75

            '項目Ｘ１
            PrintControl1.SetTableCellText("Table4", "HyoutenX1", PrintData(Page).KeisinNoSougouShindan.T4X1.Hyouten)
            ' The comparison rows call Put丸線 with 75, in place of Put矢印線. They fill Table4 cells
            ' named Hyouten* and draw into T4Line* rectangles.
            RectBox = PrintControl1.GetRectangle(g, "T4LineX1")
            Put丸線(g, PrintData(Page).KeisinNoSougouShindan.T4X1.LineSize, Wwide, RectBox)

            '項目Ｘ２
            PrintControl1.SetTableCellText("Table4", "HyoutenX2", PrintData(Page).KeisinNoSougouShindan.T4X2.Hyouten)
            RectBox = PrintControl1.GetRectangle(g, "T4LineX2")
            Put丸線(g, PrintData(Page).KeisinNoSougouShindan.T4X2.LineSize, Wwide, RectBox)

            '項目Ｙ
            PrintControl1.SetTableCellText("Table4", "HyoutenY", PrintData(Page).KeisinNoSougouShindan.T4Y.Hyouten)
            RectBox = PrintControl1.GetRectangle(g, "T4LineY")
            Put丸線(g, PrintData(Page).KeisinNoSougouShindan.T4Y.LineSize, Wwide, RectBox)

            '項目Ｚ
            PrintControl1.SetTableCellText("Table4", "HyoutenZ", PrintData(Page).KeisinNoSougouShindan.T4Z.Hyouten)
            RectBox = PrintControl1.GetRectangle(g, "T4LineZ")
            Put丸線(g, PrintData(Page).KeisinNoSougouShindan.T4Z.LineSize, Wwide, RectBox)

            '項目Ｗ
            PrintControl1.SetTableCellText("Table4", "HyoutenW", PrintData(Page).KeisinNoSougouShindan.T4W.Hyouten)
            RectBox = PrintControl1.GetRectangle(g, "T4LineW")
            Put丸線(g, PrintData(Page).KeisinNoSougouShindan.T4W.LineSize, Wwide, RectBox)

            '比較
            PrintControl1.SetTableCellText("Table4", "TextHikaku", PrintData(Page).KeisinNoSougouShindan.TextHikaku)

        Catch ex As Exception


        End Try

    End Sub


#End Region

#End Region

#End Region ''帳票設定

End Class
