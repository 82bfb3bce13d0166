' Copies the record at PrintData(intPageNumber) into named text slots of PrintControl1 for two
' form layouts, and provides two drawing helpers that mark a proportional position inside a
' rectangle, one with an arrow and one with a circle. Both fill methods read intPageNumber once at
' entry, so it must point at the wanted page before either runs. Many slot names are built from a
' fixed prefix plus a 1-based index, so each source array must reach at least the loop's upper
' bound. The drawing helpers paint on a caller-supplied Graphics, scale LineSize against
' LineMaxSize, and create and dispose their own pens. Each method wraps its work in a Try with an
' empty Catch, so a failure inside it ends that method without being reported.
Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

#Region "経営規模等評価申請書１ 内容設定"
    ''' <summary>
    ''' Reads each value from PrintData(pagenumber).KeieikiboHyoukaShinseisho1 and hands it to
    ''' PrintControl1.SetText under a fixed slot name, looking the record up again on every call
    ''' rather than holding it in a local. An exception from any lookup or SetText, such as an array
    ''' shorter than a loop's bound, skips every later assignment, while slots already set keep
    ''' their values.
    ''' </summary>
    Private Sub SetRep経営規模等評価申請書1()
        Try
            Dim i As Integer
            Dim pagenumber As Integer
            ' The page index is copied once, so every SetText below reads the same record even if
            ' intPageNumber changes during the fill.
            pagenumber = intPageNumber

            PrintControl1.SetText("TextDate", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.TextDate)
            ' Keshi1_1 to Keshi3_3 are nine separate properties forming a 3 by 3 grid, each
            ' written to a slot of the same name.
            PrintControl1.SetText("Keshi1_1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Keshi1_1)
            PrintControl1.SetText("Keshi1_2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Keshi1_2)
            PrintControl1.SetText("Keshi1_3", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Keshi1_3)
            PrintControl1.SetText("Keshi2_1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Keshi2_1)
            PrintControl1.SetText("Keshi2_2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Keshi2_2)
            PrintControl1.SetText("Keshi2_3", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Keshi2_3)
            PrintControl1.SetText("Keshi3_1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Keshi3_1)
            PrintControl1.SetText("Keshi3_2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Keshi3_2)
            PrintControl1.SetText("Keshi3_3", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Keshi3_3)

            '宛先
            PrintControl1.SetText("Chihokyoku", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Chihokyoku)
            PrintControl1.SetText("Hokkaidokyoku", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Hokkaidokyoku)
            PrintControl1.SetText("Todouhuken", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Todouhuken)

            '申請者
            PrintControl1.SetText("Shinseisya", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Shinseisya)
            PrintControl1.SetText("ShinseisyaTitle", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseisyaTitle)
            PrintControl1.SetText("ShinseisyaIn", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseisyaIn)
            PrintControl1.SetText("DairininTitle", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.DairininTitle)
            PrintControl1.SetText("Dairinin", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Dairinin)
            PrintControl1.SetText("DairininIn", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.DairininIn)

            '今回許可
            PrintControl1.SetText("DaiTi_code1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.DaiTi_code(1))
            PrintControl1.SetText("DaiTi_code2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.DaiTi_code(2))
            PrintControl1.SetText("Tijimei", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Tijimei)
            PrintControl1.SetText("LineKokudoKoutuuDaijin", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.LineKokudoKoutuuDaijin)
            PrintControl1.SetText("LineTiji", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.LineTiji)
            PrintControl1.SetText("Han", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Han)
            PrintControl1.SetText("Toku", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Toku)
            PrintControl1.SetText("Hantoku1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Hantoku(1))
            PrintControl1.SetText("Hantoku2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Hantoku(2))

            ' The permit number is shown as six one-element slots, Kyoka_no(1) to Kyoka_no(6).
            PrintControl1.SetText("Kyoka_no1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Kyoka_no(1))
            PrintControl1.SetText("Kyoka_no2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Kyoka_no(2))
            PrintControl1.SetText("Kyoka_no3", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Kyoka_no(3))
            PrintControl1.SetText("Kyoka_no4", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Kyoka_no(4))
            PrintControl1.SetText("Kyoka_no5", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Kyoka_no(5))
            PrintControl1.SetText("Kyoka_no6", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.Kyoka_no(6))
            ' Both era elements are combined with + into the single KyokaG slot, while year, month
            ' and day each keep two slots, one per element.
            PrintControl1.SetText("KyokaG", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.KyokaDate.Gengo(1) + PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.KyokaDate.Gengo(2))
            PrintControl1.SetText("Kyoka_y1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.KyokaDate.Nen(1))
            PrintControl1.SetText("Kyoka_y2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.KyokaDate.Nen(2))
            PrintControl1.SetText("Kyoka_m1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.KyokaDate.Gatu(1))
            PrintControl1.SetText("Kyoka_m2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.KyokaDate.Gatu(2))
            PrintControl1.SetText("Kyoka_d1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.KyokaDate.Hi(1))
            PrintControl1.SetText("Kyoka_d2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShinseijiKyokaData.KyokaDate.Hi(2))

            '前回許可
            PrintControl1.SetText("ZenDaiTi_code1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.DaiTi_code(1))
            PrintControl1.SetText("ZenDaiTi_code2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.DaiTi_code(2))
            PrintControl1.SetText("ZenTijimei", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Tijimei)
            PrintControl1.SetText("ZenLineKokudoKoutuuDaijin", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.LineKokudoKoutuuDaijin)
            PrintControl1.SetText("ZenLineTiji", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.LineTiji)
            PrintControl1.SetText("ZenHan", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Han)
            PrintControl1.SetText("ZenToku", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Toku)
            PrintControl1.SetText("ZenHantoku1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Hantoku(1))
            PrintControl1.SetText("ZenHantoku2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Hantoku(2))

            PrintControl1.SetText("ZenKyoka_no1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Kyoka_no(1))
            PrintControl1.SetText("ZenKyoka_no2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Kyoka_no(2))
            PrintControl1.SetText("ZenKyoka_no3", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Kyoka_no(3))
            PrintControl1.SetText("ZenKyoka_no4", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Kyoka_no(4))
            PrintControl1.SetText("ZenKyoka_no5", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Kyoka_no(5))
            PrintControl1.SetText("ZenKyoka_no6", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.Kyoka_no(6))
            PrintControl1.SetText("ZenKyokaG", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.KyokaDate.Gengo(1) + PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.KyokaDate.Gengo(2))
            PrintControl1.SetText("ZenKyoka_y1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.KyokaDate.Nen(1))
            PrintControl1.SetText("ZenKyoka_y2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.KyokaDate.Nen(2))
            PrintControl1.SetText("ZenKyoka_m1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.KyokaDate.Gatu(1))
            PrintControl1.SetText("ZenKyoka_m2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.KyokaDate.Gatu(2))
            PrintControl1.SetText("ZenKyoka_d1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.KyokaDate.Hi(1))
            PrintControl1.SetText("ZenKyoka_d2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ZenkaiShinseijiKyokaData.KyokaDate.Hi(2))

            '基準日
            PrintControl1.SetText("KijunG", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.KijunDate.Gengo(1) + PrintData(pagenumber).KeieikiboHyoukaShinseisho1.KijunDate.Gengo(2))
            PrintControl1.SetText("Kijun_y1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.KijunDate.Nen(1))
            PrintControl1.SetText("Kijun_y2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.KijunDate.Nen(2))
            PrintControl1.SetText("Kijun_m1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.KijunDate.Gatu(1))
            PrintControl1.SetText("Kijun_m2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.KijunDate.Gatu(2))
            PrintControl1.SetText("Kijun_d1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.KijunDate.Hi(1))
            PrintControl1.SetText("Kijun_d2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.KijunDate.Hi(2))
            PrintControl1.SetText("Kubun", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Kubun)

            'レ点
            PrintControl1.SetText("Syori_kubun1", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Syori_kubun1(1))
            PrintControl1.SetText("Syori_kubun2", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Syori_kubun1(2))
            PrintControl1.SetText("Syori_kubun3", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Syori_kubun2(1))
            PrintControl1.SetText("Syori_kubun4", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Syori_kubun2(2))

            '資本金
            For i = 1 To 10
                ' Slot names are the prefix joined with the loop counter, so i = 3 gives Shihon3;
                ' Shihon(1) to Shihon(10) must exist, or the IndexOutOfRangeException skips the
                ' rest of the fill.
                PrintControl1.SetText("Shihon" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Shihon(i))
            Next

            PrintControl1.SetText("HoujinKojin", PrintData(pagenumber).KeieikiboHyoukaShinseisho1.HoujinKojin)

            '商号又は名称
            For i = 1 To 40
                ' Kana and plain company name each take 40 slots from separate arrays, so
                ' SyougouKana and Syougou both need an upper bound of at least 40.
                PrintControl1.SetText("Syougou_kana" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.SyougouKana(i))
            Next
            For i = 1 To 40
                PrintControl1.SetText("Syougou" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Syougou(i))
            Next

            '氏名
            For i = 1 To 20
                ' The kana name uses 20 slots but the plain name only 10, so the two loops keep
                ' separate bounds.
                PrintControl1.SetText("Shimei_kana" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.ShimeiKana(i))
            Next
            For i = 1 To 10
                PrintControl1.SetText("Shimei" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Shimei(i))
            Next

            '主たる営業所の所在地
            For i = 1 To 5
                ' Address block: 5 code slots, 40 address slots, 7 postal slots and 13 phone
                ' slots, each loop reading elements 1 up to its own bound.
                PrintControl1.SetText("Syozai_code" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.SyozaiCode(i))
            Next
            For i = 1 To 40
                PrintControl1.SetText("Syozai" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Syozai(i))
            Next
            For i = 1 To 7
                PrintControl1.SetText("Yuubin" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Yuubin(i))
            Next
            For i = 1 To 13
                PrintControl1.SetText("Tel" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Tel(i))
            Next

            '建設業許可を受けている建設業の種類
            For i = 1 To 29
                ' Both kind lists below use 29 slots from separate arrays, Kyoka_kensetu and
                ' Hyouka_kensetu, read element by element in the same order.
                PrintControl1.SetText("Kyoka_kensetu" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Kyoka_kensetu(i))
            Next

            '経営事項審査を受けようとする建設業の種類
            For i = 1 To 29
                PrintControl1.SetText("Hyouka_kensetu" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.Hyouka_kensetu(i))
            Next

            '法人の場合：法人番号
            For i = 1 To 13
                ' The property is spelled HoujinBangou but the slots are spelled Hojinbango, so a
                ' search by one spelling will not find the other.
                PrintControl1.SetText("Hojinbango" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho1.HoujinBangou(i))
            Next

        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "経営規模等評価申請書２ 内容設定"
    ''' <summary>
    ''' Same pattern as the first sheet, reading PrintData(pagenumber).KeieikiboHyoukaShinseisho2;
    ''' an exception skips the remaining assignments and is not reported.
    ''' </summary>
    Private Sub SetRep経営規模等評価申請書2()
        Try
            Dim i As Integer
            Dim pagenumber As Integer
            pagenumber = intPageNumber

            '業種
            PrintControl1.SetText("Taisyou", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Taisyou)

            '資本金の額又は出資の総額
            For i = 1 To 10
                ' Writes the same Shihon1 to Shihon10 slot names as the first sheet but from the
                ' second record's Shihon array; on a shared control, whichever method runs last
                ' decides what those slots hold.
                PrintControl1.SetText("Shihon" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Shihon(i))
            Next

            '事業年度
            For i = 1 To 10
                ' Kijun and ZenKijun are 10 elements each, written to Kijun1 to Kijun10 and
                ' ZenKijun1 to ZenKijun10.
                PrintControl1.SetText("Kijun" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Kijun(i))
            Next
            For i = 1 To 10
                PrintControl1.SetText("ZenKijun" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.ZenKijun(i))
            Next

            '利益
            For i = 1 To 10
                ' Rieki has only a current set of slots, while Eigyou_rieki and Genka_syoukyaku
                ' below each also have a Zen set.
                PrintControl1.SetText("Rieki" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Rieki(i))
            Next
            For i = 1 To 10
                PrintControl1.SetText("Eigyou_rieki" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Eigyou_rieki(i))
            Next
            For i = 1 To 10
                PrintControl1.SetText("ZenEigyou_rieki" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.ZenEigyou_rieki(i))
            Next

            '減価償却
            For i = 1 To 10
                PrintControl1.SetText("Genka_syoukyaku" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Genka_syoukyaku(i))
            Next
            For i = 1 To 10
                PrintControl1.SetText("ZenGenka_syoukyaku" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.ZenGenka_syoukyaku(i))
            Next

            '平均人数
            For i = 1 To 6
                ' Ninzuu and Kikan_no both use 6 slots, read from elements 1 to 6 of their arrays.
                PrintControl1.SetText("Ninzuu" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Ninzuu(i))
            Next
            For i = 1 To 6
                PrintControl1.SetText("Kikan_no" & i, PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Kikan_no(i))
            Next

            '機関名
            PrintControl1.SetText("KikanMei", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.KikanMei)

            ' The remaining fields are single values passed through as they are; Tuuti_Date goes
            ' into one slot rather than the split era, year, month and day slots used on the first
            ' sheet.
            PrintControl1.SetText("Tuuti_no", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Tuuti_no)
            PrintControl1.SetText("Saishinsa_jikou", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Saishinsa_jikou)
            PrintControl1.SetText("Tuuti_Date", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Tuuti_Date)
            PrintControl1.SetText("Saishinsa_riyuu", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.Saishinsa_riyuu)

            '連絡先
            PrintControl1.SetText("RenrakusakiSyozoku", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.RenrakusakiSyozoku)
            PrintControl1.SetText("RenrakusakiShimei", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.RenrakusakiShimei)
            PrintControl1.SetText("RenrakusakiTel", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.RenrakusakiTel)
            PrintControl1.SetText("RenrakusakiFax", PrintData(pagenumber).KeieikiboHyoukaShinseisho2.RenrakusakiFax)

        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "矢印線開始マス目位置を求める"
    ''' <summary>
    ''' Draws a horizontal arrow in rect whose shaft starts at rect.Left on the vertical centre and
    ''' whose tip sits LineSize / LineMaxSize of the way across; VB's / divides in floating point,
    ''' so LineSize 3 of LineMaxSize 6 puts the tip halfway.
    ''' </summary>
    Private Sub Put矢印線(ByVal g As System.Drawing.Graphics, ByVal LineSize As Integer, ByVal LineMaxSize As Integer, ByVal rect As RectangleF)
        Dim line首P1 As PointF = New PointF(0, 0)
        Dim line首P2 As PointF = New PointF(0, 0)

        Dim lineY As Single = 0
        Dim lineY1 As Single = 0
        Dim lineY2 As Single = 0

        Dim lineW As Single = 0
        Dim Wx As Single = 0

        Dim lineR As Single = 0

        ' Pens are created before the Try and disposed in its Finally, so they are released on
        ' every path through the Try, including a caught exception.
        Dim myPen As New System.Drawing.Pen(Color.Black, 3)
        Dim myPen2 As New System.Drawing.Pen(Color.Black, 2)

        Try
            ' Positive LineSize scales against the full rect width; otherwise the width is forced
            ' to 1, so the tip is offset from rect.Left by only LineSize / LineMaxSize pixels, and
            ' LineSize 0 puts it exactly on rect.Left.
            If LineSize > 0 Then
                '幅をセット
                lineW = rect.Right - rect.Left

                '半径を求める
                lineR = (rect.Bottom - rect.Top) * 0.5

                'センターY座標をセット
                lineY = rect.Top + lineR

                '上矢印座標をセット
                lineY1 = lineY - lineR

                '下矢印座標をセット
                lineY2 = lineY + lineR

                'スタート点をセット
                line首P1.X = rect.Left
                line首P1.Y = lineY

                'エンド点をセット
                line首P2.X = rect.Left + (lineW * LineSize / LineMaxSize)
                ' Worked example: rect Left 10, width 200, LineSize 3, LineMaxSize 6 gives tip X =
                ' 10 + 200 * 3 / 6 = 110.
                line首P2.Y = lineY

                '返し線幅をセット
                Wx = lineR * Math.Sin(Math.PI * 2 / 3) * 3

                ' The shaft uses the 3-wide pen and the two barbs the 2-wide pen.
                g.DrawLine(myPen, line首P1, line首P2)                          '--水平線
                ' Wx is lineR times sin(120 degrees) times 3, about 2.6 times the half height, and
                ' lineY1 and lineY2 equal rect.Top and rect.Bottom; with height 10, lineR is 5 and
                ' Wx about 13, so the barbs run from (110, centre) back to X about 97 at the top
                ' and bottom edges.
                g.DrawLine(myPen2, line首P2.X, line首P2.Y, line首P2.X - Wx, lineY1)    '--上矢印線
                g.DrawLine(myPen2, line首P2.X, line首P2.Y, line首P2.X - Wx, lineY2)    '--下矢印線
            Else
                '幅をセット
                lineW = 1

                '半径を求める
                lineR = (rect.Bottom - rect.Top) * 0.5

                'センターY座標をセット
                lineY = rect.Top + lineR

                '上矢印座標をセット
                lineY1 = lineY - lineR

                '下矢印座標をセット
                lineY2 = lineY + lineR

                'スタート点をセット
                line首P1.X = rect.Left
                line首P1.Y = lineY

                'エンド点をセット
                line首P2.X = rect.Left + (lineW * LineSize / LineMaxSize)
                line首P2.Y = lineY

                '返し線幅をセット
                Wx = lineR * Math.Sin(Math.PI * 2 / 3) * 3
                ' The shaft is drawn even when its length is zero, so for LineSize 0 only the
                ' arrow head is visible at rect.Left.
                g.DrawLine(myPen, line首P1, line首P2)
                g.DrawLine(myPen2, line首P2.X, line首P2.Y, line首P2.X - Wx, lineY1)    '--上矢印線
                g.DrawLine(myPen2, line首P2.X, line首P2.Y, line首P2.X - Wx, lineY2)    '--下矢印線
            End If
        Catch ex As Exception
        Finally
            myPen.Dispose()
            myPen = Nothing
            myPen2.Dispose()
            myPen2 = Nothing
        End Try
    End Sub
#End Region
#Region "○線開始マス目位置を求める"
    ''' <summary>
    ''' Marks a position in rect with a circle whose diameter is half the rect height; for nonzero
    ''' LineSize the circle's centre sits LineSize / LineMaxSize of the half width from the rect
    ''' centre, right when positive and left when negative, and a line joins the rect centre to the
    ''' circle's near edge.
    ''' </summary>
    Private Sub Put丸線(ByVal g As System.Drawing.Graphics, ByVal LineSize As Integer, ByVal LineMaxSize As Integer, ByVal rect As RectangleF)
        Dim circleN As Single = 0
        Dim circleR As Single = 0
        Dim circleX As Single = 0
        Dim circleY As Single = 0
        Dim circleY1 As Single = 0
        Dim circleY2 As Single = 0

        Dim Wx As Single = 0

        Dim line首P1 As PointF = New PointF(0, 0)
        Dim line首P2 As PointF = New PointF(0, 0)

        ' myPen, 2 wide, draws only the connecting line; circles use the shared Pens.Black, which
        ' is not created here and so is not disposed in Finally.
        Dim myPen As New System.Drawing.Pen(Color.Black, 2)

        Try
            ' LineSize zero draws only a circle centred in rect, with no connecting line.
            If LineSize = 0 Then
                '半径をセット
                circleR = (rect.Right - rect.Left) * 0.5
                circleN = (rect.Bottom - rect.Top) * 0.5

                'センターX座標をセット
                circleX = rect.Left + circleR

                'センターY座標をセット
                circleY = rect.Top + circleN

                '開始座標をセット
                If LineSize >= 0 Then
                    ' Wx is the left edge of the circle's bounding box, half a diameter left of
                    ' the rect centre, so the circle is centred horizontally; ArcY does the same
                    ' vertically.
                    Wx = circleX - circleN * 0.5
                Else
                    Wx = circleX + circleN * 0.5
                End If

                '上矢印座標をセット
                circleY1 = circleY - circleN

                '下矢印座標をセット
                circleY2 = circleY + circleN

                Dim ArcX As Single = 0
                Dim ArcY As Single = 0

                ArcY = circleY - (circleN * 0.5)
                ArcX = Wx
                ' DrawArc from angle 0 with a 360 degree sweep draws a full circle inside the
                ' circleN by circleN square.
                g.DrawArc(Pens.Black, ArcX, ArcY, circleN, circleN, 0, 360)    '--円

            Else
                '半径をセット
                circleR = (rect.Right - rect.Left) * 0.5
                circleN = (rect.Bottom - rect.Top) * 0.5

                'センターX座標をセット
                circleX = rect.Left + circleR

                'センターY座標をセット
                circleY = rect.Top + circleN

                '開始座標をセット
                If LineSize > 0 Then
                    ' Positive case: Wx is the circle's left edge, half a diameter before the
                    ' target X. Example: rect Left 0, Top 0, width 100, height 20, LineSize 2,
                    ' LineMaxSize 4 gives circleR 50, circleN 10, target 50 + 25 = 75 and Wx 70.
                    Wx = circleX + ((circleR * LineSize / LineMaxSize) - (circleN * 0.5))
                Else
                    ' Negative case: Wx is the circle's right edge, half a diameter past the
                    ' target; LineSize -2 of 4 in the same rect gives target 25 and Wx 30.
                    Wx = circleX + ((circleR * LineSize / LineMaxSize) + (circleN * 0.5))
                End If

                '上矢印座標をセット
                circleY1 = circleY - circleN

                '下矢印座標をセット
                circleY2 = circleY + circleN

                '円始点、終点をセット
                line首P1.X = circleX
                line首P1.Y = circleY
                line首P2.X = Wx
                line首P2.Y = circleY
                ' The line runs from the rect centre to Wx, the near edge of the circle, so it
                ' stops at the circle instead of crossing it: 50 to 70, or 50 to 30, in the
                ' example.
                g.DrawLine(myPen, line首P1, line首P2)    '--円まで開始の線
                Dim ArcX As Single = 0
                Dim ArcY As Single = 0
                ArcY = circleY - (circleN * 0.5)
                ' ArcX turns the edge back into the box's left side: positive keeps Wx (70, circle
                ' spanning 70 to 80), negative subtracts one diameter (20, spanning 20 to 30), so
                ' both circles centre on the target X.
                If LineSize > 0 Then
                    ArcX = Wx
                Else
                    ArcX = Wx - circleN
                End If
                ' When LineSize equals LineMaxSize the circle's centre lands on rect.Right, so
                ' half the circle falls outside rect.
                g.DrawArc(Pens.Black, ArcX, ArcY, circleN, circleN, 0, 360)    '--円

            End If
        Catch ex As Exception
        Finally
            myPen.Dispose()
            myPen = Nothing
        End Try
    End Sub
#End Region
End Class
