' Copies the current preview page's prepared values into the report layout held by PrintControl1
' for three corporate reports: a trend table covering up to five periods, an employee age chart
' page, and a two-page income statement. Every routine reads from Me.PrintData(Me.intPageNumber),
' so the page number must be set before any of them is called. They write through PrintControl1's
' SetText and SetTableCellText, and the chart routine also draws images onto the Graphics objects
' it is given. No figures are computed or checked here; each value arrives already formatted and
' totalled. The trend table and income statement routines pass failures to their caller, while the
' chart routine drops them.
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

#Region "セットREP"

#Region "法人_経営状況推移表"

    '***************************************************************************
    'プレビュー時にREPファイル（帳票の設定ファイル）にデータをセット
    '***************************************************************************
    Private Sub SetRep経営状況推移表()
        ' Fills the trend table for the current page. Any exception ends the fill and reaches the caller.
        ' Cells set before the failing call keep their new values, and later cells stay as the
        ' layout has them.
        Try
            ' Maps a period number to its value column in Table1. Each period takes two
            ' columns: the value, and one to the right, the comparison with the previous
            ' period. For example, period 3 goes to column 6 and its comparison to column 7.
            ' Entry 0 is never read because periods are numbered from 1. As on the trend graphs,
            ' at most five periods are printed.
            Dim tbl列() As Integer = {0, 2, 4, 6, 8, 10}
            ' Holds the period number and is also the index into tbl列 in both loops; each For
            ' starts it again from 1.
            Dim intDataNo As Integer

            '年月日、会社名、科目上部
            With Me.PrintData(Me.intPageNumber)
                ' The header fields are filled first, so they are set even when the period arrays
                ' hold no periods.
                Me.PrintControl1.SetText("TextDate", .KeieiJyoukyouSuiiHyou.TextDate)               '日付
                Me.PrintControl1.SetText("TextAppName", .KeieiJyoukyouSuiiHyou.TextAppName)         '会社名
                Me.PrintControl1.SetText("TextTitle", .KeieiJyoukyouSuiiHyou.TextTitle)             'タイトル

                ' Periods run from index 1 up to the array's upper bound, so an array whose upper
                ' bound is 0 prints no period and leaves those columns as the layout has them.
                ' Header cells are addressed by name and figures by row and column index.
                For intDataNo = 1 To UBound(.KeieiJyoukyouSuiiHyou.HyouDataSuuti)
                    ' The cap keeps the index inside tbl列, whose last entry is at index 5. Without
                    ' it, a sixth period would read tbl列(6), throw IndexOutOfRangeException and
                    ' end the whole fill. Periods past the fifth are not shown.
                    If intDataNo > 5 Then Exit For

                    '各項目

                    '決算期目までのデータ
                    Me.PrintControl1.SetTableCellText("Table1", "Kigyoumei" & intDataNo, .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).KigyouMei)
                    ' Header cell names carry the period number, so period 2 writes Kessanki2 here
                    ' and Kigyoumei2 just above.
                    Me.PrintControl1.SetTableCellText("Table1", "Kessanki" & intDataNo, .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).KessanKi)
                    ' Rows 3 to 11 take the ratio items, rows 12 to 18 the B/S figures and rows 19
                    ' to 25 the P/L figures. Each item uses the same row in both loops, so a row
                    ' change must be made in both places.
                    Me.PrintControl1.SetTableCellText("Table1", 3, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).Y純支払利息率)
                    Me.PrintControl1.SetTableCellText("Table1", 4, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).Y負債回転期間)
                    Me.PrintControl1.SetTableCellText("Table1", 5, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).Y総資本売上総利益率)
                    Me.PrintControl1.SetTableCellText("Table1", 6, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).Y売上高経常利益率)
                    Me.PrintControl1.SetTableCellText("Table1", 7, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).Y自己資本対固定資産率)
                    Me.PrintControl1.SetTableCellText("Table1", 8, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).Y自己資本比率)
                    Me.PrintControl1.SetTableCellText("Table1", 9, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).Y営業キャッシュフロー)
                    Me.PrintControl1.SetTableCellText("Table1", 10, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).Y利益剰余金)
                    Me.PrintControl1.SetTableCellText("Table1", 11, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).Y)

                    'B/S
                    Me.PrintControl1.SetTableCellText("Table1", 12, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).BS固定資産)
                    Me.PrintControl1.SetTableCellText("Table1", 13, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).BS流動負債)
                    Me.PrintControl1.SetTableCellText("Table1", 14, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).BS固定負債)
                    Me.PrintControl1.SetTableCellText("Table1", 15, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).BS利益剰余金)
                    Me.PrintControl1.SetTableCellText("Table1", 16, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).BS自己資本)
                    Me.PrintControl1.SetTableCellText("Table1", 17, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).BS総資本当期)
                    Me.PrintControl1.SetTableCellText("Table1", 18, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).BS総資本前期)

                    'P/L
                    Me.PrintControl1.SetTableCellText("Table1", 19, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).PL売上高)
                    Me.PrintControl1.SetTableCellText("Table1", 20, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).PL売上総利益)
                    Me.PrintControl1.SetTableCellText("Table1", 21, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).PL受取利益配当金)
                    Me.PrintControl1.SetTableCellText("Table1", 22, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).PL支払利息)
                    Me.PrintControl1.SetTableCellText("Table1", 23, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).PL経常利益)
                    Me.PrintControl1.SetTableCellText("Table1", 24, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).PL営業キャッシュフロー当期)
                    Me.PrintControl1.SetTableCellText("Table1", 25, tbl列(intDataNo), .KeieiJyoukyouSuiiHyou.HyouDataSuuti(intDataNo).PL営業キャッシュフロー前期)

                Next

                ' Comparison values come from a separate array with its own upper bound. A period
                ' can therefore show its value without its comparison, or the reverse. This loop
                ' is capped at five for the same reason as the first.
                For intDataNo = 1 To UBound(.KeieiJyoukyouSuiiHyou.HyouDataPsent)
                    If intDataNo > 5 Then Exit For

                    '各項目

                    '直前期比較
                    Me.PrintControl1.SetTableCellText("Table1", 3, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).Y純支払利息率)
                    ' Adding 1 to the mapped column places the comparison just right of its value:
                    ' period 1 writes column 3 and period 5 writes column 11.
                    Me.PrintControl1.SetTableCellText("Table1", 4, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).Y負債回転期間)
                    Me.PrintControl1.SetTableCellText("Table1", 5, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).Y総資本売上総利益率)
                    Me.PrintControl1.SetTableCellText("Table1", 6, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).Y売上高経常利益率)
                    Me.PrintControl1.SetTableCellText("Table1", 7, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).Y自己資本対固定資産率)
                    Me.PrintControl1.SetTableCellText("Table1", 8, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).Y自己資本比率)
                    Me.PrintControl1.SetTableCellText("Table1", 9, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).Y営業キャッシュフロー)
                    Me.PrintControl1.SetTableCellText("Table1", 10, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).Y利益剰余金)
                    Me.PrintControl1.SetTableCellText("Table1", 11, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).Y)

                    'B/S
                    Me.PrintControl1.SetTableCellText("Table1", 12, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).BS固定資産)
                    Me.PrintControl1.SetTableCellText("Table1", 13, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).BS流動負債)
                    Me.PrintControl1.SetTableCellText("Table1", 14, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).BS固定負債)
                    Me.PrintControl1.SetTableCellText("Table1", 15, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).BS利益剰余金)
                    Me.PrintControl1.SetTableCellText("Table1", 16, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).BS自己資本)
                    Me.PrintControl1.SetTableCellText("Table1", 17, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).BS総資本当期)
                    Me.PrintControl1.SetTableCellText("Table1", 18, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).BS総資本前期)

                    'P/L
                    Me.PrintControl1.SetTableCellText("Table1", 19, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).PL売上高)
                    Me.PrintControl1.SetTableCellText("Table1", 20, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).PL売上総利益)
                    Me.PrintControl1.SetTableCellText("Table1", 21, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).PL受取利益配当金)
                    Me.PrintControl1.SetTableCellText("Table1", 22, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).PL支払利息)
                    Me.PrintControl1.SetTableCellText("Table1", 23, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).PL経常利益)
                    Me.PrintControl1.SetTableCellText("Table1", 24, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).PL営業キャッシュフロー当期)
                    Me.PrintControl1.SetTableCellText("Table1", 25, tbl列(intDataNo) + 1, .KeieiJyoukyouSuiiHyou.HyouDataPsent(intDataNo).PL営業キャッシュフロー前期)

                Next

            End With

        Catch ex As Exception
            ' Passes the caught exception on to the caller; the empty Finally block undoes
            ' nothing.
            Throw ex
        Finally
        End Try

    End Sub

#End Region

#Region "法人_社員年齢構成グラフ"

    '***************************************************************************
    'プレビュー時にREPファイル（帳票の設定ファイル）にデータをセット
    '***************************************************************************
    Private Sub SetRep社員年齢構成グラフ(ByVal g As System.Drawing.Graphics, ByVal g2 As System.Drawing.Graphics, ByVal g3 As System.Drawing.Graphics, ByVal g4 As System.Drawing.Graphics)
        ' Fills the age-structure chart page in this order: header texts, period labels, four
        ' chart images drawn onto g, g2, g3 and g4, a 13-row table in two column blocks, and six
        ' ratio fields. Any exception is caught and dropped, so a failure leaves the page filled
        ' only up to the failing step and the caller sees no error.
        Try
            ' One layout rectangle per chart box; only its Left and Top are used below.
            Dim txtrect1 As New RectangleF
            Dim txtrect2 As New RectangleF
            Dim txtrect3 As New RectangleF
            Dim txtrect4 As New RectangleF
            ' Decoded chart images, each disposed after all four have been drawn.
            Dim img As Image
            Dim img2 As Image
            Dim img3 As Image
            Dim img4 As Image
            ' intX runs over table rows and intY over table columns; intY is also reused as the
            ' period index in the label loop.
            Dim intX As Integer
            Dim intY As Integer

            ' All values come from the current page's age-chart entry.
            With Me.PrintData(Me.intPageNumber)

                '年月日、会社名、科目上部
                Me.PrintControl1.SetText("TextDate", .ShainNenreiKouseiGraph.TextDate)               '日付
                Me.PrintControl1.SetText("TextAppName", .ShainNenreiKouseiGraph.TextAppName)         '会社名
                Me.PrintControl1.SetText("TextTitle", .ShainNenreiKouseiGraph.TextTitle)             'タイトル
                ' The survey date field is set here only; the trend table does not use it.
                Me.PrintControl1.SetText("TargetDate", .ShainNenreiKouseiGraph.TargetDate)           '社員調査日

                ' The 1 asks UBound for the upper bound of the first dimension. Periods from 1 up
                ' to it, capped at five, go to cells Kessanki1 to Kessanki5, and index 0 is never
                ' printed.
                For intY = 1 To UBound(.ShainNenreiKouseiGraph.Kessannki, 1)
                    If intY > 5 Then Exit For
                    PrintControl1.SetTableCellText("Table1", "Kessanki" & intY, .ShainNenreiKouseiGraph.Kessannki(intY))
                Next

                ' Each placeholder box is looked up through its own Graphics object, TextGraph1
                ' with g through TextGraph4 with g4, and the same pairing is used when drawing.
                txtrect1 = Me.PrintControl1.GetRectangle(g, "TextGraph1")
                txtrect2 = Me.PrintControl1.GetRectangle(g2, "TextGraph2")
                txtrect3 = Me.PrintControl1.GetRectangle(g3, "TextGraph3")
                txtrect4 = Me.PrintControl1.GetRectangle(g4, "TextGraph4")

                ' Each stored chart stream is decoded into an Image. If a stream does not hold a
                ' valid image, FromStream throws and the catch below swallows the error, so the
                ' later charts, the table and the ratio fields stay unfilled.
                img = System.Drawing.Image.FromStream(.ShainNenreiKouseiGraph.ChartImage1)
                img2 = System.Drawing.Image.FromStream(.ShainNenreiKouseiGraph.ChartImage2)
                img3 = System.Drawing.Image.FromStream(.ShainNenreiKouseiGraph.ChartImage3)
                img4 = System.Drawing.Image.FromStream(.ShainNenreiKouseiGraph.ChartImage4)

                ' DrawImage with only a point draws each chart at its own size, starting at the
                ' box's top-left corner. The box's width and height are not applied, so the image
                ' size decides how much space the chart takes.
                g.DrawImage(img, txtrect1.Left, txtrect1.Top)
                g2.DrawImage(img2, txtrect2.Left, txtrect2.Top)
                g3.DrawImage(img3, txtrect3.Left, txtrect3.Top)
                g4.DrawImage(img4, txtrect4.Left, txtrect4.Top)
                ' Images are released only after all four charts have been drawn.
                img.Dispose()
                img2.Dispose()
                img3.Dispose()
                img4.Dispose()

                ' Rows 1 to 13 are filled in two column blocks, 1 to 10 and 12 to 21. Column 11 is
                ' never written here and keeps what the layout has.
                For intX = 1 To 13
                    '各項目　営業所
                    For intY = 1 To 10
                        ' The empty Then branch skips the last cell of the first block. For row
                        ' 13, column 10 is not written to the table; its value goes to the
                        ' RatioAllTtl field further down.
                        If (intX = 13) And (intY = 10) Then
                        Else
                            ' The data array is indexed (row, column) like the layout table, so
                            ' layout cell (3, 5) receives data Table1(3, 5).
                            Me.PrintControl1.SetTableCellText("Table1", intX, intY, .ShainNenreiKouseiGraph.Table1(intX, intY))
                        End If
                    Next
                    '構造部門
                    For intY = 12 To 21
                        ' The second block follows the same rule: row 13, column 21 is skipped
                        ' here and printed through RatioTecTtl.
                        If (intX = 13) And (intY = 21) Then
                        Else
                            Me.PrintControl1.SetTableCellText("Table1", intX, intY, .ShainNenreiKouseiGraph.Table1(intX, intY))
                        End If
                    Next
                Next

                ' The ratio fields pair with the table blocks. The RatioAll fields go with the
                ' first block, whose last cell is Table1(13, 10), and the RatioTec fields go with
                ' the second, whose last cell is Table1(13, 21).
                PrintControl1.SetText("RatioAllYNG", .ShainNenreiKouseiGraph.RatioAllYNG)        '比率
                PrintControl1.SetText("RatioAllOLD", .ShainNenreiKouseiGraph.RatioAllOLD)        '比率
                PrintControl1.SetText("RatioAllTtl", .ShainNenreiKouseiGraph.Table1(13, 10))    '比率
                PrintControl1.SetText("RatioTecYNG", .ShainNenreiKouseiGraph.RatioTecYNG)        '比率
                PrintControl1.SetText("RatioTecOLD", .ShainNenreiKouseiGraph.RatioTecOLD)        '比率
                PrintControl1.SetText("RatioTecTtl", .ShainNenreiKouseiGraph.Table1(13, 21))    '比率

            End With

        Catch ex As Exception
        Finally
        End Try

    End Sub

#End Region

#End Region

#Region "法人_損益計算書"

    ''' <summary>
    ''' Fills the first income-statement page, from sales down to operating profit. Unlike the
    ''' chart, errors here reach the caller.
    ''' </summary>
    Private Sub SetRep法人_損益計算書1()
        ' Each field is a plain copy of an already-formatted value into the layout field of the
        ' same name. Totals such as Uriagedaka and SouUriage are not derived here from the lines
        ' above them, so changing one figure here does not change its total.
        Try
            ' Reads only HoujinSonekiKeisansho1 of the current page entry.
            With Me.PrintData(Me.intPageNumber)
                '期間
                Me.PrintControl1.SetText("KaishiDate", .HoujinSonekiKeisansho1.KaishiDate)          '開始
                Me.PrintControl1.SetText("SyuuryouDate", .HoujinSonekiKeisansho1.SyuuryouDate)      '終了
                Me.PrintControl1.SetText("Kaisyamei", .HoujinSonekiKeisansho1.Kaisyamei)            '会社名

                '科目
                Me.PrintControl1.SetText("KanseiKouji", .HoujinSonekiKeisansho1.KanseiKouji)            '完成工事
                Me.PrintControl1.SetText("KengyouUriage", .HoujinSonekiKeisansho1.KengyouUriage)        '兼業売上
                Me.PrintControl1.SetText("Uriagedaka", .HoujinSonekiKeisansho1.Uriagedaka)              '売上高
                Me.PrintControl1.SetText("KanseiKoujiGenka", .HoujinSonekiKeisansho1.KanseiKoujiGenka)  '完成工事原価
                Me.PrintControl1.SetText("KengyouUriageGenka", .HoujinSonekiKeisansho1.KengyouUriageGenka)  '兼業売上原価
                Me.PrintControl1.SetText("UriageGenka", .HoujinSonekiKeisansho1.UriageGenka)            '売上原価
                Me.PrintControl1.SetText("SouUriage", .HoujinSonekiKeisansho1.SouUriage)                '売上総利益
                Me.PrintControl1.SetText("SouKanseiKouji", .HoujinSonekiKeisansho1.SouKanseiKouji)      '総完成工事
                Me.PrintControl1.SetText("SouKengyouJigyou", .HoujinSonekiKeisansho1.SouKengyouJigyou)  '総兼業事業
                Me.PrintControl1.SetText("KanseiSouRiekiSon", .HoujinSonekiKeisansho1.KanseiSouRiekiSon)        '完成総利益損
                Me.PrintControl1.SetText("KengyouSouRiekiSon", .HoujinSonekiKeisansho1.KengyouSouRiekiSon)  '兼業総利益損
                Me.PrintControl1.SetText("UriageSouRiekiSon", .HoujinSonekiKeisansho1.UriageSouRiekiSon)    '売上総利益損
                ' Expense lines are written in statement order. The order changes nothing on the
                ' page unless a call throws; then every field after it stays unset.
                Me.PrintControl1.SetText("YakuinHousyuu", .HoujinSonekiKeisansho1.YakuinHousyuu)            '役員報酬
                Me.PrintControl1.SetText("Kyuuryou", .HoujinSonekiKeisansho1.Kyuuryou)                      '給料
                Me.PrintControl1.SetText("Taisyokukin", .HoujinSonekiKeisansho1.Taisyokukin)                '退職金
                Me.PrintControl1.SetText("HouteiHukuri", .HoujinSonekiKeisansho1.HouteiHukuri)              '法定福利
                Me.PrintControl1.SetText("HukuriKousei", .HoujinSonekiKeisansho1.HukuriKousei)            '福利厚生
                Me.PrintControl1.SetText("Syuuzeniji", .HoujinSonekiKeisansho1.Syuuzeniji)                  '修繕維持
                Me.PrintControl1.SetText("Jimuyouhin", .HoujinSonekiKeisansho1.Jimuyouhin)                  '事務用品費
                Me.PrintControl1.SetText("TuushinKoutuu", .HoujinSonekiKeisansho1.TuushinKoutuu)            '通信交通費
                Me.PrintControl1.SetText("Kounetuhi", .HoujinSonekiKeisansho1.Kounetuhi)            '動力用水光熱費
                Me.PrintControl1.SetText("TyousaKenkyuu", .HoujinSonekiKeisansho1.TyousaKenkyuu)            '調査研究
                Me.PrintControl1.SetText("KoukokuSenden", .HoujinSonekiKeisansho1.KoukokuSenden)            '広告宣伝
                Me.PrintControl1.SetText("HikiateKuriire", .HoujinSonekiKeisansho1.HikiateKuriire)          '引当金繰入
                Me.PrintControl1.SetText("KashidaoreSonshitu", .HoujinSonekiKeisansho1.KashidaoreSonshitu)  '貸倒損失
                Me.PrintControl1.SetText("Kousaihi", .HoujinSonekiKeisansho1.Kousaihi)                      '交際費
                Me.PrintControl1.SetText("Kihukin", .HoujinSonekiKeisansho1.Kihukin)                        '寄付金
                Me.PrintControl1.SetText("TidaiYatin", .HoujinSonekiKeisansho1.TidaiYatin)                  '地代家賃
                Me.PrintControl1.SetText("GenkaSyoukyaku", .HoujinSonekiKeisansho1.GenkaSyoukyaku)      '減価償却
                Me.PrintControl1.SetText("KaihatuhiSyoukyaku", .HoujinSonekiKeisansho1.KaihatuhiSyoukyaku)  '開発費償却
                Me.PrintControl1.SetText("Sozeikouka", .HoujinSonekiKeisansho1.Sozeikouka)                  '租税公課
                Me.PrintControl1.SetText("Hokenryou", .HoujinSonekiKeisansho1.Hokenryou)                    '保険料
                ' Seven free expense lines, each made of a label field (Kamoku) and an amount
                ' field (Gaku) with the same number. Label n and amount n must be changed together
                ' to keep a line consistent.
                Me.PrintControl1.SetText("HanbaiKanri_Kamoku1", .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku1)            '販売一般管理科目１
                Me.PrintControl1.SetText("HanbaiKanri_Kamoku2", .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku2)            '販売一般管理科目２
                Me.PrintControl1.SetText("HanbaiKanri_Kamoku3", .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku3)            '販売一般管理科目３
                Me.PrintControl1.SetText("HanbaiKanri_Kamoku4", .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku4)            '販売一般管理科目４
                Me.PrintControl1.SetText("HanbaiKanri_Kamoku5", .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku5)            '販売一般管理科目５
                Me.PrintControl1.SetText("HanbaiKanri_Kamoku6", .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku6)            '販売一般管理科目６
                Me.PrintControl1.SetText("HanbaiKanri_Kamoku7", .HoujinSonekiKeisansho1.HanbaiKanri_Kamoku7)            '販売一般管理科目７

                Me.PrintControl1.SetText("HanbaiKanri_Gaku1", .HoujinSonekiKeisansho1.HanbaiKanri_Gaku1)            '販売一般管理金額１
                Me.PrintControl1.SetText("HanbaiKanri_Gaku2", .HoujinSonekiKeisansho1.HanbaiKanri_Gaku2)            '販売一般管理金額２
                Me.PrintControl1.SetText("HanbaiKanri_Gaku3", .HoujinSonekiKeisansho1.HanbaiKanri_Gaku3)            '販売一般管理金額３
                Me.PrintControl1.SetText("HanbaiKanri_Gaku4", .HoujinSonekiKeisansho1.HanbaiKanri_Gaku4)            '販売一般管理金額４
                Me.PrintControl1.SetText("HanbaiKanri_Gaku5", .HoujinSonekiKeisansho1.HanbaiKanri_Gaku5)            '販売一般管理金額５
                Me.PrintControl1.SetText("HanbaiKanri_Gaku6", .HoujinSonekiKeisansho1.HanbaiKanri_Gaku6)            '販売一般管理金額６
                Me.PrintControl1.SetText("HanbaiKanri_Gaku7", .HoujinSonekiKeisansho1.HanbaiKanri_Gaku7)            '販売一般管理金額７

                ' Zappi and the seven free lines are copied separately from the HanbaiKanri total,
                ' which is not summed from them here.
                Me.PrintControl1.SetText("Zappi", .HoujinSonekiKeisansho1.Zappi)                            '雑費
                Me.PrintControl1.SetText("HanbaiKanri", .HoujinSonekiKeisansho1.HanbaiKanri)                '販売一般管理費
                ' EigyouRiekiSon and EigyouSoneki are separate fields, each filled from its own
                ' property; neither is derived from the other.
                Me.PrintControl1.SetText("EigyouRiekiSon", .HoujinSonekiKeisansho1.EigyouRiekiSon)                  '営業利益

                Me.PrintControl1.SetText("EigyouSoneki", .HoujinSonekiKeisansho1.EigyouSoneki)                      '営業損益
            End With
        Catch ex As Exception
            ' Passes the caught exception on to the caller, as the trend table routine does;
            ' fields after the failing call stay unset.
            Throw ex
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Fills the second income-statement page, from non-operating income through net profit, with
    ''' the same copy-only approach as the first page. Errors reach the caller.
    ''' </summary>
    Private Sub SetRep法人_損益計算書2()
        Try
            ' Reads only HoujinSonekiKeisansho2 of the current page entry.
            With Me.PrintData(Me.intPageNumber)
                Me.PrintControl1.SetText("UketoriRisokuHaitou", .HoujinSonekiKeisansho2.UketoriRisokuHaitou)    '受取利息配当

                ' Four free non-operating income lines in which label n pairs with amount n.
                ' Syuueki_Sonota and the EigyougaiSyuueki total follow as separate fields, not
                ' computed here.
                Me.PrintControl1.SetText("Syuueki_Kamoku1", .HoujinSonekiKeisansho2.Syuueki_Kamoku1)            '営業外収益科目１
                Me.PrintControl1.SetText("Syuueki_Kamoku2", .HoujinSonekiKeisansho2.Syuueki_Kamoku2)            '営業外収益科目２
                Me.PrintControl1.SetText("Syuueki_Kamoku3", .HoujinSonekiKeisansho2.Syuueki_Kamoku3)            '営業外収益科目３
                Me.PrintControl1.SetText("Syuueki_Kamoku4", .HoujinSonekiKeisansho2.Syuueki_Kamoku4)            '営業外収益科目４

                Me.PrintControl1.SetText("Syuueki_Gaku1", .HoujinSonekiKeisansho2.Syuueki_Gaku1)            '営業外収益金額１
                Me.PrintControl1.SetText("Syuueki_Gaku2", .HoujinSonekiKeisansho2.Syuueki_Gaku2)            '営業外収益金額２
                Me.PrintControl1.SetText("Syuueki_Gaku3", .HoujinSonekiKeisansho2.Syuueki_Gaku3)            '営業外収益金額３
                Me.PrintControl1.SetText("Syuueki_Gaku4", .HoujinSonekiKeisansho2.Syuueki_Gaku4)            '営業外収益金額４

                Me.PrintControl1.SetText("Syuueki_Sonota", .HoujinSonekiKeisansho2.Syuueki_Sonota)            '営業外収益その他

                Me.PrintControl1.SetText("EigyougaiSyuueki", .HoujinSonekiKeisansho2.EigyougaiSyuueki)      '営業外収益

                Me.PrintControl1.SetText("ShiharaiRisoku", .HoujinSonekiKeisansho2.ShiharaiRisoku)          '支払利息
                ' These names end in 2 so that they differ from the first page's HikiateKuriire
                ' and KashidaoreSonshitu fields.
                Me.PrintControl1.SetText("HikiateKuriire2", .HoujinSonekiKeisansho2.HikiateKuriire2)        '引当金繰入
                Me.PrintControl1.SetText("KashidaoreSonshitu2", .HoujinSonekiKeisansho2.KashidaoreSonshitu2)  '貸倒損失

                ' Four free non-operating expense lines, paired by number like the income lines
                ' above.
                Me.PrintControl1.SetText("Hiyou_Kamoku1", .HoujinSonekiKeisansho2.Hiyou_Kamoku1)            '営業外費用科目１
                Me.PrintControl1.SetText("Hiyou_Kamoku2", .HoujinSonekiKeisansho2.Hiyou_Kamoku2)            '営業外費用科目２
                Me.PrintControl1.SetText("Hiyou_Kamoku3", .HoujinSonekiKeisansho2.Hiyou_Kamoku3)            '営業外費用科目３
                Me.PrintControl1.SetText("Hiyou_Kamoku4", .HoujinSonekiKeisansho2.Hiyou_Kamoku4)            '営業外費用科目４

                Me.PrintControl1.SetText("Hiyou_Gaku1", .HoujinSonekiKeisansho2.Hiyou_Gaku1)            '営業外費用金額１
                Me.PrintControl1.SetText("Hiyou_Gaku2", .HoujinSonekiKeisansho2.Hiyou_Gaku2)            '営業外費用金額２
                Me.PrintControl1.SetText("Hiyou_Gaku3", .HoujinSonekiKeisansho2.Hiyou_Gaku3)            '営業外費用金額３
                Me.PrintControl1.SetText("Hiyou_Gaku4", .HoujinSonekiKeisansho2.Hiyou_Gaku4)            '営業外費用金額４

                Me.PrintControl1.SetText("Hiyou_Sonota", .HoujinSonekiKeisansho2.Hiyou_Sonota)          '営業外費用その他
                Me.PrintControl1.SetText("EigyougaiHiyou", .HoujinSonekiKeisansho2.EigyougaiHiyou)      '営業外費用

                ' KeijouRiekiSon and Keijou below are filled from separate properties, and neither
                ' is derived from the other here.
                Me.PrintControl1.SetText("KeijouRiekiSon", .HoujinSonekiKeisansho2.KeijouRiekiSon)                  '経常利益

                Me.PrintControl1.SetText("Keijou", .HoujinSonekiKeisansho2.Keijou)                          '経常（中小）

                ' Special gain lines: four labels and four amounts, with ZenkiSyuuseiEki written
                ' between them. Each value lands in the field named by the call, whatever the call
                ' order.
                Me.PrintControl1.SetText("Rieki_Kamoku1", .HoujinSonekiKeisansho2.Rieki_Kamoku1)            '特別利益科目１
                Me.PrintControl1.SetText("Rieki_Kamoku2", .HoujinSonekiKeisansho2.Rieki_Kamoku2)            '特別利益科目２
                Me.PrintControl1.SetText("Rieki_Kamoku3", .HoujinSonekiKeisansho2.Rieki_Kamoku3)            '特別利益科目３
                Me.PrintControl1.SetText("Rieki_Kamoku4", .HoujinSonekiKeisansho2.Rieki_Kamoku4)            '特別利益科目４

                Me.PrintControl1.SetText("ZenkiSyuuseiEki", .HoujinSonekiKeisansho2.ZenkiSyuuseiEki)        '前期修正益

                Me.PrintControl1.SetText("Rieki_Gaku1", .HoujinSonekiKeisansho2.Rieki_Gaku1)            '特別利益金額１
                Me.PrintControl1.SetText("Rieki_Gaku2", .HoujinSonekiKeisansho2.Rieki_Gaku2)            '特別利益金額２
                Me.PrintControl1.SetText("Rieki_Gaku3", .HoujinSonekiKeisansho2.Rieki_Gaku3)            '特別利益金額３
                Me.PrintControl1.SetText("Rieki_Gaku4", .HoujinSonekiKeisansho2.Rieki_Gaku4)            '特別利益金額４

                Me.PrintControl1.SetText("Rieki_Sonota", .HoujinSonekiKeisansho2.Rieki_Sonota)           '特別利益その他

                Me.PrintControl1.SetText("TokubetuRieki", .HoujinSonekiKeisansho2.TokubetuRieki)      '特別利益

                ' Special loss lines follow the same label and amount pairing, with
                ' ZenkiSyuuseiSon and Sonshitu_Sonota copied as separate fields.
                Me.PrintControl1.SetText("Sonshitu_Kamoku1", .HoujinSonekiKeisansho2.Sonshitu_Kamoku1)            '特別損失科目１
                Me.PrintControl1.SetText("Sonshitu_Kamoku2", .HoujinSonekiKeisansho2.Sonshitu_Kamoku2)            '特別損失科目２
                Me.PrintControl1.SetText("Sonshitu_Kamoku3", .HoujinSonekiKeisansho2.Sonshitu_Kamoku3)            '特別損失科目３
                Me.PrintControl1.SetText("Sonshitu_Kamoku4", .HoujinSonekiKeisansho2.Sonshitu_Kamoku4)            '特別損失科目４

                ' Zeimae and Touki are set among the loss lines. As with every field here, the
                ' call order matters only when a call throws.
                Me.PrintControl1.SetText("Zeimae", .HoujinSonekiKeisansho2.Zeimae)                      '税前
                Me.PrintControl1.SetText("Touki", .HoujinSonekiKeisansho2.Touki)                        '当期

                Me.PrintControl1.SetText("ZenkiSyuuseiSon", .HoujinSonekiKeisansho2.ZenkiSyuuseiSon)   '前期修正損

                Me.PrintControl1.SetText("Sonshitu_Gaku1", .HoujinSonekiKeisansho2.Sonshitu_Gaku1)      '特別損失金額１
                Me.PrintControl1.SetText("Sonshitu_Gaku2", .HoujinSonekiKeisansho2.Sonshitu_Gaku2)      '特別損失金額２
                Me.PrintControl1.SetText("Sonshitu_Gaku3", .HoujinSonekiKeisansho2.Sonshitu_Gaku3)      '特別損失金額３
                Me.PrintControl1.SetText("Sonshitu_Gaku4", .HoujinSonekiKeisansho2.Sonshitu_Gaku4)      '特別損失金額４

                Me.PrintControl1.SetText("Sonshitu_Sonota", .HoujinSonekiKeisansho2.Sonshitu_Sonota)     '特別損失その他

                ' Houjinzei and Tyouseigaku are copied as given; the HoujinzeiKei total below is
                ' not summed from them here.
                Me.PrintControl1.SetText("Houjinzei", .HoujinSonekiKeisansho2.Houjinzei)                    '法人税等
                Me.PrintControl1.SetText("Tyouseigaku", .HoujinSonekiKeisansho2.Tyouseigaku)                '調整額

                Me.PrintControl1.SetText("TokubetuSonshitu", .HoujinSonekiKeisansho2.TokubetuSonshitu)      '特別損失

                ' The closing totals are copied as given, and nothing here checks them against the
                ' lines above.
                Me.PrintControl1.SetText("ZeimaeJunRiekiSon", .HoujinSonekiKeisansho2.ZeimaeJunRiekiSon)    '税前純利益
                Me.PrintControl1.SetText("HoujinzeiKei", .HoujinSonekiKeisansho2.HoujinzeiKei)              '法人税計
                Me.PrintControl1.SetText("ToukiJunRiekiSon", .HoujinSonekiKeisansho2.ToukiJunRiekiSon)      '当期純利益
            End With
        Catch ex As Exception
            ' Passes the caught exception on to the caller.
            Throw ex
        Finally
        End Try

    End Sub

#End Region

End Class
