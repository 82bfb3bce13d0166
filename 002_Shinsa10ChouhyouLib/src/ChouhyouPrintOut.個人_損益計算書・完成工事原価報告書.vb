' Fills print-page records in the shared PrintDataTate array for a two-page statement and a cost
' report, copying values from the sections of ShinsaData into display strings. Amounts go through
' KanmaNum, and period dates go through Set年月日空対応. Each GetData method appends a new portrait
' entry by advancing intPageNumberTate and growing the array. It then sets the page type and
' report file name, blanks every field, and calls the matching SetData method. Every SetData
' method writes to the entry at intPageNumberTate, so it depends on that counter pointing at the
' intended page. Each block is copied only when its source section has a ShinsaCode above zero.
' Where a figure can be a profit or a loss, the sign picks the row label and the amount is printed
' as an absolute value.
Imports Shinsa16CalcLib.ShinsaCalc
Imports Shinsa16CalcLib.ClsCalc
Imports Shinsa10ChouhyouLib.DbTableShinsa10
Imports Shinsa10ChouhyouLib.BsCommon

Partial Public Class ChouhyouPrintOut

    ''' <summary>
    ''' Writes the first page of the statement into the entry already at intPageNumberTate, without
    ''' growing the array, so the caller must have created and typed that entry first. Any field not
    ''' reached here, because its source section is absent, keeps whatever value the entry already
    ''' held.
    ''' </summary>
    Private Sub SetData個人_損益計算書1()
        Dim Struct1 As New ChouhyouStruct
        Try

            Dim i As Integer
            i = intPageNumberTate

            ' The period and name header is filled only when the registration section is present
            ' (ShinsaCode > 0). Otherwise these fields are left untouched.
            If ShinsaData.ShinsaTouroku.ShinsaCode > 0 Then
                Dim WarekiValue As New WAREKI
                ' With KeieiKiboJoukyou present, both start and end dates come from it, formatted
                ' with False as the second argument. Without it, the start uses the
                ' three-empty-string overload, and the end falls back to the registration's
                ' KessanDate with True as the flag.
                If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                    PrintDataTate(i).KojinSonekiKeisansho1.KaishiDate = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.KaishiDate, False)
                    PrintDataTate(i).KojinSonekiKeisansho1.SyuuryouDate = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.SyuuryouDate, False)
                Else
                    PrintDataTate(i).KojinSonekiKeisansho1.KaishiDate = Set年月日空対応("", "", "")
                    PrintDataTate(i).KojinSonekiKeisansho1.SyuuryouDate = Set年月日空対応(ShinsaData.ShinsaTouroku.KessanDate, True)
                End If

                PrintDataTate(i).KojinSonekiKeisansho1.Syougou = ShinsaData.ShinsaTouroku.Syougou
            End If

            ' All amounts below need KojinSonekiKeisanSyo to be present. Each numeric source value
            ' becomes a display string through KanmaNum with True as the second argument, and that
            ' is the only conversion applied.
            If ShinsaData.KojinSonekiKeisanSyo.ShinsaCode > 0 Then
                PrintDataTate(i).KojinSonekiKeisansho1.KanseiKouji = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.KanseiKouji, True)
                PrintDataTate(i).KojinSonekiKeisansho1.KengyouUriage = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.KengyouUriage, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Uriagedaka = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Uriagedaka, True)

                PrintDataTate(i).KojinSonekiKeisansho1.Zairyouhi = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Zairyouhi, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Roumuhi = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Roumuhi, True)
                PrintDataTate(i).KojinSonekiKeisansho1.RoumuGaityuuhi = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.RoumuGaityuuhi, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Gaityuuhi = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Gaityuuhi, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Keihi = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Keihi, True)
                PrintDataTate(i).KojinSonekiKeisansho1.KanseiKoujiGenka = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.KanseiKoujiGenka, True)
                PrintDataTate(i).KojinSonekiKeisansho1.KengyouUriageGenka = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.KengyouUriageGenka, True)
                PrintDataTate(i).KojinSonekiKeisansho1.UriageGenka = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.UriageGenka, True)
                ' Zero counts as a profit, because the test is >= 0. The three gross-result labels
                ' are chosen independently, so sales, completed-work and side-business rows can
                ' show profit and loss labels in any mix.
                If ShinsaData.KojinSonekiKeisanSyo.UriageSouRiekiSon >= 0 Then
                    PrintDataTate(i).KojinSonekiKeisansho1.Kamoku_Uriage = "売上総利益"
                Else
                    PrintDataTate(i).KojinSonekiKeisansho1.Kamoku_Uriage = "売上総損失"
                End If
                If ShinsaData.KojinSonekiKeisanSyo.KanseiSouRiekiSon >= 0 Then
                    PrintDataTate(i).KojinSonekiKeisansho1.Kamoku_Kansei = "完成工事総利益"
                Else
                    PrintDataTate(i).KojinSonekiKeisansho1.Kamoku_Kansei = "完成工事総損失"
                End If
                If ShinsaData.KojinSonekiKeisanSyo.KengyouSouRiekiSon >= 0 Then
                    PrintDataTate(i).KojinSonekiKeisansho1.Kamoku_Kengyou = "兼業事業総利益"
                Else
                    PrintDataTate(i).KojinSonekiKeisansho1.Kamoku_Kengyou = "兼業事業総損失"
                End If

                ' Absolute values go with the labels chosen above, so the sign is carried only by
                ' the label text. For example, a KanseiSouRiekiSon of -1500 prints the 完成工事総損失
                ' label with KanmaNum(1500, True) as its amount.
                PrintDataTate(i).KojinSonekiKeisansho1.KanseiSouRiekiSon = KanmaNum(Math.Abs(ShinsaData.KojinSonekiKeisanSyo.KanseiSouRiekiSon), True)
                PrintDataTate(i).KojinSonekiKeisansho1.KengyouSouRiekiSon = KanmaNum(Math.Abs(ShinsaData.KojinSonekiKeisanSyo.KengyouSouRiekiSon), True)
                PrintDataTate(i).KojinSonekiKeisansho1.UriageSouRiekiSon = KanmaNum(Math.Abs(ShinsaData.KojinSonekiKeisanSyo.UriageSouRiekiSon), True)

                PrintDataTate(i).KojinSonekiKeisansho1.Kyuuryou = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Kyuuryou, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Taisyokukin = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Taisyokukin, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HouteiHukuri = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HouteiHukuri, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HukuriKousei = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HukuriKousei, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Syuuzeniji = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Syuuzeniji, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Jimuyouhin = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Jimuyouhin, True)
                PrintDataTate(i).KojinSonekiKeisansho1.TuushinKoutuu = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.TuushinKoutuu, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Kounetuhi = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Kounetuhi, True)
                PrintDataTate(i).KojinSonekiKeisansho1.KoukokuSenden = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.KoukokuSenden, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Kousaihi = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Kousaihi, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Kihukin = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Kihukin, True)
                PrintDataTate(i).KojinSonekiKeisansho1.TidaiYatin = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.TidaiYatin, True)
                PrintDataTate(i).KojinSonekiKeisansho1.GenkaSyoukyaku = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.GenkaSyoukyaku, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Sozeikouka = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Sozeikouka, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Hokenryou = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Hokenryou, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Kamoku1 = ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Kamoku1
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Kamoku2 = ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Kamoku2
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Kamoku3 = ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Kamoku3
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Kamoku4 = ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Kamoku4
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Kamoku5 = ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Kamoku5
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Kamoku6 = ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Kamoku6
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Kamoku7 = ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Kamoku7
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Gaku1 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Gaku1, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Gaku2 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Gaku2, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Gaku3 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Gaku3, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Gaku4 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Gaku4, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Gaku5 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Gaku5, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Gaku6 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Gaku6, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri_Gaku7 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri_Gaku7, True)
                PrintDataTate(i).KojinSonekiKeisansho1.Zappi = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Zappi, True)
                PrintDataTate(i).KojinSonekiKeisansho1.HanbaiKanri = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.HanbaiKanri, True)

                ' Operating result uses the same rule: an absolute amount plus a label chosen by
                ' sign, with zero giving 営業利益. Setting the amount before the label is harmless
                ' because neither line reads the other.
                PrintDataTate(i).KojinSonekiKeisansho1.EigyouRiekiSon = KanmaNum(Math.Abs(ShinsaData.KojinSonekiKeisanSyo.EigyouRiekiSon), True)
                If ShinsaData.KojinSonekiKeisanSyo.EigyouRiekiSon >= 0 Then
                    PrintDataTate(i).KojinSonekiKeisansho1.Kamoku_Eigyou = "営業利益"
                Else
                    PrintDataTate(i).KojinSonekiKeisansho1.Kamoku_Eigyou = "営業損失"
                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Struct1 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Appends the second statement page. Advancing intPageNumberTate before ReDim Preserve makes
    ''' the new upper bound equal the new index and keeps every earlier page. For example, a counter
    ''' of 3 becomes 4, the array is resized to indexes 0 to 4, and PrintDataTate(4) is the fresh
    ''' entry.
    ''' </summary>
    Private Sub GetData個人_損益計算書2()
        Dim Struct1 As New ChouhyouStruct
        Try
            intPageNumberTate = intPageNumberTate + 1
            ReDim Preserve PrintDataTate(intPageNumberTate)
            PrintDataTate(intPageNumberTate).Landscape = False
            ' The report file name is looked up from the page type just set, so these two
            ' assignments must stay in this order.
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KojinSonekiKeisansho2
            PrintDataTate(intPageNumberTate).ReportFileName = Struct1.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            Dim i As Integer = intPageNumberTate

            ' Every field is set to an empty string before filling. That way, any block
            ' SetData個人_損益計算書2 skips, because its section is absent, still leaves defined blank
            ' strings rather than unassigned values.
            PrintDataTate(i).KojinSonekiKeisansho2.UketoriRisokuHaitou = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Kamoku1 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Kamoku2 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Kamoku3 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Kamoku4 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Gaku1 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Gaku2 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Gaku3 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Gaku4 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Sonota = ""
            PrintDataTate(i).KojinSonekiKeisansho2.EigyougaiSyuueki = ""
            PrintDataTate(i).KojinSonekiKeisansho2.ShiharaiRisoku = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Kamoku1 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Kamoku2 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Kamoku3 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Kamoku4 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Gaku1 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Gaku2 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Gaku3 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Gaku4 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Sonota = ""
            PrintDataTate(i).KojinSonekiKeisansho2.EigyougaiHiyou = ""
            PrintDataTate(i).KojinSonekiKeisansho2.JigyounushiRiekiSon = ""
            PrintDataTate(i).KojinSonekiKeisansho2.Kamoku_Jigyounushi = ""
            PrintDataTate(i).KojinSonekiKeisansho2.ChuukiText1 = ""
            PrintDataTate(i).KojinSonekiKeisansho2.ChuukiText2 = ""

            ' Must run after the counter is advanced and the fields are blanked, because
            ' SetData個人_損益計算書2 takes its target index from intPageNumberTate, not from a
            ' parameter.
            SetData個人_損益計算書2()
        Catch ex As Exception
            Throw ex
        Finally
            Struct1 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the second page in the entry at the current intPageNumberTate, so it is meant to run
    ''' right after GetData個人_損益計算書2 has appended that entry.
    ''' </summary>
    Private Sub SetData個人_損益計算書2()
        Dim Struct1 As New ChouhyouStruct
        Try
            Dim i As Integer = intPageNumberTate
            ' The non-operating income and expense rows follow the same pairing as the first page.
            ' Four name fields are copied verbatim, four amounts are formatted with KanmaNum, and
            ' an "other" amount and a total are also formatted.
            If ShinsaData.KojinSonekiKeisanSyo.ShinsaCode > 0 Then
                PrintDataTate(i).KojinSonekiKeisansho2.UketoriRisokuHaitou = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.UketoriRisokuHaitou, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Kamoku1 = ShinsaData.KojinSonekiKeisanSyo.Syuueki_Kamoku1
                PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Kamoku2 = ShinsaData.KojinSonekiKeisanSyo.Syuueki_Kamoku2
                PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Kamoku3 = ShinsaData.KojinSonekiKeisanSyo.Syuueki_Kamoku3
                PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Kamoku4 = ShinsaData.KojinSonekiKeisanSyo.Syuueki_Kamoku4
                PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Gaku1 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Syuueki_Gaku1, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Gaku2 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Syuueki_Gaku2, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Gaku3 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Syuueki_Gaku3, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Gaku4 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Syuueki_Gaku4, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Syuueki_Sonota = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Syuueki_Sonota, True)
                PrintDataTate(i).KojinSonekiKeisansho2.EigyougaiSyuueki = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.EigyougaiSyuueki, True)
                PrintDataTate(i).KojinSonekiKeisansho2.ShiharaiRisoku = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.ShiharaiRisoku, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Kamoku1 = ShinsaData.KojinSonekiKeisanSyo.Hiyou_Kamoku1
                PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Kamoku2 = ShinsaData.KojinSonekiKeisanSyo.Hiyou_Kamoku2
                PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Kamoku3 = ShinsaData.KojinSonekiKeisanSyo.Hiyou_Kamoku3
                PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Kamoku4 = ShinsaData.KojinSonekiKeisanSyo.Hiyou_Kamoku4

                PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Gaku1 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Hiyou_Gaku1, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Gaku2 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Hiyou_Gaku2, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Gaku3 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Hiyou_Gaku3, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Gaku4 = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Hiyou_Gaku4, True)
                PrintDataTate(i).KojinSonekiKeisansho2.Hiyou_Sonota = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.Hiyou_Sonota, True)
                PrintDataTate(i).KojinSonekiKeisansho2.EigyougaiHiyou = KanmaNum(ShinsaData.KojinSonekiKeisanSyo.EigyougaiHiyou, True)
                ' The owner's result is printed unsigned. Its sign selects 事業主利益 when zero or
                ' positive and 事業主損失 when negative, for example -200 prints 200 with the loss
                ' label.
                PrintDataTate(i).KojinSonekiKeisansho2.JigyounushiRiekiSon = KanmaNum(Math.Abs(ShinsaData.KojinSonekiKeisanSyo.JigyounushiRiekiSon), True)

                If ShinsaData.KojinSonekiKeisanSyo.JigyounushiRiekiSon >= 0 Then
                    PrintDataTate(i).KojinSonekiKeisansho2.Kamoku_Jigyounushi = "事業主利益"
                Else
                    PrintDataTate(i).KojinSonekiKeisansho2.Kamoku_Jigyounushi = "事業主損失"
                End If
            End If

            ' The note text is read from the Tyukihyo1 section, independently of whether the
            ' statement section above was present.
            If ShinsaData.Tyukihyo1.ShinsaCode > 0 Then

                ' ChuukiText1 is built as Tyu2_1, then two CRLF pairs forming one blank line, then
                ' Tyu2_2. For example, "A" and "B" give "A" + CRLF + CRLF + "B". ChuukiText2 is
                ' not assigned here, so it stays the empty string set by the GetData method.
                PrintDataTate(i).KojinSonekiKeisansho2.ChuukiText1 = ShinsaData.Tyukihyo1.Tyu2_1
                PrintDataTate(i).KojinSonekiKeisansho2.ChuukiText1 &= vbCrLf
                PrintDataTate(i).KojinSonekiKeisansho2.ChuukiText1 &= vbCrLf
                PrintDataTate(i).KojinSonekiKeisansho2.ChuukiText1 &= ShinsaData.Tyukihyo1.Tyu2_2

            End If

        Catch ex As Exception
            Throw ex
        Finally
            Struct1 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Appends a portrait page for the completed-work cost report, using the same steps as the
    ''' second statement page: advance the counter, ReDim Preserve, set type and file name, blank
    ''' the fields, then fill.
    ''' </summary>
    Private Sub GetData完成工事原価報告書()
        Dim Struct1 As New ChouhyouStruct
        Try
            intPageNumberTate = intPageNumberTate + 1
            ReDim Preserve PrintDataTate(intPageNumberTate)
            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KanseiKoujiGenkaHoukoku
            PrintDataTate(intPageNumberTate).ReportFileName = Struct1.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            Dim i As Integer = intPageNumberTate

            ' The blank strings guarantee that every field of the cost report is defined before
            ' SetData完成工事原価報告書 runs. This matters because that method can skip either of its two
            ' blocks.
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.KaishiDate = ""
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.SyuuryouDate = ""
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.Kaisyamei = ""
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.RoumuGaityuuhi = ""
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.Jinkenhi = ""
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.Zairyouhi = ""
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.Roumuhi = ""
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.Gaityuuhi = ""
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.Keihi = ""
            PrintDataTate(i).KanseiKoujiGenkaHoukoku.KanseiKoujiGenka = ""

            ' The call depends on intPageNumberTate already pointing at the entry appended above.
            SetData完成工事原価報告書()
        Catch ex As Exception
            Throw ex
        Finally
            Struct1 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the cost report in the entry at intPageNumberTate. The header follows the same
    ''' period-date and fallback rules as the first statement page, so changes to one should be
    ''' checked against the other.
    ''' </summary>
    Private Sub SetData完成工事原価報告書()
        Dim Struct1 As New ChouhyouStruct
        Try
            Dim i As Integer = intPageNumberTate
            If ShinsaData.ShinsaTouroku.ShinsaCode > 0 Then
                Dim WarekiValue As New WAREKI
                ' The start and end dates come from KeieiKiboJoukyou when present. Otherwise there
                ' is an empty start date, and the end date falls back to KessanDate with the True
                ' flag, exactly as on the statement's first page.
                If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                    PrintDataTate(i).KanseiKoujiGenkaHoukoku.KaishiDate = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.KaishiDate, False)
                    PrintDataTate(i).KanseiKoujiGenkaHoukoku.SyuuryouDate = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.SyuuryouDate, False)
                Else
                    PrintDataTate(i).KanseiKoujiGenkaHoukoku.KaishiDate = Set年月日空対応("", "", "")
                    PrintDataTate(i).KanseiKoujiGenkaHoukoku.SyuuryouDate = Set年月日空対応(ShinsaData.ShinsaTouroku.KessanDate, True)
                End If

                ' The company-name field on this report takes the registration's Syougou, the same
                ' source the first statement page puts in its Syougou field.
                PrintDataTate(i).KanseiKoujiGenkaHoukoku.Kaisyamei = ShinsaData.ShinsaTouroku.Syougou

            End If

            ' The cost figures come from the KanseiKoujiGenka section, not from
            ' KojinSonekiKeisanSyo. The cost rows here and the similarly named rows on the
            ' statement's first page therefore come from separate records, and this code does not
            ' compare them.
            If ShinsaData.KanseiKoujiGenka.ShinsaCode > 0 Then
                PrintDataTate(i).KanseiKoujiGenkaHoukoku.RoumuGaityuuhi = KanmaNum(ShinsaData.KanseiKoujiGenka.RoumuGaityuuhi, True)
                PrintDataTate(i).KanseiKoujiGenkaHoukoku.Jinkenhi = KanmaNum(ShinsaData.KanseiKoujiGenka.Jinkenhi, True)
                PrintDataTate(i).KanseiKoujiGenkaHoukoku.Zairyouhi = KanmaNum(ShinsaData.KanseiKoujiGenka.Zairyouhi, True)
                PrintDataTate(i).KanseiKoujiGenkaHoukoku.Roumuhi = KanmaNum(ShinsaData.KanseiKoujiGenka.Roumuhi, True)
                PrintDataTate(i).KanseiKoujiGenkaHoukoku.Gaityuuhi = KanmaNum(ShinsaData.KanseiKoujiGenka.Gaityuuhi, True)
                PrintDataTate(i).KanseiKoujiGenkaHoukoku.Keihi = KanmaNum(ShinsaData.KanseiKoujiGenka.Keihi, True)
                PrintDataTate(i).KanseiKoujiGenkaHoukoku.KanseiKoujiGenka = KanmaNum(ShinsaData.KanseiKoujiGenka.KanseiKoujiGenka, True)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Struct1 = Nothing
        End Try
    End Sub

End Class
