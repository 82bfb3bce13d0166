' Fills one page of print data for the 経営事項審査入力データリスト from a single calculation run.
' SetData経営事項審査入力データリスト gets a KeisanHoujin from Shinsa10CalcLib.KeisanFactory by ShinsaCode and
' runs CalcALL once. It then writes into the KeieijikouShinsaNyuuryokuDataList of the
' PrintDataYoko entry at intPageNumberYoko: header text, per-work-code amounts and staff counts,
' period totals, table 2 and table 3 figures, and the W items. Most values are formatted by
' KanmaNum or UmuToText before they are stored. Table 1 rows follow the order of arrayKoshuCode,
' with code 980 appended as the last row, and lstIgnoreKoshuCode decides which rows feed the
' totals.
Partial Public Class ChouhyouPrintOut

    ''' <summary>
    ''' Reads every figure from one calculated KeisanHoujin and assigns it to fields of a single
    ''' page entry, so the caller only chooses whether the calculation uses the Kessanki-change
    ''' values. Nothing is returned. The result is the filled entry in PrintDataYoko, which later
    ''' printing code reads. If an exception occurs partway through, the fields already assigned
    ''' stay assigned, because the method does not undo earlier writes before rethrowing.
    ''' </summary>
    Private Sub SetData経営事項審査入力データリスト(ByVal boolUseKessankiHenkouValue As Boolean)

        ' The factory lives only for this call. The outer Finally sets the reference to Nothing
        ' whether the method completes or throws.
        Dim oShinsaCalc As New Shinsa10CalcLib.KeisanFactory
        Try

            Dim objKeisanHoujin As Shinsa10CalcLib.KeisanHoujin
            Dim intPage As Integer
            ' The page index is read once, so every assignment below targets the same
            ' PrintDataYoko entry, even if intPageNumberYoko changes elsewhere during the call.
            intPage = intPageNumberYoko

            ' The calculation class is chosen by this object's ShinsaCode. All data printed below
            ' comes from this one instance, not from the factory.
            objKeisanHoujin = oShinsaCalc.GetKeisanClass(Me.ShinsaCode)
            Try

                ' The flag is assigned before CalcALL, and every property below is read only after
                ' CalcALL returns. Moving these two lines, or reading values before them, would
                ' make the reads see a different state of the object.
                objKeisanHoujin.UseKessankiHenkouValue = boolUseKessankiHenkouValue
                objKeisanHoujin.CalcALL()

                Dim strTMP As String = ""
                Dim lngTMP As Int64 = 0
                Dim dblTMP As Int64 = 0
                Dim intWkyoushu As Integer

                '印刷時に左寄り表示される上部処理年月日
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.TextDate = GetShutsuryokubi() & "出力"

                'nmAppName
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.TextAppName = Me.AppName

                'nmKigyoumei
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.TextKigyoumei = objKeisanHoujin.Shougou

                'nmKyokabangou
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.TextKyokabangou = cc.bsVal(objKeisanHoujin.Kyokabangou, "         ") & "号"


                'nmKessanki
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.TextKessanki = cc.bsVal(objKeisanHoujin.Kessanki, "　　  年  月  期")


                ' Both arrays are indexed 1 to 4 by period: 1 is Touki, 2 Zenki, 3 ZenZenki and 4
                ' ZenZenZenki. Index 0 is never used. The 234 array sums X1Kankoudaka and the 56
                ' array sums Z1MotoukeKankoudaka, and both start at zero for each call.
                Dim lng234HyoukannkeiGoukei(4) As Int64
                Dim lng56HyoukannkeiGoukei(4) As Int64

                ' Row index into the Hyou1 arrays. It starts at 0 and advances once per printed
                ' code, so rows are packed with no gaps for the codes that are skipped.
                Dim XX1 As Integer = 0

                ' Each code in arrayKoshuCode produces one table 1 row in array order, except 970,
                ' 980 and 990, which skip the row and leave XX1 unchanged. Code 980 gets its own
                ' row after the loop.
                For Each intKoushuCode As Integer In Me.arrayKoshuCode
                    If intKoushuCode = 980 Then Continue For
                    If intKoushuCode = 970 Or intKoushuCode = 990 Then Continue For

                    intWkyoushu = intKoushuCode
                    ' The four periods map to four columns: ZenZenZenki to Chokuzen4ki, ZenZenki
                    ' to Chokuzen3ki, Zenki to Chokuzen2ki and Touki to KijunKessan. The same
                    ' mapping is used for the Motouke columns and for the totals.
                    lngTMP = objKeisanHoujin.X1KankoudakaZenZenZenki(intWkyoushu)

                    ' A cell is left blank only when the amount is 0 and Gyoushu is false for this
                    ' code. A code with Gyoushu true and amount 0 still gets KanmaNum(0, True).
                    ' For example, amount 0 with Gyoushu(100) False gives ""; amount 0 with
                    ' Gyoushu(100) True gives the formatted zero. IIf evaluates both branches, so
                    ' KanmaNum is always called.
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                    lngTMP = objKeisanHoujin.X1KankoudakaZenZenki(intWkyoushu)

                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                    lngTMP = objKeisanHoujin.X1KankoudakaZenki(intWkyoushu)

                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                    lngTMP = objKeisanHoujin.X1KankoudakaTouki(intWkyoushu)

                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                    '総合作業所の助けを借りる特殊処理
                    If intWkyoushu = 990 And (objKeisanHoujin.Gyoushu(50) Or objKeisanHoujin.Gyoushu(290) Or objKeisanHoujin.Gyoushu(990)) Then
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(XX1) = "0"
                    End If

                    ' The Motouke columns use the same blank rule and the same period-to-column
                    ' mapping as the Kankoudaka columns above, again keyed by the unmapped code.
                    lngTMP = objKeisanHoujin.Z1MotoukeKankoudakaZenZenZenki(intWkyoushu)

                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                    lngTMP = objKeisanHoujin.Z1MotoukeKankoudakaZenZenki(intWkyoushu)

                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                    lngTMP = objKeisanHoujin.Z1MotoukeKankoudakaZenki(intWkyoushu)

                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                    lngTMP = objKeisanHoujin.Z1MotoukeKankoudakaTouki(intWkyoushu)

                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                    '総合作業所の助けを借りる特殊処理
                    If intWkyoushu = 990 And (objKeisanHoujin.Gyoushu(50) Or objKeisanHoujin.Gyoushu(290) Or objKeisanHoujin.Gyoushu(990)) Then
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(XX1) = "0"
                    End If

                    '２３４表の計(土木は対象外)
                    If Me.lstIgnoreKoshuCode.IndexOf(intWkyoushu) = -1 Then

                        ' Only codes absent from lstIgnoreKoshuCode add to the totals, but every
                        ' looped code still prints its own row. For example, if code A prints 300
                        ' in Touki and is in lstIgnoreKoshuCode, and code B prints 200, then index
                        ' 1 gains only 200 from these two rows. Accumulation happens before the
                        ' Select Case below, so it always uses the original code.
                        lng234HyoukannkeiGoukei(4) += objKeisanHoujin.X1KankoudakaZenZenZenki(intWkyoushu)
                        lng234HyoukannkeiGoukei(3) += objKeisanHoujin.X1KankoudakaZenZenki(intWkyoushu)
                        lng234HyoukannkeiGoukei(2) += objKeisanHoujin.X1KankoudakaZenki(intWkyoushu)
                        lng234HyoukannkeiGoukei(1) += objKeisanHoujin.X1KankoudakaTouki(intWkyoushu)

                        lng56HyoukannkeiGoukei(4) += objKeisanHoujin.Z1MotoukeKankoudakaZenZenZenki(intWkyoushu)
                        lng56HyoukannkeiGoukei(3) += objKeisanHoujin.Z1MotoukeKankoudakaZenZenki(intWkyoushu)
                        lng56HyoukannkeiGoukei(2) += objKeisanHoujin.Z1MotoukeKankoudakaZenki(intWkyoushu)
                        lng56HyoukannkeiGoukei(1) += objKeisanHoujin.Z1MotoukeKankoudakaTouki(intWkyoushu)

                    End If

                    'コピー用５
                    Select Case intKoushuCode
                        ' From here on, codes 11, 51 and 111 read the staff counts and the Gyoushu
                        ' check of 10, 50 and 110. Their amounts above were read with the original
                        ' codes. Other codes keep their own value.
                        Case 11
                            intWkyoushu = 10
                        Case 51
                            intWkyoushu = 50
                        Case 111
                            intWkyoushu = 110
                    End Select

                    ' The six staff-count columns use the possibly remapped code, both for the
                    ' count and for the blank rule. For example, row 51 shows GetC1Count(50), and
                    ' is blank when that count is 0 and Gyoushu(50) is False.
                    lngTMP = objKeisanHoujin.GetC1Count(intWkyoushu)
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))
                    lngTMP = objKeisanHoujin.GetKousyuuCount(intWkyoushu)
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))
                    lngTMP = objKeisanHoujin.GetKanriHosaCount(intWkyoushu)
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))
                    lngTMP = objKeisanHoujin.GetKikanCount(intWkyoushu)
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))
                    lngTMP = objKeisanHoujin.GetC2Count(intWkyoushu)
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))
                    lngTMP = objKeisanHoujin.GetSonotaCount(intWkyoushu)
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                    '総合作業所の助けを借りる特殊処理
                    If intWkyoushu = 990 And (objKeisanHoujin.Gyoushu(50) Or objKeisanHoujin.Gyoushu(290) Or objKeisanHoujin.Gyoushu(990)) Then
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(XX1) = "0"
                        If Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(XX1) = "" Then Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(XX1) = "0"
                    End If

                    If intWkyoushu = 970 Then

                        Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(XX1) = ""
                        Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(XX1) = ""
                        Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(XX1) = ""
                        Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(XX1) = ""
                        Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(XX1) = ""
                        Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(XX1) = ""

                    End If

                    ' The increment stays at the loop's end so that every cell of the current row,
                    ' amounts and counts alike, is written at the same XX1 before moving on.
                    XX1 += 1
                Next

                ' After the loop, XX1 equals the number of rows written, so the 980 row goes
                ' directly below the last code. The code is set to 980 so the Gyoushu checks on
                ' this row use Gyoushu(980).
                intWkyoushu = 980
                'nmXX1

                lngTMP = objKeisanHoujin.X1KankoudakaZenZenZenki(intWkyoushu) - objKeisanHoujin.X1KankoudakaZenZenZenki(970)

                ' Each 980 cell shows the 980 amount minus the 970 amount for the same period. For
                ' example, Touki 5000 for 980 and 1200 for 970 gives 3800. The cell is blank only
                ' when the difference is 0 and Gyoushu(980) is False, so equal 980 and 970 amounts
                ' blank the cell for a firm without that flag.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                lngTMP = objKeisanHoujin.X1KankoudakaZenZenki(intWkyoushu) - objKeisanHoujin.X1KankoudakaZenZenki(970)

                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                lngTMP = objKeisanHoujin.X1KankoudakaZenki(intWkyoushu) - objKeisanHoujin.X1KankoudakaZenki(970)

                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                lngTMP = objKeisanHoujin.X1KankoudakaTouki(intWkyoushu) - objKeisanHoujin.X1KankoudakaTouki(970)

                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                ' The 980 row never shows staff counts. All six count cells are set to empty
                ' strings whatever the calculation holds.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(XX1) = ""
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(XX1) = ""
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(XX1) = ""
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(XX1) = ""
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(XX1) = ""
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(XX1) = ""

                ' The Motouke cells of the 980 row use the same subtraction of the 970 figure per
                ' period and the same blank rule as the Kankoudaka cells.
                lngTMP = objKeisanHoujin.Z1MotoukeKankoudakaZenZenZenki(intWkyoushu) - objKeisanHoujin.Z1MotoukeKankoudakaZenZenZenki(970)

                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                lngTMP = objKeisanHoujin.Z1MotoukeKankoudakaZenZenki(intWkyoushu) - objKeisanHoujin.Z1MotoukeKankoudakaZenZenki(970)

                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                lngTMP = objKeisanHoujin.Z1MotoukeKankoudakaZenki(intWkyoushu) - objKeisanHoujin.Z1MotoukeKankoudakaZenki(970)

                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                lngTMP = objKeisanHoujin.Z1MotoukeKankoudakaTouki(intWkyoushu) - objKeisanHoujin.Z1MotoukeKankoudakaTouki(970)

                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(XX1) = IIf(lngTMP = 0 And Not objKeisanHoujin.Gyoushu(intWkyoushu), "", KanmaNum(lngTMP, True))

                '２３４表の計(土木は対象外)
                lng234HyoukannkeiGoukei(4) += objKeisanHoujin.X1KankoudakaZenZenZenki(intWkyoushu)
                ' The totals take the full 980 figures, not the differences printed on the 980
                ' row. For example, loop rows summing 800 plus 980 at 5000 and 970 at 1200 give a
                ' Touki total of 5800, while the 980 row shows 3800.
                lng234HyoukannkeiGoukei(3) += objKeisanHoujin.X1KankoudakaZenZenki(intWkyoushu)
                lng234HyoukannkeiGoukei(2) += objKeisanHoujin.X1KankoudakaZenki(intWkyoushu)
                lng234HyoukannkeiGoukei(1) += objKeisanHoujin.X1KankoudakaTouki(intWkyoushu)

                ' The Motouke totals follow the same rule: they add the full 980 amount for each
                ' period, with nothing subtracted for 970.
                lng56HyoukannkeiGoukei(4) += objKeisanHoujin.Z1MotoukeKankoudakaZenZenZenki(intWkyoushu)
                lng56HyoukannkeiGoukei(3) += objKeisanHoujin.Z1MotoukeKankoudakaZenZenki(intWkyoushu)
                lng56HyoukannkeiGoukei(2) += objKeisanHoujin.Z1MotoukeKankoudakaZenki(intWkyoushu)
                lng56HyoukannkeiGoukei(1) += objKeisanHoujin.Z1MotoukeKankoudakaTouki(intWkyoushu)

                ' Totals are always formatted, including zero, because no Gyoushu blank rule
                ' applies here. The array index sets the column: 4 goes to Chokuzen4ki and 1 to
                ' KijunKessan.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukei = KanmaNum(lng234HyoukannkeiGoukei(4), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukei = KanmaNum(lng234HyoukannkeiGoukei(3), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukei = KanmaNum(lng234HyoukannkeiGoukei(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukei = KanmaNum(lng234HyoukannkeiGoukei(1), True)

                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4kiGoukei = KanmaNum(lng56HyoukannkeiGoukei(4), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3kiGoukei = KanmaNum(lng56HyoukannkeiGoukei(3), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2kiGoukei = KanmaNum(lng56HyoukannkeiGoukei(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessanGoukei = KanmaNum(lng56HyoukannkeiGoukei(1), True)


                'nmYY1
                intWkyoushu = 999
                ' The GoukeiHo line comes straight from code 999 in the calculation. It does not
                ' use the local total arrays, and it is always formatted, even at zero.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukeiHo = KanmaNum(objKeisanHoujin.X1KankoudakaZenZenZenki(intWkyoushu), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukeiHo = KanmaNum(objKeisanHoujin.X1KankoudakaZenZenki(intWkyoushu), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukeiHo = KanmaNum(objKeisanHoujin.X1KankoudakaZenki(intWkyoushu), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukeiHo = KanmaNum(objKeisanHoujin.X1KankoudakaTouki(intWkyoushu), True)

                ' Table 2 source arrays are indexed by period offset: 2 goes to Chokuzen3ki, 1 to
                ' Chokuzen2ki and 0 to KijunKessan. Each item has a fixed row slot from 1 to 15 in
                ' the Hyou2 arrays. No blank rule is applied, so zero amounts are always
                ' formatted.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(1) = KanmaNum(objKeisanHoujin.Uketoritegata(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(1) = KanmaNum(objKeisanHoujin.Uketoritegata(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(1) = KanmaNum(objKeisanHoujin.Uketoritegata(0), True)
                ' Slot 2 holds KanseikoujiMishunyukin, using the same offset-to-column mapping.
                ' The slot numbers here must match the row layout the print side expects for table
                ' 2.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(2) = KanmaNum(objKeisanHoujin.KanseikoujiMishunyukin(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(2) = KanmaNum(objKeisanHoujin.KanseikoujiMishunyukin(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(2) = KanmaNum(objKeisanHoujin.KanseikoujiMishunyukin(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(3) = KanmaNum(objKeisanHoujin.MiseikoujiShishutukin(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(3) = KanmaNum(objKeisanHoujin.MiseikoujiShishutukin(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(3) = KanmaNum(objKeisanHoujin.MiseikoujiShishutukin(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(4) = KanmaNum(objKeisanHoujin.ZairyoChozohin(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(4) = KanmaNum(objKeisanHoujin.ZairyoChozohin(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(4) = KanmaNum(objKeisanHoujin.ZairyoChozohin(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(5) = KanmaNum(objKeisanHoujin.KashitaoshiHikiatekin(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(5) = KanmaNum(objKeisanHoujin.KashitaoshiHikiatekin(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(5) = KanmaNum(objKeisanHoujin.KashitaoshiHikiatekin(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(6) = KanmaNum(objKeisanHoujin.ToushinadoKashitaoshiHikiatekin(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(6) = KanmaNum(objKeisanHoujin.ToushinadoKashitaoshiHikiatekin(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(6) = KanmaNum(objKeisanHoujin.ToushinadoKashitaoshiHikiatekin(0), True)
                ' Slots 7 and 8 take KoteishisanGoukei and ShisanGoukei as totals already computed
                ' by CalcALL; they are not summed from the slots above in this method.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(7) = KanmaNum(objKeisanHoujin.KoteishisanGoukei(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(7) = KanmaNum(objKeisanHoujin.KoteishisanGoukei(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(7) = KanmaNum(objKeisanHoujin.KoteishisanGoukei(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(8) = KanmaNum(objKeisanHoujin.ShisanGoukei(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(8) = KanmaNum(objKeisanHoujin.ShisanGoukei(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(8) = KanmaNum(objKeisanHoujin.ShisanGoukei(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(9) = KanmaNum(objKeisanHoujin.ShiharaiTegata(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(9) = KanmaNum(objKeisanHoujin.ShiharaiTegata(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(9) = KanmaNum(objKeisanHoujin.ShiharaiTegata(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(10) = KanmaNum(objKeisanHoujin.KoujiMibaraikin(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(10) = KanmaNum(objKeisanHoujin.KoujiMibaraikin(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(10) = KanmaNum(objKeisanHoujin.KoujiMibaraikin(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(11) = KanmaNum(objKeisanHoujin.MiseikoujiUkeirekin(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(11) = KanmaNum(objKeisanHoujin.MiseikoujiUkeirekin(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(11) = KanmaNum(objKeisanHoujin.MiseikoujiUkeirekin(0), True)
                ' Slots 12, 13 and 15 also take totals computed by the calculation object,
                ' RyudoFusaiGoukei, KoteiFusaiGoukei and JunShisanGoukei, rather than sums built
                ' here.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(12) = KanmaNum(objKeisanHoujin.RyudoFusaiGoukei(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(12) = KanmaNum(objKeisanHoujin.RyudoFusaiGoukei(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(12) = KanmaNum(objKeisanHoujin.RyudoFusaiGoukei(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(13) = KanmaNum(objKeisanHoujin.KoteiFusaiGoukei(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(13) = KanmaNum(objKeisanHoujin.KoteiFusaiGoukei(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(13) = KanmaNum(objKeisanHoujin.KoteiFusaiGoukei(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(14) = KanmaNum(objKeisanHoujin.RiekiJoyokinGokei(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(14) = KanmaNum(objKeisanHoujin.RiekiJoyokinGokei(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(14) = KanmaNum(objKeisanHoujin.RiekiJoyokinGokei(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(15) = KanmaNum(objKeisanHoujin.JunShisanGoukei(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(15) = KanmaNum(objKeisanHoujin.JunShisanGoukei(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(15) = KanmaNum(objKeisanHoujin.JunShisanGoukei(0), True)
                ' Table 3 uses the same mapping, 2, 1 and 0 to Chokuzen3ki, Chokuzen2ki and
                ' KijunKessan, with row slots 1 to 9. Tables 2 and 3 carry three periods, while
                ' table 1 carries four.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(1) = KanmaNum(objKeisanHoujin.Kanseikoujidaka(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(1) = KanmaNum(objKeisanHoujin.Kanseikoujidaka(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(1) = KanmaNum(objKeisanHoujin.Kanseikoujidaka(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(2) = KanmaNum(objKeisanHoujin.KengyojigyoUriagedaka(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(2) = KanmaNum(objKeisanHoujin.KengyojigyoUriagedaka(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(2) = KanmaNum(objKeisanHoujin.KengyojigyoUriagedaka(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(3) = KanmaNum(objKeisanHoujin.Uriagesorieki(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(3) = KanmaNum(objKeisanHoujin.Uriagesorieki(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(3) = KanmaNum(objKeisanHoujin.Uriagesorieki(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(4) = KanmaNum(objKeisanHoujin.EigyoRieki(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(4) = KanmaNum(objKeisanHoujin.EigyoRieki(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(4) = KanmaNum(objKeisanHoujin.EigyoRieki(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(5) = KanmaNum(objKeisanHoujin.UketoriRisokuHaitoukin(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(5) = KanmaNum(objKeisanHoujin.UketoriRisokuHaitoukin(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(5) = KanmaNum(objKeisanHoujin.UketoriRisokuHaitoukin(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(6) = KanmaNum(objKeisanHoujin.ShiharaiRisoku(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(6) = KanmaNum(objKeisanHoujin.ShiharaiRisoku(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(6) = KanmaNum(objKeisanHoujin.ShiharaiRisoku(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(7) = KanmaNum(objKeisanHoujin.Keijorieki(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(7) = KanmaNum(objKeisanHoujin.Keijorieki(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(7) = KanmaNum(objKeisanHoujin.Keijorieki(0), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(8) = KanmaNum(objKeisanHoujin.HojinzeiJuminzeiJigyouzei(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(8) = KanmaNum(objKeisanHoujin.HojinzeiJuminzeiJigyouzei(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(8) = KanmaNum(objKeisanHoujin.HojinzeiJuminzeiJigyouzei(0), True)
                ' Slot 9 is the last table 3 row filled here. Any slot after 9 in the Hyou3 arrays
                ' is left as it was.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(9) = KanmaNum(objKeisanHoujin.GenkaShokyakuJisshigaku(2), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(9) = KanmaNum(objKeisanHoujin.GenkaShokyakuJisshigaku(1), True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(9) = KanmaNum(objKeisanHoujin.GenkaShokyakuJisshigaku(0), True)


                ' The yes/no items are converted to display text by UmuToText, one call per flag,
                ' with no blank rule.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1KoyouhokenUmu = UmuToText(objKeisanHoujin.HokenKanyuUmu)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu = UmuToText(objKeisanHoujin.KenpoNenkin)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu2 = UmuToText(objKeisanHoujin.KenpoNenkin2)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1KensetugyouTaishokukinUmu = UmuToText(objKeisanHoujin.TaisyokuKyousai)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1TaishokukinKigyounenkinUmu = UmuToText(objKeisanHoujin.ItijikinNenkin)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1HouteigaiRoudouSaigaiUmu = UmuToText(objKeisanHoujin.RousaiHosyou)
                ' Counts are formatted by KanmaNum and then given a unit suffix, so a zero count
                ' is still printed with its unit rather than left blank.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou5W9StaffSu = KanmaNum(objKeisanHoujin.StaffSu, True) & "人"
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou5W9YouthStaffSu = KanmaNum(objKeisanHoujin.YouthStaffSu, True) & "人"
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou5W9NewYouthStaffSu = KanmaNum(objKeisanHoujin.NewYouthStaffSu, True) & "人"
                ' The CPD figure takes 単位 as its suffix, unlike the head counts around it, which
                ' take 人.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou7W10CPDPoint = KanmaNum(objKeisanHoujin.CPDPts, True) & "単位"
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou7W10GijutsuSu = KanmaNum(objKeisanHoujin.GijutuSu, True) & "人"
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou7W10LevelUpSu = KanmaNum(objKeisanHoujin.LevelupSu, True) & "人"
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou7W10GinouSu = KanmaNum(objKeisanHoujin.GinouSu, True) & "人"
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou7W10KoujoSu = KanmaNum(objKeisanHoujin.KoujoSu, True) & "人"
                ' These three values are copied directly from the calculation object without
                ' formatting.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JoseiNintei = objKeisanHoujin.JoseiNintei
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JisedaiNintei = objKeisanHoujin.JisedaiNintei
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1_9WakamonoKoyou = objKeisanHoujin.WakamonoNintei

                ' When RirekiSochiTekiyo equals the exact string 適用しない, that string is printed in
                ' the item and the fixed bracketed note is shown. Any other value, including an
                ' empty one, prints RirekiSochi and clears the note.
                If objKeisanHoujin.RirekiSochiTekiyo = "適用しない" Then
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1_10SyuugyouRireki = objKeisanHoujin.RirekiSochiTekiyo
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.TextW1_10Tekiyou = "[令和５年８月13日までの計算]"

                Else
                    ' The note field is set to an empty string in this branch, so a note left from
                    ' an earlier fill of the same page entry does not remain.
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W1_10SyuugyouRireki = objKeisanHoujin.RirekiSochi
                    Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.TextW1_10Tekiyou = ""

                End If

                ' Years of business are formatted and suffixed with 年. The two following items are
                ' yes/no flags shown through UmuToText.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W2EigyouNensuu = KanmaNum(objKeisanHoujin.EigyoNensu, True) & "年"
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W2MinjiSaiseiKaishakouseiUmu = UmuToText(objKeisanHoujin.WasSaisei)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W3BousaikyouteiUmu = UmuToText(objKeisanHoujin.Bousai)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W4EigyouTeisiShobunUmu = UmuToText(objKeisanHoujin.EigyouTeishi)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W4ShijiShobunUmu = UmuToText(objKeisanHoujin.ShijiSyobun)
                ' KansaJuri is copied without formatting, while the two accountant counts after it
                ' are formatted and suffixed with 人.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W5KansaJusin = objKeisanHoujin.KansaJuri
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W5KouninKaikeisiNinzuu = KanmaNum(objKeisanHoujin.KaikeishiSu, True) & "人"
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W5KeiriSikenGoukakushaNinzuu = KanmaNum(objKeisanHoujin.KeiriGoukakuSu, True) & "人"
                ' The research and development amount has no unit suffix, unlike the counts around
                ' it. The machine count that follows takes 台.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W6KenkyuuKaihatuHi = KanmaNum(objKeisanHoujin.KenkyuuKaihatu, True)
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W7KensetuKikaiHoyuuSuu = KanmaNum(objKeisanHoujin.Kensetsukikisu, True) & "台"

                ' Each certification flag is shown through UmuToText, the same as the other yes/no
                ' items.
                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso9001Umu = UmuToText(objKeisanHoujin.HasISO9001)

                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso14001Umu = UmuToText(objKeisanHoujin.HasISO14001)


                Me.PrintDataYoko(intPage).KeieijikouShinsaNyuuryokuDataList.Hyou4W8EcoActionUmu = UmuToText(objKeisanHoujin.EcoAction)

            Catch objError As Exception
                ' Any failure in the calculation or the assignments propagates to the caller. The
                ' inner Finally still runs first.
                Throw objError
            Finally
                ' The calculation object reference is released whether or not an exception
                ' occurred, after all reads from it are finished.
                objKeisanHoujin = Nothing
            End Try

        Catch objError As Exception
            ' Exceptions from the factory call, including ones rethrown by the inner block, pass
            ' on to the caller. The factory reference is still released by the Finally below.
            Throw objError
        Finally
            oShinsaCalc = Nothing
        End Try

        Exit Sub

    End Sub


End Class
