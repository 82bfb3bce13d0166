' Fills the portrait print array PrintDataTate with pages of the
' completed-work-by-construction-type report, with five type rows per page. GetData工事種類別完成工事高 adds
' one cleared page for each entry counted by KoushuCodeInPageNo. It then has SetData工事種類別完成工事高
' fill that page's header and rows. The first page also gets the fiscal-period dates, and the last
' page gets the grand totals. The pages share the counter intPageNumberTate and the running sums
' lGoukeiZenKansei, lGoukeiKansei, lGoukeiMotoZenKansei and lGoukeiMotoKansei. Set工事高データ決算期用 adds
' to these sums row by row, and Set最後のページのみ reads them.
Option Strict Off
Option Explicit On

Imports Shinsa10CalcLib
Partial Public Class ChouhyouPrintOut

    '工事種類別完成工事高算出ロジック

    Private Sub GetData工事種類別完成工事高()
        ' The helper only supplies the report file name and the blank date and row values used to
        ' reset each page.
        Dim clsChouhyouL_Sub As New Cls工事種類別完成工事高
        Try
            ' This is called before KoushuCodeInPageNo and KoushuCodeInPage are read, because the
            ' page count and each page's type codes come from them.
            Call GetData工事種類配列()
            ' Each page holds five type rows, stored in KoujiData(1) to KoujiData(5); index 0 is
            ' allocated but never filled.
            Dim intGyousyuNo As Integer = 5
            ' When this is zero the loop body never runs, so no page is added and neither the
            ' first-page nor the last-page routine is called.
            Dim intKoushuNo As Integer = KoushuCodeInPageNo
            '工事種類表の個数分繰り返す
            For intRow As Integer = 1 To intKoushuNo
                ' The shared page counter is advanced before the array grows, so the new page is
                ' always the last element and the later calls address it through
                ' intPageNumberTate.
                intPageNumberTate = intPageNumberTate + 1
                ' Preserve keeps the pages already in the array while adding one slot.
                ReDim Preserve PrintDataTate(intPageNumberTate)
                '帳票にレポート名を設定
                PrintDataTate(intPageNumberTate).Landscape = False
                PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KoujishuruibetuKanseikoujidaka
                PrintDataTate(intPageNumberTate).ReportFileName = clsChouhyouL_Sub.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)
                ' Every report field is reset here, so the later steps only need to write the
                ' values that apply; for example, only one of Tokurei_Ari and Tokurei_Nashi is
                ' ever set to a mark.
                With PrintDataTate(intPageNumberTate)
                    .KoujishuruibetuKanseikoujidaka.Sinseisya = ""
                    .KoujishuruibetuKanseikoujidaka.SinseisyaTitle = ""
                    .KoujishuruibetuKanseikoujidaka.TextLine = ""
                    .KoujishuruibetuKanseikoujidaka.KeisanKijun = ""
                    .KoujishuruibetuKanseikoujidaka.Shinsa_ji = clsChouhyouL_Sub.Clear年月日()
                    .KoujishuruibetuKanseikoujidaka.Shinsa_sou = clsChouhyouL_Sub.Clear年月日()
                    .KoujishuruibetuKanseikoujidaka.ZenShinsa_ji = clsChouhyouL_Sub.Clear年月日()
                    .KoujishuruibetuKanseikoujidaka.ZenShinsa_sou = clsChouhyouL_Sub.Clear年月日()
                    .KoujishuruibetuKanseikoujidaka.ZenShinsa_from = clsChouhyouL_Sub.Clear年月日()
                    .KoujishuruibetuKanseikoujidaka.ZenShinsa_to = clsChouhyouL_Sub.Clear年月日()
                    .KoujishuruibetuKanseikoujidaka.ZenzenShinsa_from = clsChouhyouL_Sub.Clear年月日()
                    .KoujishuruibetuKanseikoujidaka.ZenzenShinsa_to = clsChouhyouL_Sub.Clear年月日()
                    ' The array is sized 0 to 5, which is six elements, so rows 1 to 5 line up
                    ' with the loop counter in SetData工事種類別完成工事高.
                    ReDim .KoujishuruibetuKanseikoujidaka.KoujiData(intGyousyuNo)
                    For intGyousyuCnt As Integer = 1 To intGyousyuNo
                        .KoujishuruibetuKanseikoujidaka.KoujiData(intGyousyuCnt) = clsChouhyouL_Sub.Clear工事高データ()
                    Next
                    .KoujishuruibetuKanseikoujidaka.Goukei_ZenKouji = cc.ConvTextToStrAry("", 10, False)
                    .KoujishuruibetuKanseikoujidaka.Goukei_ZenMotoukeKouji = cc.ConvTextToStrAry("", 10, False)
                    .KoujishuruibetuKanseikoujidaka.Goukei_Kouji = cc.ConvTextToStrAry("", 10, False)
                    .KoujishuruibetuKanseikoujidaka.Goukei_MotoukeKouji = cc.ConvTextToStrAry("", 10, False)
                    .KoujishuruibetuKanseikoujidaka.Tokurei_Ari = ""
                    .KoujishuruibetuKanseikoujidaka.Tokurei_Nashi = ""
                End With

                ' Rows are filled before the last-page totals are set, so the last page's own rows
                ' are already in the running sums that Set最後のページのみ falls back on.
                Call SetData工事種類別完成工事高(intRow)

                ' With a single page, intRow is both 1 and intKoushuNo, so this page gets both the
                ' dates and the totals.
                If intRow = 1 Then Call Set最初のページのみ()

                If intRow = intKoushuNo Then Call Set最後のページのみ()
            Next intRow

        Catch ex As Exception
            ' Any failure while building the pages propagates to the caller; pages already added
            ' stay in PrintDataTate.
            Throw ex
        Finally
            clsChouhyouL_Sub = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the fiscal-period dates on the current page only when a review code is present;
    ''' otherwise the cleared dates remain. An exception is caught and ignored, so fields set before
    ''' the failure keep their values.
    ''' </summary>
    Private Sub Set最初のページのみ()
        Try
            With PrintDataTate(intPageNumberTate)
                '決算期データ
                If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                    .KoujishuruibetuKanseikoujidaka.Shinsa_ji = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.KaishiDate)
                    .KoujishuruibetuKanseikoujidaka.Shinsa_sou = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.SyuuryouDate)

                    ' Under basis 2 the previous-period block starts at the period two back and
                    ' ends at the previous period's end, so it spans both periods averaged later.
                    If ShinsaData.ShinsaTouroku.Keisankijun = 2 Then
                        .KoujishuruibetuKanseikoujidaka.ZenShinsa_ji = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenzenKaishiDate)

                    Else
                        .KoujishuruibetuKanseikoujidaka.ZenShinsa_ji = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenKaishiDate)

                    End If
                    .KoujishuruibetuKanseikoujidaka.ZenShinsa_sou = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenSyuuryouDate)

                    ' The separate from/to dates for each of the two periods are filled only under
                    ' basis 2; under any other basis they stay cleared.
                    If ShinsaData.ShinsaTouroku.Keisankijun = 2 Then
                        .KoujishuruibetuKanseikoujidaka.ZenShinsa_from = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenKaishiDate)
                        .KoujishuruibetuKanseikoujidaka.ZenShinsa_to = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenSyuuryouDate)
                        .KoujishuruibetuKanseikoujidaka.ZenzenShinsa_from = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenzenKaishiDate)
                        .KoujishuruibetuKanseikoujidaka.ZenzenShinsa_to = Set分解和暦年月日(ShinsaData.KeieiKiboJoukyou.ZenzenSyuuryouDate)
                    End If


                    ' The numeric basis is stored in a string field, which relies on the implicit
                    ' conversion allowed by Option Strict Off.
                    .KoujishuruibetuKanseikoujidaka.KeisanKijun = ShinsaData.ShinsaTouroku.Keisankijun
                End If

            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets the four grand-total fields on the current page, which is the last one. Each total
    ''' prefers the row for type code 999 in the review data and falls back to the running sums
    ''' built row by row. An exception is caught and ignored, so totals already written stay.
    ''' </summary>
    Private Sub Set最後のページのみ()
        Dim intZenRow As Integer
        Dim intMotoRow As Integer
        Dim dblZenAvgKanseiKoujidaka As Double
        Dim lngGoukeiKoujidaka As Long
        Dim ngoskKanseiKoujidaka As Long
        Dim ngoskZenKanseiKoujidaka As Long
        Dim ngoskZenzenKanseiKoujidaka As Long
        Dim strGoukei_ZenKouji As String
        Try
            With PrintDataTate(intPageNumberTate)
                strGoukei_ZenKouji = ""
                ngoskKanseiKoujidaka = 0
                ngoskZenKanseiKoujidaka = 0
                ngoskZenzenKanseiKoujidaka = 0
                lngGoukeiKoujidaka = 0
                ' A negative position means no code-999 row exists, and every total then comes
                ' from the running sums.
                intZenRow = Get完成工事の工種指定データPos(999)
                intMotoRow = Get元請完成工事の工種指定データPos(999)
                dblZenAvgKanseiKoujidaka = 0

                If intZenRow >= 0 Then
                    ngoskKanseiKoujidaka = ShinsaData.KanseiKoujidakaList(intZenRow).Kijun
                    ngoskZenKanseiKoujidaka = ShinsaData.KanseiKoujidakaList(intZenRow).KijunMae
                    ngoskZenzenKanseiKoujidaka = ShinsaData.KanseiKoujidakaList(intZenRow).Tyokuzen3

                    ' Under basis 2 the previous total is what calc2年平均 returns for the
                    ' period-two-back and previous values; under any other basis it is the
                    ' previous value alone.
                    If ShinsaData.ShinsaTouroku.Keisankijun = 2 Then
                        '2年平均をとる場合、一つ前の 前期
                        lngGoukeiKoujidaka = CLng(calc2年平均(ngoskZenzenKanseiKoujidaka, ngoskZenKanseiKoujidaka))
                    Else

                        lngGoukeiKoujidaka = ngoskZenKanseiKoujidaka
                    End If

                    ' A zero result is treated as missing. For example, if KijunMae is 0 under
                    ' basis 1, the page shows lGoukeiZenKansei, the sum of the previous-period
                    ' values of the included rows.
                    If lngGoukeiKoujidaka = 0 Then
                        lngGoukeiKoujidaka = lGoukeiZenKansei
                    End If
                Else
                    lngGoukeiKoujidaka = lGoukeiZenKansei
                End If

                .KoujishuruibetuKanseikoujidaka.Goukei_ZenKouji = _
                                                        cc.ConvNumberToStrAry(lngGoukeiKoujidaka, 10, "")

                'データセット（工事）
                If intZenRow >= 0 Then
                    ' The current total uses the 999 row's Kijun when it is non-zero, and
                    ' lGoukeiKansei otherwise.
                    If ShinsaData.KanseiKoujidakaList(intZenRow).Kijun <> 0 Then
                        lngGoukeiKoujidaka = ShinsaData.KanseiKoujidakaList(intZenRow).Kijun
                    Else
                        lngGoukeiKoujidaka = lGoukeiKansei
                    End If
                Else
                    lngGoukeiKoujidaka = lGoukeiKansei
                End If

                .KoujishuruibetuKanseikoujidaka.Goukei_Kouji = _
                                                                cc.ConvNumberToStrAry(lngGoukeiKoujidaka, 10, "")
                '元請完成工事高　合計

                If intMotoRow >= 0 Then
                    ' The prime-contractor totals repeat the same selection and fallback against
                    ' MotoukeKanseiKoujidakaList and the two lGoukeiMoto sums.
                    ngoskKanseiKoujidaka = ShinsaData.MotoukeKanseiKoujidakaList(intMotoRow).Kijun
                    ngoskZenKanseiKoujidaka = ShinsaData.MotoukeKanseiKoujidakaList(intMotoRow).KijunMae
                    ngoskZenzenKanseiKoujidaka = ShinsaData.MotoukeKanseiKoujidakaList(intMotoRow).Tyokuzen3

                    If ShinsaData.ShinsaTouroku.Keisankijun = 2 Then
                        '2年平均をとる場合、一つ前の 前期
                        lngGoukeiKoujidaka = CLng(calc2年平均(ngoskZenzenKanseiKoujidaka, ngoskZenKanseiKoujidaka))
                    Else

                        lngGoukeiKoujidaka = ngoskZenKanseiKoujidaka
                    End If

                    If lngGoukeiKoujidaka = 0 Then
                        lngGoukeiKoujidaka = lGoukeiMotoZenKansei
                    End If
                Else
                    lngGoukeiKoujidaka = lGoukeiMotoZenKansei
                End If

                .KoujishuruibetuKanseikoujidaka.Goukei_ZenMotoukeKouji = _
                                                        cc.ConvNumberToStrAry(lngGoukeiKoujidaka, 10, "")

                ' 　当期データセット
                If intMotoRow >= 0 Then
                    If ShinsaData.MotoukeKanseiKoujidakaList(intMotoRow).Kijun <> 0 Then
                        lngGoukeiKoujidaka = ShinsaData.MotoukeKanseiKoujidakaList(intMotoRow).Kijun
                    Else
                        lngGoukeiKoujidaka = lGoukeiMotoKansei
                    End If
                Else
                    lngGoukeiKoujidaka = lGoukeiMotoKansei
                End If

                .KoujishuruibetuKanseikoujidaka.Goukei_MotoukeKouji = _
                                        cc.ConvNumberToStrAry(lngGoukeiKoujidaka, 10, "")

            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the header and the five rows of page iPageNo, which is the current page. It builds one
    ''' calculation object only to decide whether the fiscal-change path is used, and then routes
    ''' every row through the same routine.
    ''' </summary>
    Private Sub SetData工事種類別完成工事高(ByVal iPageNo As Integer)
        Dim clsChouhyouL_Sub As New Cls工事種類別完成工事高
        Dim objKeisanKanseiKoujidaka As KeisanHoujin  '決算変更計算用
        Try
            '工事テーブル　表示データセット
            Dim intGyousyuNo As Integer = 5
            With PrintDataTate(intPageNumberTate)
                ' The applicant name and title appear only when a review code exists and the
                ' applicant flag is on; otherwise they stay blank.
                If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 AndAlso Bool申請者工事種類別完工高 Then
                    .KoujishuruibetuKanseikoujidaka.Sinseisya = ShinsaData.KeieiKiboJoukyou.Syougou
                    .KoujishuruibetuKanseikoujidaka.SinseisyaTitle = "申請者"

                    .KoujishuruibetuKanseikoujidaka.TextLine = Set半角空白(40)
                End If
            End With

            '決算変更用の計算クラス
            Dim blnKessankiUse As Boolean = False
            ' This object is used only to read the two month counts and is released straight
            ' after, whether or not the calculation fails.
            Dim clsKeisanFactory As New Shinsa10CalcLib.KeisanFactory
            Try
                objKeisanKanseiKoujidaka = clsKeisanFactory.GetKeisanClass(Me.ShinsaCode)
                Try
                    objKeisanKanseiKoujidaka.CalcALL()
                    '当期と直前期2が両方12ヶ月の場合は、決算変更なし
                    If (objKeisanKanseiKoujidaka.KonkiTsuki = 12 And objKeisanKanseiKoujidaka.Choku2Tsuki = 12) Then
                        blnKessankiUse = False
                    Else
                        blnKessankiUse = True
                    End If
                Catch ex As Exception
                    Throw ex
                Finally
                    objKeisanKanseiKoujidaka = Nothing
                End Try
            Catch ex As Exception
                Throw ex
            Finally
                clsKeisanFactory = Nothing
            End Try

            '工事の件数分ループ
            For intLoop As Integer = 1 To intGyousyuNo
                ' The choice is made once per page, so all five rows of a page follow the same
                ' path.
                If blnKessankiUse = True Then
                    'KoushuCodeInPage(iPageNo).KoushuはPublic変数！
                    '決算変更が入力されている場合
                    Set工事高データ決算期用(intLoop, KoushuCodeInPage(iPageNo).Koushu(intLoop))
                Else
                    ' Row intLoop takes the intLoop-th type code of this page's entry in
                    ' KoushuCodeInPage.
                    Set工事高データ(intLoop, KoushuCodeInPage(iPageNo).Koushu(intLoop))
                End If
            Next intLoop

            '総合Veの部分
            If ShinsaData.ShinsaTouroku.KeiyakugoVE = 1 Then
                PrintDataTate(intPageNumberTate).KoujishuruibetuKanseikoujidaka.Tokurei_Ari = "○"
            Else
                PrintDataTate(intPageNumberTate).KoujishuruibetuKanseikoujidaka.Tokurei_Nashi = "○"
            End If
        Catch ex As Exception
            Throw ex
        Finally
            clsChouhyouL_Sub = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills row intRow of the current page from a fresh calculation object that uses fiscal-change
    ''' values, and adds the row to the running sums unless its code is excluded. A new object is
    ''' created and calculated on every call, so each page runs the calculation five times.
    ''' Exceptions are caught and ignored, which leaves the row partly filled and IntListPos
    ''' unchanged.
    ''' </summary>
    Private Sub Set工事高データ決算期用(ByVal intRow As Integer, _
                               ByVal KoushuData As StrucKoushuDataCodeName)
        '計算機クラスより値取得その他の変数
        Dim clsKeisanFactory As New Shinsa10CalcLib.KeisanFactory
        Dim objKeisanKanseiKoujidaka As KeisanHoujin
        Dim Z_Choku1_Kouji As Double
        Try
            With PrintDataTate(intPageNumberTate)
                objKeisanKanseiKoujidaka = clsKeisanFactory.GetKeisanClass(Me.ShinsaCode)
                ' The flag is set before CalcALL so that the calculation runs with it in effect.
                objKeisanKanseiKoujidaka.UseKessankiHenkouValue = True
                objKeisanKanseiKoujidaka.CalcALL()

                ' An empty type code leaves the row as cleared and adds nothing to any sum.
                If KoushuData.KoushuCode.Length > 0 Then
                    .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).GyousyuCode = cc.ConvTextToStrAry(KoushuData.KoushuCode, 3, False)
                    ' A name longer than five characters goes to Kousyu1 and a shorter one to
                    ' Kousyu2, so exactly one of the two name fields is filled.
                    If KoushuData.KoushuName.Length > 5 Then
                        .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).Kousyu1 = KoushuData.KoushuName
                    Else
                        .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).Kousyu2 = KoushuData.KoushuName
                    End If

                    'データセット
                    Dim lngWork As Long = 0

                    Z_Choku1_Kouji = 0
                    ' intKey indexes every per-type array read below, except for code "300".
                    Dim intKey As Integer = cc.bsVal(KoushuData.KoushuCode, 0)

                    Dim lngZen As Long = 0
                    Dim lngZenZen As Long = 0
                    If Me.ShinsaData.ShinsaTouroku.Keisankijun = 2 Then
                        ' Code "300" has no single entry; its value is the sum of the entries at
                        ' keys 50 and 290. For example, a previous value of 1,200 at key 50 and
                        ' 800 at key 290 gives 2,000.
                        If KoushuData.KoushuCode = "300" Then
                            lngZen = objKeisanKanseiKoujidaka.X1KankoudakaZenki(50) + _
                                     objKeisanKanseiKoujidaka.X1KankoudakaZenki(290)
                            lngZenZen = objKeisanKanseiKoujidaka.X1KankoudakaZenZenki(50) + _
                                     objKeisanKanseiKoujidaka.X1KankoudakaZenZenki(290)
                        Else
                            lngZen = objKeisanKanseiKoujidaka.X1KankoudakaZenki(intKey)
                            lngZenZen = objKeisanKanseiKoujidaka.X1KankoudakaZenZenki(intKey)
                        End If

                        ' The averaged value becomes the row's previous figure. The two raw
                        ' figures are also printed with thousands separators, so 1234567 shows as
                        ' "1,234,567".
                        Z_Choku1_Kouji = calc2年平均(lngZenZen, lngZen)

                        .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenKoujiGaku = _
                                                                Format(lngZen, "#,##0")

                        .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenzenKoujiGaku = _
                                                                Format(lngZenZen, "#,##0")
                    Else
                        ' Outside basis 2 the row shows only the previous-period value, and the
                        ' ZenKoujiGaku and ZenzenKoujiGaku fields stay blank.
                        If KoushuData.KoushuCode = "300" Then
                            Z_Choku1_Kouji = objKeisanKanseiKoujidaka.X1KankoudakaZenki(50) + _
                                     objKeisanKanseiKoujidaka.X1KankoudakaZenki(290)
                        Else
                            Z_Choku1_Kouji = objKeisanKanseiKoujidaka.X1KankoudakaZenki(intKey)
                        End If
                    End If

                    ' The codes 011, 051, 111, 300 and 990 are still printed, but the conditions
                    ' below keep them out of every running sum.
                    .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenKouji = _
                                                            cc.ConvNumberToStrAry(Z_Choku1_Kouji, 10, "")

                    'データセット（合計）
                    If KoushuData.KoushuCode <> "011" And _
                       KoushuData.KoushuCode <> "051" And _
                       KoushuData.KoushuCode <> "111" And _
                       KoushuData.KoushuCode <> "300" And _
                       KoushuData.KoushuCode <> "990" Then
                        ' For example, rows with code "020" at 500 and code "300" at 900 add only
                        ' 500 to a sum.
                        lGoukeiZenKansei = lGoukeiZenKansei + Z_Choku1_Kouji
                    End If

                    '当期データセット
                    If KoushuData.KoushuCode = "300" Then
                        lngWork = objKeisanKanseiKoujidaka.X1KankoudakaTouki(50) + _
                                  objKeisanKanseiKoujidaka.X1KankoudakaTouki(290)
                    Else
                        lngWork = objKeisanKanseiKoujidaka.X1KankoudakaTouki(intKey)
                    End If

                    ' The current-period figure uses the same key rule as the previous one, with
                    ' code "300" again summing keys 50 and 290.
                    .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).Kouji = _
                                                            cc.ConvNumberToStrAry(lngWork, 10, "")

                    If KoushuData.KoushuCode <> "011" And _
                       KoushuData.KoushuCode <> "051" And _
                       KoushuData.KoushuCode <> "111" And _
                       KoushuData.KoushuCode <> "300" And _
                       KoushuData.KoushuCode <> "990" Then
                        lGoukeiKansei = lGoukeiKansei + lngWork
                    End If

                    '元請
                    If Me.ShinsaData.ShinsaTouroku.Keisankijun = 2 Then
                        ' The prime-contractor figures repeat the whole-work steps above against
                        ' the Z1Motouke arrays, with the same basis-2 averaging and
                        ' separator-formatted raw values.
                        If KoushuData.KoushuCode = "300" Then
                            lngZen = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenki(50) + _
                                     objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenki(290)
                            lngZenZen = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenZenki(50) + _
                                     objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenZenki(290)
                        Else
                            lngZen = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenki(intKey)
                            lngZenZen = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenZenki(intKey)
                        End If

                        Z_Choku1_Kouji = calc2年平均(lngZenZen, lngZen)

                        .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenMotoukeKoujiGaku = _
                                                                Format(lngZen, "#,##0")

                        .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenzenMotoukeKoujiGaku = _
                                                                Format(lngZenZen, "#,##0")
                    Else
                        If KoushuData.KoushuCode = "300" Then
                            Z_Choku1_Kouji = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenki(50) + _
                                     objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenki(290)
                        Else
                            Z_Choku1_Kouji = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenki(intKey)
                        End If
                    End If

                    ' Under basis 2 this is the averaged prime-contractor figure; otherwise it is
                    ' the previous-period value alone.
                    .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).ZenMotoukeKouji = _
                                                            cc.ConvNumberToStrAry(Z_Choku1_Kouji, 10, "")

                    'データセット（合計）
                    If KoushuData.KoushuCode <> "011" And _
                       KoushuData.KoushuCode <> "051" And _
                       KoushuData.KoushuCode <> "111" And _
                       KoushuData.KoushuCode <> "300" And _
                       KoushuData.KoushuCode <> "990" Then
                        ' This sum is the fallback Set最後のページのみ uses for the previous
                        ' prime-contractor total.
                        lGoukeiMotoZenKansei = lGoukeiMotoZenKansei + Z_Choku1_Kouji
                    End If

                    '当期データセット
                    If KoushuData.KoushuCode = "300" Then
                        lngWork = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaTouki(50) + _
                                  objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaTouki(290)
                    Else
                        lngWork = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaTouki(intKey)
                    End If

                    .KoujishuruibetuKanseikoujidaka.KoujiData(intRow).MotoukeKouji = _
                                                            cc.ConvNumberToStrAry(lngWork, 10, "")

                    If KoushuData.KoushuCode <> "011" And _
                       KoushuData.KoushuCode <> "051" And _
                       KoushuData.KoushuCode <> "111" And _
                       KoushuData.KoushuCode <> "300" And _
                       KoushuData.KoushuCode <> "990" Then
                        ' This sum is the fallback for the current prime-contractor total on the
                        ' last page.
                        lGoukeiMotoKansei = lGoukeiMotoKansei + lngWork
                    End If

                    If KoushuData.KoushuCode = "300" Then
                        Z_Choku1_Kouji = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenZenki(50) + _
                                         objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenZenki(290)
                        lngZenZen = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenZenki(50) + _
                                    objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenZenki(290)
                    Else
                        Z_Choku1_Kouji = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenZenki(intKey)
                        lngZenZen = objKeisanKanseiKoujidaka.Z1MotoukeKankoudakaZenZenki(intKey)
                    End If
                End If
            End With


            objKeisanKanseiKoujidaka = Nothing
            ' IntListPos advances once for each call that finishes without an exception, whether
            ' or not the type code was empty.
            IntListPos = IntListPos + 1
        Catch ex As Exception

        Finally
            clsKeisanFactory = Nothing
        End Try

    End Sub


End Class
