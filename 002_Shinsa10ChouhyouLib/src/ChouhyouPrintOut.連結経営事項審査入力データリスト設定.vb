Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe

Partial Public Class ChouhyouPrintOut

#Region "作成：A帳表"

    ''' <summary>
    ''' Fills the consolidated review input list on one page. It writes the header, the table 1 rows
    ''' per trade with their totals, tables 2 and 3 for two periods, and the items of table 4
    ''' onward. boolUseKessankiHenkouValue is handed to the calculator before it runs.
    ''' </summary>
    Private Sub SetData連結経営事項審査入力データリスト(ByVal boolUseKessankiHenkouValue As Boolean)

        ' The factory is created outside both Try blocks, so a failure in its constructor reaches
        ' the caller without passing through either Finally. Once it exists, the outer Finally
        ' drops this reference on every exit path.
        Dim cKeisan As New Shinsa10CalcLib.KeisanFactory
        ' The outer Try only rethrows and clears cKeisan; all page writing happens inside the
        ' inner Try. The inner Finally therefore runs first and clears c before this block's
        ' Finally runs.
        Try
            Const iHeader As Integer = 10
            Const iLine As Integer = 261

            ' Running totals for table 1. This array sums the X1 completed-work amounts and the
            ' next one sums the Z1 prime-contract amounts, each across all four periods despite
            ' ZenZenZenki in the name. Both are filled first by the trade loop, then by code 980,
            ' and are formatted into the Goukei fields only after both steps have added to them.
            Dim arrKanseiKoujidakaZenZenZenkiGoukei() As Long
            Dim arrMotoukeKanseiKoujidakaZenZenZenkiGoukei() As Long

            ' Next free row in the table 1 arrays. One value is shared by every column group of a
            ' trade, so the X1, Z1 and staff cells of that trade all land on the same row. After
            ' the loop it is the row used by the common 980 line.
            Dim shtCount As Integer
            ' Scratch holder reused for every cell. Each assignment reloads it from the calculator
            ' before the matching field is written, so no value carries over from one cell to the
            ' next. Staff counts pass through it too, held as Long.
            Dim lngShohyou As Long
            ' The page is chosen once from intPageNumberYoko, and every field below goes into that
            ' single PrintDataYoko entry.
            Dim intPageTotal As Integer = intPageNumberYoko
            ' Loop variable holding the code exactly as it appears in arrayKoshuCode. It stays
            ' unchanged while shtGyousyuNow is remapped, which is why both Select Case statements
            ' test this variable.
            Dim shtGyousyuCodeNow As Integer
            ' Code passed to the calculator's indexed members. It starts equal to the loop code
            ' and may be remapped for the staff columns. After the loop it is set to 980 and then
            ' to 999, so its meaning at any read depends on where in the method the read happens.
            Dim shtGyousyuNow As Integer
            Dim strGyousyuNo As String = ""
            Dim lngShohyou1 As Long = 0

            Dim c As Shinsa10CalcLib.KeisanRenketsu
            ' c is declared as KeisanRenketsu, but nearly every member is read through a cast to
            ' KeisanHoujin. If GetKeisanClass returns an object that is not a KeisanHoujin, the
            ' first cast throws InvalidCastException before any field of the page is written.
            c = cKeisan.GetKeisanClass(ShinsaCode)

            ' Every read from c happens inside this block, so its Finally clears c whether the
            ' page was fully written or an exception escaped partway through.
            Try
                ' The flag is assigned before CalcALL, and every figure below is read only after
                ' CalcALL has run with the flag already set.
                CType(c, Shinsa10CalcLib.KeisanHoujin).UseKessankiHenkouValue = boolUseKessankiHenkouValue
                CType(c, Shinsa10CalcLib.KeisanHoujin).CalcALL()

                ' Every field written from here to the matching End With belongs to the page entry
                ' chosen by intPageTotal; no other entry of PrintDataYoko is written by this
                ' method.
                With PrintDataYoko(intPageTotal)
                    ' This inner With covers only the header. After it closes, the method reaches
                    ' the same list through the full .RenketuKeieijikouShinsaNyuuryokuDataList
                    ' path from the page entry, until the second With further down reopens it.
                    With .RenketuKeieijikouShinsaNyuuryokuDataList
                        'ヘッダー部分
                        .TextDate = GetShutsuryokubi() & "出力"
                        ' AppName is copied unchanged. Only the date field gets extra text, with
                        ' "出力" appended to whatever GetShutsuryokubi returns.
                        .TextAppName = AppName
                        ' The company name and licence number come from the calculator object, so
                        ' the header can only be filled after GetKeisanClass has returned it and
                        ' CalcALL has run.
                        .TextKigyoumei = CType(c, Shinsa10CalcLib.KeisanHoujin).Shougou
                        ' The licence number and a run of spaces are passed to cc.bsVal, and "号"
                        ' is appended to whatever it returns, so the suffix appears in every case.
                        .TextKyokabangou = cc.bsVal( _
                                                CType(c, Shinsa10CalcLib.KeisanHoujin).Kyokabangou, _
                                                "         ") & "号"
                        ' Unlike the licence number, nothing is appended here. The second argument
                        ' already carries the 年, 月 and 期 markers in a fixed-width pattern.
                        .TextKessanki = cc.bsVal( _
                                            CType(c, Shinsa10CalcLib.KeisanHoujin).Kessanki, _
                                            "　　  年  月  期")

                    End With

                    ' Five slots let the period number serve directly as the index; slot 0 is
                    ' never written or read.
                    arrKanseiKoujidakaZenZenZenkiGoukei = New Long() {0, 0, 0, 0, 0}
                    arrMotoukeKanseiKoujidakaZenZenZenkiGoukei = New Long() {0, 0, 0, 0, 0}

                    ' Reset to the first row, so the first code taken from arrayKoshuCode fills
                    ' index 0.
                    shtCount = 0
                    ' Codes 970, 980 and 990 produce no row in this loop. Code 980 is written
                    ' after the loop, and 970 only enters there as the amount subtracted. shtCount
                    ' advances only for codes that get a row, so rows are packed with no gaps and
                    ' follow the order of arrayKoshuCode.
                    For Each shtGyousyuCodeNow In arrayKoshuCode
                        '
                        ' 注、全分野共通は除外（この連結事項１表にはここ以外で表記する予定）
                        '
                        Select Case shtGyousyuCodeNow
                            ' An empty Case: code 980 skips the whole row body, including the
                            ' shtCount increment at its end.
                            Case 980
                            ' Also empty, so these two codes neither write cells nor add to the
                            ' totals inside the loop.
                            Case 970, 990
                            ' Every other code in arrayKoshuCode gets a full row here, even one
                            ' whose amounts are all zero. Whether its cells show numbers or blanks
                            ' is decided cell by cell below.
                            Case Else
                                '
                                ' 受付フォームから選択された業種をここで判断します。
                                '
                                shtGyousyuNow = shtGyousyuCodeNow
                                ' Every column group below uses the same period mapping:
                                ' ZenZenZenki goes to Chokuzen4ki, ZenZenki to Chokuzen3ki, Zenki
                                ' to Chokuzen2ki and Touki to KijunKessan. A zero prints as blank
                                ' only when the trade is not flagged in Gyoushu; a flagged trade
                                ' with zero still goes through KanmaNum. IIf evaluates both
                                ' branches, so KanmaNum runs even when the cell ends up blank.
                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenZenki(shtGyousyuNow)
                                ' Example: a trade has X1 amounts of 0, 0, 2,500 and 3,000 across
                                ' the four periods and is not flagged. Its first two cells print
                                ' blank and the last two are formatted. With the trade flagged,
                                ' all four are formatted, zeros included. VB And does not
                                ' short-circuit, so Gyoushu is evaluated even when the amount is
                                ' nonzero.
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                            "", _
                                                KanmaNum(lngShohyou, True) _
                                            ))

                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenki(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                           "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))

                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenki(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                           "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))

                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaTouki(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                           "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))

                                If shtGyousyuNow = 990 And (CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(50) Or CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(290) Or CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(990)) Then
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(shtCount) = "0"
                                End If

                                ' The Z1 amounts follow the same period mapping and blank rule as
                                ' the X1 amounts above.
                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenZenki(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                           "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))

                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenki(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                           "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))

                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenki(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                           "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))

                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaTouki(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                           "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))

                                If shtGyousyuNow = 990 And (CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(50) Or CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(290) Or CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(990)) Then
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(shtCount) = "0"
                                End If


                                ' Codes listed in lstIgnoreKoshuCode still get their own printed
                                ' row but add nothing to the totals. Each total slot matches one
                                ' period: 1 is Touki, 2 is Zenki, 3 is ZenZenki and 4 is
                                ' ZenZenZenki.
                                If lstIgnoreKoshuCode.IndexOf(shtGyousyuNow) = -1 Then
                                    ' The totals re-read the raw Long values from the calculator
                                    ' rather than using the strings just written. A cell printed
                                    ' blank therefore still adds its zero. Example: two counted
                                    ' trades with Touki amounts of 3,000 and 1,500 leave slot 1 at
                                    ' 4,500 before code 980 is added.
                                    arrKanseiKoujidakaZenZenZenkiGoukei(4) += CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenZenki(shtGyousyuNow)
                                    arrKanseiKoujidakaZenZenZenkiGoukei(3) += CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenki(shtGyousyuNow)
                                    arrKanseiKoujidakaZenZenZenkiGoukei(2) += CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenki(shtGyousyuNow)
                                    arrKanseiKoujidakaZenZenZenkiGoukei(1) += CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaTouki(shtGyousyuNow)

                                    ' The Z1 totals sit under the same IndexOf check, so a code in
                                    ' lstIgnoreKoshuCode is dropped from both sets of totals at
                                    ' once.
                                    arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(4) += CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenZenki(shtGyousyuNow)
                                    arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(3) += CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenki(shtGyousyuNow)
                                    arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(2) += CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenki(shtGyousyuNow)
                                    arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(1) += CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaTouki(shtGyousyuNow)
                                End If

                                ' From here on the lookup code is remapped, so 11, 51 and 111 take
                                ' the technical staff counts and the Gyoushu check of 10, 50 and
                                ' 110. The completed-work cells above were already filled with the
                                ' unmapped code, so only the staff columns are shared.
                                Select Case shtGyousyuCodeNow
                                    ' Only the lookup code changes; shtCount still points at the
                                    ' row of code 11, 51 or 111. If both 10 and 11 appear in
                                    ' arrayKoshuCode, both rows read their staff counts with code
                                    ' 10.
                                    Case 11
                                        shtGyousyuNow = 10
                                    Case 51
                                        shtGyousyuNow = 50
                                    Case 111
                                        shtGyousyuNow = 110
                                End Select

                                ' Technical staff counts use the same blank rule as the amounts,
                                ' checked against the remapped code.
                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).GetC1Count(shtGyousyuNow)
                                ' The six staff cells come from six calculator methods in a fixed
                                ' pairing: GetC1Count to 1kyuu, GetKousyuuCount to KenshuuUke,
                                ' GetKanriHosaCount to KanriHosa, GetKikanCount to Kikan,
                                ' GetC2Count to 2Kyuu and GetSonotaCount to Sonota.
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                             "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))
                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).GetKousyuuCount(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                             "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))
                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).GetKanriHosaCount(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                             "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))
                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).GetKikanCount(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                             "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))
                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).GetC2Count(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                             "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))
                                lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).GetSonotaCount(shtGyousyuNow)
                                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(shtCount) _
                                = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                                             "", _
                                               KanmaNum(lngShohyou, True) _
                                           ))

                                If shtGyousyuNow = 990 And (CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(50) Or CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(290) Or CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(990)) Then
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(shtCount) = "0"
                                    If .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(shtCount) = "" Then .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(shtCount) = "0"
                                End If

                                If shtGyousyuNow = 970 Then
                                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(shtCount) = ""
                                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(shtCount) = ""
                                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(shtCount) = ""
                                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(shtCount) = ""
                                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(shtCount) = ""
                                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(shtCount) = ""
                                End If

                                ' Reached only from Case Else, so codes 980, 970 and 990 leave no
                                ' gap. After the last trade row it points one past that row.
                                shtCount += 1
                        End Select
                    Next
                    '
                    ' 以下、全分野共通データ
                    '
                    shtGyousyuNow = 980
                    '
                    ' 審査基準日
                    '
                    lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenZenki(shtGyousyuNow) - CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenZenki(970)
                    ' The common row prints code 980 minus code 970 for each period. With 980 at
                    ' 5,000 and 970 at 1,200 the cell shows 3,800. When that difference is zero
                    ' and code 980 is not flagged in Gyoushu, the cell is left blank. The row
                    ' takes the next free index after the last trade row, and shtCount is not
                    ' advanced after it.
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(shtCount) _
                    = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                               "", _
                                   KanmaNum(lngShohyou, True) _
                               ))
                    ' Each period subtracts the code 970 figure for the same period. In this
                    ' table, 970 never gets a row of its own; it only reduces the common row.
                    lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenki(shtGyousyuNow) - CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenki(970)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(shtCount) _
                    = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                               "", _
                                   KanmaNum(lngShohyou, True) _
                               ))
                    lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenki(shtGyousyuNow) - CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenki(970)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(shtCount) _
                    = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                               "", _
                                   KanmaNum(lngShohyou, True) _
                               ))
                    lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaTouki(shtGyousyuNow) - CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaTouki(970)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(shtCount) _
                    = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                               "", _
                                   KanmaNum(lngShohyou, True) _
                               ))
                    ' The common row never shows technical staff counts; these six cells are
                    ' always cleared.
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(shtCount) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(shtCount) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(shtCount) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(shtCount) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(shtCount) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(shtCount) = ""

                    ' The common row's Z1 amounts use the same subtraction of code 970 and the
                    ' same blank rule as the X1 amounts above.
                    lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenZenki(shtGyousyuNow) - CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenZenki(970)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(shtCount) _
                    = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                               "", _
                                   KanmaNum(lngShohyou, True) _
                               ))
                    lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenki(shtGyousyuNow) - CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenki(970)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(shtCount) _
                    = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                               "", _
                                   KanmaNum(lngShohyou, True) _
                               ))
                    lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenki(shtGyousyuNow) - CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenki(970)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(shtCount) _
                    = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                               "", _
                                   KanmaNum(lngShohyou, True) _
                               ))
                    lngShohyou = CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaTouki(shtGyousyuNow) - CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaTouki(970)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(shtCount) _
                    = CStr(IIf(lngShohyou = 0 And Not CType(c, Shinsa10CalcLib.KeisanHoujin).Gyoushu(shtGyousyuNow), _
                               "", _
                                   KanmaNum(lngShohyou, True) _
                               ))
                    ' The totals add the full code 980 figure, not the difference printed in its
                    ' row. With trade rows summing to 10,000 and 980 at 5,000 (970 at 1,200), the
                    ' total cell shows 15,000 while the common row shows 3,800.
                    arrKanseiKoujidakaZenZenZenkiGoukei(4) += CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenZenki(shtGyousyuNow)
                    arrKanseiKoujidakaZenZenZenkiGoukei(3) += CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenki(shtGyousyuNow)
                    arrKanseiKoujidakaZenZenZenkiGoukei(2) += CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenki(shtGyousyuNow)
                    arrKanseiKoujidakaZenZenZenkiGoukei(1) += CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaTouki(shtGyousyuNow)

                    arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(4) += CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenZenki(shtGyousyuNow)
                    arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(3) += CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenZenki(shtGyousyuNow)
                    arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(2) += CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaZenki(shtGyousyuNow)
                    arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(1) += CType(c, Shinsa10CalcLib.KeisanHoujin).Z1MotoukeKankoudakaTouki(shtGyousyuNow)

                    ' Totals are always formatted, even when zero; the blank rule of the row cells
                    ' does not apply here.
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukei = KanmaNum(arrKanseiKoujidakaZenZenZenkiGoukei(4), True)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukei = KanmaNum(arrKanseiKoujidakaZenZenZenkiGoukei(3), True)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukei = KanmaNum(arrKanseiKoujidakaZenZenZenkiGoukei(2), True)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukei = KanmaNum(arrKanseiKoujidakaZenZenZenkiGoukei(1), True)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4kiGoukei = KanmaNum(arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(4), True)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3kiGoukei = KanmaNum(arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(3), True)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2kiGoukei = KanmaNum(arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(2), True)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessanGoukei = KanmaNum(arrMotoukeKanseiKoujidakaZenZenZenkiGoukei(1), True)

                    ' Set only after the totals above are formatted, so the 980 figures already
                    ' summed are unaffected. From here to the end, shtGyousyuNow is read only by
                    ' the four GoukeiHo lines, and only X1 amounts get a GoukeiHo field; no Z1
                    ' counterpart is written.
                    shtGyousyuNow = 999
                    '
                    ' 総点表で使用するデータ
                    '
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukeiHo = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenZenki(shtGyousyuNow), True)
                    ' These GoukeiHo fields read code 999 straight from the calculator for the
                    ' summary sheet. They do not depend on the sums built above, and they are
                    ' never blanked, even at zero.
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukeiHo = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenZenki(shtGyousyuNow), True)
                    ' Each GoukeiHo field follows the same period mapping as the row cells:
                    ' ZenZenki to Chokuzen3ki, Zenki to Chokuzen2ki and Touki to KijunKessan.
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukeiHo = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaZenki(shtGyousyuNow), True)
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukeiHo = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).X1KankoudakaTouki(shtGyousyuNow), True)

                    ' This With reopens the same list as the header block. Tables 2 to 4 and the
                    ' staffing items written inside it do not depend on shtCount or on anything
                    ' the trade loop produced.
                    With .RenketuKeieijikouShinsaNyuuryokuDataList
                        ' The calculator arrays hold the base period at index 0 and the prior
                        ' period at index 1. The report splits them into KijunKessan and
                        ' Chokuzen2ki, where report index n is the table's row n, starting at 1.
                        .Hyou2Chokuzen2ki(1) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KoteishisanGoukei_Renketsu(1), True)
                        ' Example: if KoteishisanGoukei_Renketsu holds 8,000 at index 0 and 7,500
                        ' at index 1, Hyou2KijunKessan(1) gets the formatted 8,000 and
                        ' Hyou2Chokuzen2ki(1) gets the formatted 7,500.
                        .Hyou2KijunKessan(1) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KoteishisanGoukei_Renketsu(0), True)
                        .Hyou2Chokuzen2ki(2) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).ShisanGoukei_Renketsu(1), True)
                        .Hyou2KijunKessan(2) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).ShisanGoukei_Renketsu(0), True)
                        .Hyou2Chokuzen2ki(3) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).RyudoFusaiGoukei_Renketsu(1), True)
                        .Hyou2KijunKessan(3) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).RyudoFusaiGoukei_Renketsu(0), True)
                        .Hyou2Chokuzen2ki(4) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KoteiFusaiGoukei_Renketsu(1), True)
                        .Hyou2KijunKessan(4) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KoteiFusaiGoukei_Renketsu(0), True)
                        .Hyou2Chokuzen2ki(5) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).RiekijoyokinGoukei_Renketsu(1), True)
                        .Hyou2KijunKessan(5) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).RiekijoyokinGoukei_Renketsu(0), True)
                        .Hyou2Chokuzen2ki(6) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).ShosuKabunushiMochibun_Renketsu(1), True)
                        .Hyou2KijunKessan(6) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).ShosuKabunushiMochibun_Renketsu(0), True)
                        .Hyou2Chokuzen2ki(7) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).JunShisanGoukei_Renketsu(1), True)
                        .Hyou2KijunKessan(7) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).JunShisanGoukei_Renketsu(0), True)

                        ' Table 3 has nine rows with the same index pairing. Rows 1 to 6 read
                        ' _Renketsu arrays, row 7 reads the Tandoku array and rows 8 and 9 read
                        ' arrays with no suffix.
                        .Hyou3Chokuzen2ki(1) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KanseiKoujidaka_Renketsu(1), True)
                        .Hyou3KijunKessan(1) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KanseiKoujidaka_Renketsu(0), True)
                        .Hyou3Chokuzen2ki(2) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).UriageSourieki_Renketsu(1), True)
                        .Hyou3KijunKessan(2) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).UriageSourieki_Renketsu(0), True)
                        .Hyou3Chokuzen2ki(3) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).UketoririsokuHaitoukin_Renketsu(1), True)
                        .Hyou3KijunKessan(3) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).UketoririsokuHaitoukin_Renketsu(0), True)
                        .Hyou3Chokuzen2ki(4) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).ShiharaiRisoku_Renketsu(1), True)
                        .Hyou3KijunKessan(4) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).ShiharaiRisoku_Renketsu(0), True)
                        .Hyou3Chokuzen2ki(5) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).Keijorieki_Renketsu(1), True)
                        .Hyou3KijunKessan(5) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).Keijorieki_Renketsu(0), True)
                        .Hyou3Chokuzen2ki(6) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).EigyoRiekiCashFlow_Renketsu(1), True)
                        .Hyou3KijunKessan(6) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).EigyoRiekiCashFlow_Renketsu(0), True)
                        ' Row 7 of table 3 is the only value read from c without the KeisanHoujin
                        ' cast. It is the non-consolidated (Tandoku) net assets, unlike the
                        ' consolidated figures around it.
                        .Hyou3Chokuzen2ki(7) = KanmaNum(c.JunShisanGoukei_Tandoku(1), True)
                        .Hyou3KijunKessan(7) = KanmaNum(c.JunShisanGoukei_Tandoku(0), True)
                        ' EigyoRieki and GenkaShokyakuJisshigaku carry no _Renketsu suffix, but
                        ' they are read through the same cast and paired the same way: index 1 to
                        ' Chokuzen2ki and index 0 to KijunKessan.
                        .Hyou3Chokuzen2ki(8) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).EigyoRieki(1), True)
                        .Hyou3KijunKessan(8) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).EigyoRieki(0), True)
                        .Hyou3Chokuzen2ki(9) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).GenkaShokyakuJisshigaku(1), True)
                        .Hyou3KijunKessan(9) = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).GenkaShokyakuJisshigaku(0), True)

                        '
                        ' 4表
                        '
                        .Hyou4W1KoyouhokenUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).HokenKanyuUmu)
                        ' Each yes/no item goes through UmuToText, so the printed wording is
                        ' whatever that helper returns for the calculator's flag. The same helper
                        ' serves the W2, W3, W4 and W8 flags further down, so all of them share
                        ' one wording.
                        .Hyou4W1KenkouhokenKouseinennkinhokenUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).KenpoNenkin)
                        ' KenpoNenkin2 is a separate flag from KenpoNenkin and fills its own
                        ' field, Umu2; the two are converted independently.
                        .Hyou4W1KenkouhokenKouseinennkinhokenUmu2 = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).KenpoNenkin2) 'R1 add connect
                        .Hyou4W1KensetugyouTaishokukinUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).TaisyokuKyousai)
                        .Hyou4W1TaishokukinKigyounenkinUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).ItijikinNenkin)
                        .Hyou4W1HouteigaiRoudouSaigaiUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).RousaiHosyou)
                        ' The unit is appended after formatting, so it shows even for zero. The
                        ' table 1 staff counts carry no unit, and neither does the research
                        ' spending at Hyou4W6.
                        .Hyou5W9StaffSu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).StaffSu, True) & "人"
                        .Hyou5W9YouthStaffSu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).YouthStaffSu, True) & "人"
                        .Hyou5W9NewYouthStaffSu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).NewYouthStaffSu, True) & "人"

                        ' CPD points take "単位" rather than "人". Both suffixes are appended to the
                        ' KanmaNum result in the same way as the staff counts above.
                        .Hyou7W10CPDPoint = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).CPDPts, True) & "単位"
                        .Hyou7W10GijutsuSu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).GijutuSu, True) & "人"
                        .Hyou7W10LevelUpSu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).LevelupSu, True) & "人"
                        .Hyou7W10GinouSu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).GinouSu, True) & "人"
                        .Hyou7W10KoujoSu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KoujoSu, True) & "人"
                        ' These three values, like KansaJuri below, are assigned as returned,
                        ' without UmuToText or KanmaNum.
                        .Hyou4W1_9JoseiNintei = CType(c, Shinsa10CalcLib.KeisanHoujin).JoseiNintei 'R1 add
                        .Hyou4W1_9JisedaiNintei = CType(c, Shinsa10CalcLib.KeisanHoujin).JisedaiNintei
                        .Hyou4W1_9WakamonoKoyou = CType(c, Shinsa10CalcLib.KeisanHoujin).WakamonoNintei
                        '----------------------------------
                        '他と異なる注意書き追加
                        If CType(c, Shinsa10CalcLib.KeisanHoujin).RirekiSochiTekiyo = "適用しない" Then
                            '専用枠に印字するものと一致する場合、１行目に内容を印字し、注意書きを印字する。
                            .Hyou4W1_10SyuugyouRireki = CType(c, Shinsa10CalcLib.KeisanHoujin).RirekiSochiTekiyo
                            ' When the setting reads "適用しない", that same text fills the history
                            ' field and the bracketed note is printed. Otherwise the RirekiSochi
                            ' value is printed and the note field is emptied, so the note only
                            ' appears in the first case.
                            .TextW1_10Tekiyou = "[令和５年８月13日までの計算]"
                        Else
                            ' The text printed here is RirekiSochi, a different member from the
                            ' RirekiSochiTekiyo value tested above. The printed history text
                            ' therefore need not match the tested setting.
                            .Hyou4W1_10SyuugyouRireki = CType(c, Shinsa10CalcLib.KeisanHoujin).RirekiSochi
                            ' The note is cleared explicitly instead of being left alone. If this
                            ' page entry is filled again, a note from an earlier fill in the first
                            ' branch would otherwise stay on the page.
                            .TextW1_10Tekiyou = ""
                        End If
                        '----------------------------------
                        .Hyou4W2EigyouNensuu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).EigyoNensu, True) & "年"
                        ' Items W2 to W8 alternate between UmuToText flags and KanmaNum counts
                        ' with unit suffixes. The helper a field goes through decides whether it
                        ' prints as yes/no text or as a number.
                        .Hyou4W2MinjiSaiseiKaishakouseiUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).WasSaisei)
                        .Hyou4W3BousaikyouteiUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).Bousai)
                        .Hyou4W4EigyouTeisiShobunUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).EigyouTeishi)
                        .Hyou4W4ShijiShobunUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).ShijiSyobun)
                        .Hyou4W5KansaJusin = CType(c, Shinsa10CalcLib.KeisanHoujin).KansaJuri
                        ' Both the KaikeishiSu and KeiriGoukakuSu counts take "人", appended after
                        ' formatting, so it shows even at zero.
                        .Hyou4W5KouninKaikeisiNinzuu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KaikeishiSu, True) & "人"
                        .Hyou4W5KeiriSikenGoukakushaNinzuu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KeiriGoukakuSu, True) & "人"
                        .Hyou4W6KenkyuuKaihatuHi = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).KenkyuuKaihatu, True)
                        ' The machine count takes "台" as its unit, appended the same way as the
                        ' other counts.
                        .Hyou4W7KensetuKikaiHoyuuSuu = KanmaNum(CType(c, Shinsa10CalcLib.KeisanHoujin).Kensetsukikisu, True) & "台"
                        .Hyou4W8Iso9001Umu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).HasISO9001)
                        .Hyou4W8Iso14001Umu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).HasISO14001)
                        .Hyou4W8EcoActionUmu = UmuToText(CType(c, Shinsa10CalcLib.KeisanHoujin).EcoAction)
                    End With
                End With

            Catch ex As Exception
                ' A failure leaves every field already written on this page in place; nothing is
                ' reset before the exception reaches the caller.
                Throw ex
            Finally
                ' Only the local reference is dropped; nothing here disposes the calculator.
                c = Nothing
            End Try

        Catch ex As Exception
            ' An exception from GetKeisanClass, which runs before the inner Try, arrives here
            ' directly. Exceptions from the inner block come here only after the inner Finally has
            ' cleared c.
            Throw ex
        Finally
            ' Runs last on every path out of the method, after the inner Finally has already
            ' cleared c.
            cKeisan = Nothing
        End Try
    End Sub

#End Region

End Class
