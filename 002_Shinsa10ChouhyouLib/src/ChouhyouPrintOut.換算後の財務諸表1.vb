' Builds the print data for the two pages of converted financial statements, where a prior-period
' amount is scaled to fill out a base period shorter than 12 months. SetData換算後の財務諸表1 loads the
' month counts into shared class fields and writes the page header. It then passes each
' income-statement line's prior and current amounts to SetCalcData, which converts the prior
' amount, adds the current one and stores four formatted cells in the row. GetData換算後の財務諸表2
' appends a page to PrintDataTate, sizes and blanks its row arrays, and then fills it. Its rows
' use the second SetCalcData overload, which reads the same month fields, so those fields must
' already hold valid counts when either page is filled.
Imports System.Data.SqlServerCe
Imports RprtCtrl.RefrectClass
Imports RprtCtrl.FileUtil
Imports RprtCtrl.cls_DBAccess
Imports Shinsa10CalcLib

Partial Public Class ChouhyouPrintOut

    '2014005 追加ここから

    Private Sub SetData換算後の財務諸表1()
        Dim St As New ChouhyouStruct()
        ' long前期分 and long今期分 are reused as running totals for three combined rows. Each is reset
        ' to zero before a new sum starts, so no total carries into the next one.
        Dim long前期分 As Long
        Dim long今期分 As Long
        Try
            long前期分 = 0
            long今期分 = 0
            ' Fills the current page at intPageNumberTate. The Uriage, Eigyou and Keijou arrays on
            ' it must already reach the indices used below, which start at 1; otherwise indexing
            ' fails and the exception goes to the caller.
            With PrintDataTate(intPageNumberTate)
                ' The month fields are loaded only when a review record exists. When ShinsaCode is
                ' zero or less, they keep whatever values the class fields already hold, and the
                ' check below tests those values.
                If Me.ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                    int前期月数 = Me.ShinsaData.KeieiKiboJoukyou.ZenKijunKessan
                    int決算月数 = Me.ShinsaData.KeieiKiboJoukyou.KijunKessan
                    ' The prior period makes up the base period to 12 months. Example: prior
                    ' period 12 months and base period 6 months give 6 months, so prior amounts
                    ' are scaled by 6/12; prior and base periods of 6 months scale by 6/6.
                    int換算月数 = 12 - int決算月数
                End If

                ' Stops when the prior period has no months, which SetCalcData divides by, or when
                ' int換算月数 is 0, as it is for a 12-month base period. The message asks the user to
                ' set the months of the base settlement and of the two preceding settlements in
                ' the review application input.
                If int前期月数 = 0 Or int換算月数 = 0 Then
                    Throw New Exception("基準決算または直前２期決算の月数が設定されていません。" & vbCrLf &
                                        "経営事項審査申請入力にて設定してください。")
                End If
                ' Header cells: prior months, months taken from the prior period, base months, and
                ' a fixed 12 for the converted period. Example: 12, 6, 6, 12.
                .KansangonoZaimuShohyou1.ZenkiTukisuu = int前期月数
                .KansangonoZaimuShohyou1.ZenkiKansanGaku = int換算月数
                .KansangonoZaimuShohyou1.ToukiTukisuu = int決算月数
                .KansangonoZaimuShohyou1.ToukiKansanGaku = "12"

                ' Era year and month of each settlement date come from cc.bsWAREKI. When a
                ' registration is absent (ShinsaCode zero or less), its date cells are not written
                ' here.
                If ShinsaData.ZenShinsaTouroku.ShinsaCode > 0 Then
                    .KansangonoZaimuShohyou1.Zen_Nen = cc.bsWAREKI(ShinsaData.ZenShinsaTouroku.KessanDate).str年
                    .KansangonoZaimuShohyou1.Zen_Tuki = cc.bsWAREKI(ShinsaData.ZenShinsaTouroku.KessanDate).str月
                End If
                If ShinsaData.ShinsaTouroku.ShinsaCode > 0 Then
                    .KansangonoZaimuShohyou1.Nen = cc.bsWAREKI(ShinsaData.ShinsaTouroku.KessanDate).str年
                    .KansangonoZaimuShohyou1.Tuki = cc.bsWAREKI(ShinsaData.ShinsaTouroku.KessanDate).str月
                End If

                ' Each call converts one line, taking the prior amount from ZenSonekiKeisanSyo and
                ' the current amount from SonekiKeisanSyo. No row is derived from the converted
                ' rows above it; each is converted from its own stored amount. So when a stored
                ' amount equals the sum of earlier ones, truncation can make its converted value
                ' differ from the sum of theirs. Example with 6/12: 3 and 3 convert to 1 and 1,
                ' but 6 converts to 3.
                SetCalcData(.KansangonoZaimuShohyou1.Uriage(1), ShinsaData.ZenSonekiKeisanSyo.KanseiKouji, ShinsaData.SonekiKeisanSyo.KanseiKouji)
                SetCalcData(.KansangonoZaimuShohyou1.Uriage(2), ShinsaData.ZenSonekiKeisanSyo.KengyouUriage, ShinsaData.SonekiKeisanSyo.KengyouUriage)
                SetCalcData(.KansangonoZaimuShohyou1.Uriage(3), ShinsaData.ZenSonekiKeisanSyo.Uriagedaka, ShinsaData.SonekiKeisanSyo.Uriagedaka)
                SetCalcData(.KansangonoZaimuShohyou1.Uriage(4), ShinsaData.ZenSonekiKeisanSyo.KanseiKoujiGenka, ShinsaData.SonekiKeisanSyo.KanseiKoujiGenka)
                SetCalcData(.KansangonoZaimuShohyou1.Uriage(5), ShinsaData.ZenSonekiKeisanSyo.KengyouUriageGenka, ShinsaData.SonekiKeisanSyo.KengyouUriageGenka)
                SetCalcData(.KansangonoZaimuShohyou1.Uriage(6), ShinsaData.ZenSonekiKeisanSyo.UriageGenka, ShinsaData.SonekiKeisanSyo.UriageGenka)
                SetCalcData(.KansangonoZaimuShohyou1.Uriage(7), ShinsaData.ZenSonekiKeisanSyo.KanseiSouRiekiSon, ShinsaData.SonekiKeisanSyo.KanseiSouRiekiSon)
                SetCalcData(.KansangonoZaimuShohyou1.Uriage(8), ShinsaData.ZenSonekiKeisanSyo.KengyouSouRiekiSon, ShinsaData.SonekiKeisanSyo.KengyouSouRiekiSon)
                SetCalcData(.KansangonoZaimuShohyou1.Uriage(9), ShinsaData.ZenSonekiKeisanSyo.UriageSouRiekiSon, ShinsaData.SonekiKeisanSyo.UriageSouRiekiSon)

                ' Eigyou(1) to (21) follow the same one-call-per-line pattern for the individual
                ' expense items.
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(1), ShinsaData.ZenSonekiKeisanSyo.YakuinHousyuu, ShinsaData.SonekiKeisanSyo.YakuinHousyuu)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(2), ShinsaData.ZenSonekiKeisanSyo.Kyuuryou, ShinsaData.SonekiKeisanSyo.Kyuuryou)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(3), ShinsaData.ZenSonekiKeisanSyo.Taisyokukin, ShinsaData.SonekiKeisanSyo.Taisyokukin)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(4), ShinsaData.ZenSonekiKeisanSyo.HouteiHukuri, ShinsaData.SonekiKeisanSyo.HouteiHukuri)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(5), ShinsaData.ZenSonekiKeisanSyo.HukuriKousei, ShinsaData.SonekiKeisanSyo.HukuriKousei)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(6), ShinsaData.ZenSonekiKeisanSyo.Syuuzeniji, ShinsaData.SonekiKeisanSyo.Syuuzeniji)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(7), ShinsaData.ZenSonekiKeisanSyo.Jimuyouhin, ShinsaData.SonekiKeisanSyo.Jimuyouhin)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(8), ShinsaData.ZenSonekiKeisanSyo.TuushinKoutuu, ShinsaData.SonekiKeisanSyo.TuushinKoutuu)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(9), ShinsaData.ZenSonekiKeisanSyo.Kounetuhi, ShinsaData.SonekiKeisanSyo.Kounetuhi)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(10), ShinsaData.ZenSonekiKeisanSyo.TyousaKenkyuu, ShinsaData.SonekiKeisanSyo.TyousaKenkyuu)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(11), ShinsaData.ZenSonekiKeisanSyo.KoukokuSenden, ShinsaData.SonekiKeisanSyo.KoukokuSenden)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(12), ShinsaData.ZenSonekiKeisanSyo.HikiateKuriire, ShinsaData.SonekiKeisanSyo.HikiateKuriire)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(13), ShinsaData.ZenSonekiKeisanSyo.KashidaoreSonshitu, ShinsaData.SonekiKeisanSyo.KashidaoreSonshitu)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(14), ShinsaData.ZenSonekiKeisanSyo.Kousaihi, ShinsaData.SonekiKeisanSyo.Kousaihi)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(15), ShinsaData.ZenSonekiKeisanSyo.Kihukin, ShinsaData.SonekiKeisanSyo.Kihukin)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(16), ShinsaData.ZenSonekiKeisanSyo.TidaiYatin, ShinsaData.SonekiKeisanSyo.TidaiYatin)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(17), ShinsaData.ZenSonekiKeisanSyo.GenkaSyoukyaku, ShinsaData.SonekiKeisanSyo.GenkaSyoukyaku)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(18), ShinsaData.ZenSonekiKeisanSyo.KaihatuhiSyoukyaku, ShinsaData.SonekiKeisanSyo.KaihatuhiSyoukyaku)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(19), ShinsaData.ZenSonekiKeisanSyo.Sozeikouka, ShinsaData.SonekiKeisanSyo.Sozeikouka)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(20), ShinsaData.ZenSonekiKeisanSyo.Hokenryou, ShinsaData.SonekiKeisanSyo.Hokenryou)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(21), ShinsaData.ZenSonekiKeisanSyo.Zappi, ShinsaData.SonekiKeisanSyo.Zappi)

                long今期分 = 0
                long前期分 = 0

                ' Eigyou(22) combines the five HanbaiKanri_Gaku amounts of each period into one
                ' row. The prior sum is converted once, so truncation applies to the total rather
                ' than to each amount. Example with 6/12: prior amounts 3 and 3 give 3, not 1 + 1.
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku1
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku2
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku3
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku4
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.HanbaiKanri_Gaku5

                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.HanbaiKanri_Gaku1
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.HanbaiKanri_Gaku2
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.HanbaiKanri_Gaku3
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.HanbaiKanri_Gaku4
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.HanbaiKanri_Gaku5

                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(22), long前期分, long今期分)
                ' Eigyou(23) and (24) take their stored amounts directly rather than adding up the
                ' rows above.
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(23), ShinsaData.ZenSonekiKeisanSyo.HanbaiKanri, ShinsaData.SonekiKeisanSyo.HanbaiKanri)
                SetCalcData(.KansangonoZaimuShohyou1.Eigyou(24), ShinsaData.ZenSonekiKeisanSyo.EigyouRiekiSon, ShinsaData.SonekiKeisanSyo.EigyouRiekiSon)

                ' Keijou rows (2) and (7) are built from per-period sums in the same way as
                ' Eigyou(22); the other rows map one stored amount each.
                SetCalcData(.KansangonoZaimuShohyou1.Keijou(1), ShinsaData.ZenSonekiKeisanSyo.UketoriRisokuHaitou, ShinsaData.SonekiKeisanSyo.UketoriRisokuHaitou)

                long今期分 = 0
                long前期分 = 0

                ' Syuueki_Sonota and the four Syuueki_Gaku amounts are summed per period into the
                ' single Keijou(2) row.
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Syuueki_Sonota
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Syuueki_Gaku1
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Syuueki_Gaku2
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Syuueki_Gaku3
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Syuueki_Gaku4

                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Syuueki_Sonota
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Syuueki_Gaku1
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Syuueki_Gaku2
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Syuueki_Gaku3
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Syuueki_Gaku4

                SetCalcData(.KansangonoZaimuShohyou1.Keijou(2), long前期分, long今期分)

                SetCalcData(.KansangonoZaimuShohyou1.Keijou(3), ShinsaData.ZenSonekiKeisanSyo.EigyougaiSyuueki, ShinsaData.SonekiKeisanSyo.EigyougaiSyuueki)
                SetCalcData(.KansangonoZaimuShohyou1.Keijou(4), ShinsaData.ZenSonekiKeisanSyo.ShiharaiRisoku, ShinsaData.SonekiKeisanSyo.ShiharaiRisoku)
                SetCalcData(.KansangonoZaimuShohyou1.Keijou(5), ShinsaData.ZenSonekiKeisanSyo.HikiateKuriire2, ShinsaData.SonekiKeisanSyo.HikiateKuriire2)
                SetCalcData(.KansangonoZaimuShohyou1.Keijou(6), ShinsaData.ZenSonekiKeisanSyo.KashidaoreSonshitu2, ShinsaData.SonekiKeisanSyo.KashidaoreSonshitu2)

                long今期分 = 0
                long前期分 = 0

                ' The same summing for the Hiyou amounts feeds Keijou(7). The totals were reset
                ' just above, so the Syuueki sums do not carry over.
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Hiyou_Sonota
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Hiyou_Gaku1
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Hiyou_Gaku2
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Hiyou_Gaku3
                long今期分 = long今期分 + ShinsaData.SonekiKeisanSyo.Hiyou_Gaku4

                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Hiyou_Sonota
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Hiyou_Gaku1
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Hiyou_Gaku2
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Hiyou_Gaku3
                long前期分 = long前期分 + ShinsaData.ZenSonekiKeisanSyo.Hiyou_Gaku4

                SetCalcData(.KansangonoZaimuShohyou1.Keijou(7), long前期分, long今期分)

                SetCalcData(.KansangonoZaimuShohyou1.Keijou(8), ShinsaData.ZenSonekiKeisanSyo.EigyougaiHiyou, ShinsaData.SonekiKeisanSyo.EigyougaiHiyou)
                SetCalcData(.KansangonoZaimuShohyou1.Keijou(9), ShinsaData.ZenSonekiKeisanSyo.KeijouRiekiSon, ShinsaData.SonekiKeisanSyo.KeijouRiekiSon)

            End With
        Catch ex As Exception
            ' Any failure, including the month check above, goes to the caller. The page may then
            ' hold only the rows written before the failure.
            Throw ex
        Finally
            St = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Converts one row of the first page and stores it as text. The four cells are the prior
    ''' amount as entered, the converted prior amount, the current amount, and the converted prior
    ''' amount plus the current one. Example with prior 12 months and base 9 (3/12): zenki 2,400,000
    ''' and konki 1,000,000 give 2,400,000, 600,000, 1,000,000 and 1,600,000.
    ''' </summary>
    Private Sub SetCalcData(ByRef RowData As Cls換算後の財務諸表1.StruKansanZaimuCol, zenki As Long, konki As Long)
        ' Any exception, such as an overflow converting the scaled value or the sum to Long, is
        ' swallowed. All four assignments come after the arithmetic, so none of the row's cells
        ' changes, and the caller goes on to the next row.
        Try
            Dim long換算後前期分 As Long = 0
            Dim long合計 As Long = 0

            ' The ratio uses the class fields set in SetData換算後の財務諸表1, so that method has to
            ' run first. Example: zenki 1,200,000 with 6/12 gives 600,000. The result is
            ' truncated (前期換算（切り捨て）): 600,303 with 3/12 gives 150,075. Multiplying before
            ' dividing keeps an exact result exact, so Fix never cuts it one below.
            long換算後前期分 = Fix(CDbl(zenki) * CDbl(int換算月数) / CDbl(int前期月数))
            ' Fix truncates toward zero, so a negative prior amount moves up in value. For
            ' example, -600,303 with 3/12 is -150,075.75 and becomes -150,075, and konki is then
            ' added to that.
            long合計 = long換算後前期分 + konki

            ' "#,##0" groups thousands and shows no decimals. A negative value keeps its minus
            ' sign, as in -150,075.
            RowData.ZenkiKessan = Format(zenki, "#,##0")
            RowData.ZenkiKansanKirisute = Format(long換算後前期分, "#,##0")
            RowData.ToukiKessan = Format(konki, "#,##0")
            RowData.KansanKekka = Format(long合計, "#,##0")
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Same conversion for rows of the second page's type, with the same four cells and the same
    ''' truncation. Like the overload above, it reads int換算月数 and int前期月数 as they stand at the time
    ''' of the call.
    ''' </summary>
    Private Sub SetCalcData(ByRef RowData As Cls換算後の財務諸表2.StruKansanZaimuCol, zenki As Long, konki As Long)
        Try
            Dim long換算後前期分 As Long = 0
            Dim long合計 As Long = 0

            long換算後前期分 = Fix(CDbl(zenki) * CDbl(int換算月数) / CDbl(int前期月数))
            long合計 = long換算後前期分 + konki

            RowData.ZenkiKessan = Format(zenki, "#,##0")
            RowData.ZenkiKansanKirisute = Format(long換算後前期分, "#,##0")
            RowData.ToukiKessan = Format(konki, "#,##0")
            RowData.KansanKekka = Format(long合計, "#,##0")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends a portrait page for the second converted statement and prepares its rows before
    ''' filling them.
    ''' </summary>
    Private Sub GetData換算後の財務諸表2()
        Dim St As New ChouhyouStruct()
        Try

            ' ReDim Preserve grows PrintDataTate by one and keeps the pages already built; the new
            ' page is the last element.
            intPageNumberTate = intPageNumberTate + 1
            ReDim Preserve PrintDataTate(intPageNumberTate)

            With PrintDataTate(intPageNumberTate)

                .Landscape = False
                .IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KansangonoZaimuShohyou2
                ' The report file is looked up from the page type through ChouhyouStruct, which is
                ' the only use of St here.
                .ReportFileName = St.GetChouhyouTypeToReportFileName(.IntChouhyouType)
                ' Each row array is sized by ReDim to an upper bound n, and only indices 1 to n
                ' are used. Blanking them to empty strings means any cell the fill step leaves
                ' alone holds an empty string instead of Nothing. Index 0 keeps its default.
                ReDim .KansangonoZaimuShohyou2.Soneki(10)
                For i2 As Integer = 1 To 10
                    .KansangonoZaimuShohyou2.Soneki(i2).ZenkiKessan = ""
                    .KansangonoZaimuShohyou2.Soneki(i2).ZenkiKansanKirisute = ""
                    .KansangonoZaimuShohyou2.Soneki(i2).ToukiKessan = ""
                    .KansangonoZaimuShohyou2.Soneki(i2).KansanKekka = ""
                Next
                ReDim .KansangonoZaimuShohyou2.Kansei(7)
                For i3 As Integer = 1 To 7
                    .KansangonoZaimuShohyou2.Kansei(i3).ZenkiKessan = ""
                    .KansangonoZaimuShohyou2.Kansei(i3).ZenkiKansanKirisute = ""
                    .KansangonoZaimuShohyou2.Kansei(i3).ToukiKessan = ""
                    .KansangonoZaimuShohyou2.Kansei(i3).KansanKekka = ""
                Next
                ReDim .KansangonoZaimuShohyou2.Uriag_genka(4)
                For i4 As Integer = 1 To 4
                    .KansangonoZaimuShohyou2.Uriag_genka(i4).ZenkiKessan = ""
                    .KansangonoZaimuShohyou2.Uriag_genka(i4).ZenkiKansanKirisute = ""
                    .KansangonoZaimuShohyou2.Uriag_genka(i4).ToukiKessan = ""
                    .KansangonoZaimuShohyou2.Uriag_genka(i4).KansanKekka = ""
                Next
                ReDim .KansangonoZaimuShohyou2.Seizou_genka(7)
                For i5 As Integer = 1 To 7
                    .KansangonoZaimuShohyou2.Seizou_genka(i5).ZenkiKessan = ""
                    .KansangonoZaimuShohyou2.Seizou_genka(i5).ZenkiKansanKirisute = ""
                    .KansangonoZaimuShohyou2.Seizou_genka(i5).ToukiKessan = ""
                    .KansangonoZaimuShohyou2.Seizou_genka(i5).KansanKekka = ""
                Next

                ' Genkasyoukyaku is a single row rather than an array, and it is blanked the same
                ' way.
                .KansangonoZaimuShohyou2.Genkasyoukyaku.ZenkiKessan = ""
                .KansangonoZaimuShohyou2.Genkasyoukyaku.ZenkiKansanKirisute = ""
                .KansangonoZaimuShohyou2.Genkasyoukyaku.ToukiKessan = ""
                .KansangonoZaimuShohyou2.Genkasyoukyaku.KansanKekka = ""

                ' Filling must come after the blanking; otherwise the blanking would erase what
                ' the fill writes.
                SetData換算後の財務諸表2()

            End With

        Catch ex As Exception
            ' Exceptions go to the caller. A failure after the ReDim leaves the appended page in
            ' PrintDataTate.
            Throw ex
        Finally
            St = Nothing
        End Try

    End Sub

End Class
