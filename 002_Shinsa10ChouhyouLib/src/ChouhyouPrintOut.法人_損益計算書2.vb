' Builds portrait print pages for two profit-and-loss forms: a second page for a corporation and a
' first page for an individual. Each GetData method grows the shared PrintDataTate array by one
' entry and advances intPageNumberTate to point at it. It then tags the entry with a form type and
' its report file, blanks every field that form prints, and calls the matching SetData method.
' SetData writes into the entry at the current intPageNumberTate, so it depends on GetData having
' advanced the counter first. Amounts come from ShinsaData.SonekiKeisanSyo through KanmaNum, and
' account names are copied unchanged.
Imports Shinsa10ChouhyouLib.DbTableShinsa10
Imports RpViewState.Types
Imports Microsoft.Win32
Imports System.Data.SqlServerCe
Imports Shinsa10ChouhyouLib.ChouhyouStruct
Imports Shinsa10.Manager

Partial Public Class ChouhyouPrintOut

#Region "損益計算書2"
    '---------------------------------------------------------------------
    '   機能：損益計算書2に必要なデータの取得
    '
    '   返値：なし
    '---------------------------------------------------------------------
    Private Sub GetData法人_損益計算書2()

        ' CS is used only to look up the report file name from the form type; the Finally block
        ' drops the reference whether the page is built or an exception is raised.
        Dim CS As New ChouhyouStruct

        Try

            ' The page counter is shared with the other page builders, so each call adds exactly
            ' one page after whatever pages already exist.
            intPageNumberTate = intPageNumberTate + 1
            ' ReDim Preserve allocates a new array and copies the earlier pages into it, so every
            ' previous entry survives and the new upper bound equals the new page index.
            ReDim Preserve PrintDataTate(intPageNumberTate) '１つ増やす

            'コンストラクト時に初期化されているはず
            '必要な項目だけを初期化する
            PrintDataTate(intPageNumberTate).Landscape = False
            ' The form type has to be set before the next line, because the report file name is
            ' looked up from this value.
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouType.C_HoujinSonekiKeisansho2
            PrintDataTate(intPageNumberTate).ReportFileName = CS.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType) '帳票ファイル

            ' Every field the form prints is set to an empty string here, so SetData can skip them
            ' all and the page still renders with defined blank values.
            With PrintDataTate(intPageNumberTate)
                .HoujinSonekiKeisansho2.UketoriRisokuHaitou = ""
                .HoujinSonekiKeisansho2.Syuueki_Kamoku1 = ""
                .HoujinSonekiKeisansho2.Syuueki_Kamoku2 = ""
                .HoujinSonekiKeisansho2.Syuueki_Kamoku3 = ""
                .HoujinSonekiKeisansho2.Syuueki_Kamoku4 = ""
                .HoujinSonekiKeisansho2.Syuueki_Gaku1 = ""
                .HoujinSonekiKeisansho2.Syuueki_Gaku2 = ""
                .HoujinSonekiKeisansho2.Syuueki_Gaku3 = ""
                .HoujinSonekiKeisansho2.Syuueki_Gaku4 = ""
                .HoujinSonekiKeisansho2.Syuueki_Sonota = ""
                .HoujinSonekiKeisansho2.EigyougaiSyuueki = ""
                .HoujinSonekiKeisansho2.ShiharaiRisoku = ""
                .HoujinSonekiKeisansho2.HikiateKuriire2 = ""
                .HoujinSonekiKeisansho2.KashidaoreSonshitu2 = ""
                .HoujinSonekiKeisansho2.Hiyou_Kamoku1 = ""
                .HoujinSonekiKeisansho2.Hiyou_Kamoku2 = ""
                .HoujinSonekiKeisansho2.Hiyou_Kamoku3 = ""
                .HoujinSonekiKeisansho2.Hiyou_Kamoku4 = ""
                .HoujinSonekiKeisansho2.Hiyou_Gaku1 = ""
                .HoujinSonekiKeisansho2.Hiyou_Gaku2 = ""
                .HoujinSonekiKeisansho2.Hiyou_Gaku3 = ""
                .HoujinSonekiKeisansho2.Hiyou_Gaku4 = ""
                .HoujinSonekiKeisansho2.Hiyou_Sonota = ""
                .HoujinSonekiKeisansho2.EigyougaiHiyou = ""
                .HoujinSonekiKeisansho2.KeijouRiekiSon = ""
                .HoujinSonekiKeisansho2.Keijou = ""
                .HoujinSonekiKeisansho2.Rieki_Kamoku1 = ""
                .HoujinSonekiKeisansho2.Rieki_Kamoku2 = ""
                .HoujinSonekiKeisansho2.Rieki_Kamoku3 = ""
                .HoujinSonekiKeisansho2.Rieki_Kamoku4 = ""
                .HoujinSonekiKeisansho2.ZenkiSyuuseiEki = ""
                .HoujinSonekiKeisansho2.Rieki_Gaku1 = ""
                .HoujinSonekiKeisansho2.Rieki_Gaku2 = ""
                .HoujinSonekiKeisansho2.Rieki_Gaku3 = ""
                .HoujinSonekiKeisansho2.Rieki_Gaku4 = ""
                .HoujinSonekiKeisansho2.Rieki_Sonota = ""
                .HoujinSonekiKeisansho2.TokubetuRieki = ""
                .HoujinSonekiKeisansho2.Sonshitu_Kamoku1 = ""
                .HoujinSonekiKeisansho2.Sonshitu_Kamoku2 = ""
                .HoujinSonekiKeisansho2.Sonshitu_Kamoku3 = ""
                .HoujinSonekiKeisansho2.Sonshitu_Kamoku4 = ""
                .HoujinSonekiKeisansho2.Zeimae = ""
                .HoujinSonekiKeisansho2.Touki = ""
                .HoujinSonekiKeisansho2.ZenkiSyuuseiSon = ""
                .HoujinSonekiKeisansho2.Sonshitu_Gaku1 = ""
                .HoujinSonekiKeisansho2.Sonshitu_Gaku2 = ""
                .HoujinSonekiKeisansho2.Sonshitu_Gaku3 = ""
                .HoujinSonekiKeisansho2.Sonshitu_Gaku4 = ""
                .HoujinSonekiKeisansho2.Sonshitu_Sonota = ""
                .HoujinSonekiKeisansho2.Houjinzei = ""
                .HoujinSonekiKeisansho2.Tyouseigaku = ""
                .HoujinSonekiKeisansho2.TokubetuSonshitu = ""
                .HoujinSonekiKeisansho2.ZeimaeJunRiekiSon = ""
                .HoujinSonekiKeisansho2.HoujinzeiKei = ""
                .HoujinSonekiKeisansho2.ToukiJunRiekiSon = ""
            End With

            ' This runs only after the counter has moved, because SetData fills
            ' PrintDataTate(intPageNumberTate), which must be the entry just added.
            SetData法人_損益計算書2()

        Catch oExcept As System.Exception
            ' Any failure goes to the caller. When that happens, the counter has already advanced
            ' and the array has already grown, so a partly built page can remain.
            Throw oExcept
        Finally
            CS = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Fills the corporate second-page entry at the current intPageNumberTate from
    ''' ShinsaData.SonekiKeisanSyo, and should be called only from GetData法人_損益計算書2 after that
    ''' method has added and blanked the entry.
    ''' </summary>
    Private Sub SetData法人_損益計算書2()

        Dim CS As New ChouhyouStruct

        Try
            With PrintDataTate(intPageNumberTate)
                ' When the code is zero or negative, nothing below runs and every field keeps the
                ' empty string set by GetData, so the page prints with no figures.
                If ShinsaData.SonekiKeisanSyo.ShinsaCode > 0 Then  'ShinsaCode = 0(DEMO)は除く
                    ' Amount fields all go through KanmaNum with True, while the Kamoku fields
                    ' below are account names copied as they are, with no formatting.
                    .HoujinSonekiKeisansho2.UketoriRisokuHaitou = KanmaNum(ShinsaData.SonekiKeisanSyo.UketoriRisokuHaitou, True)
                    ' The four numbered Syuueki name slots pair with the four Syuueki_Gaku amounts
                    ' at the same index, and Syuueki_Sonota holds the remainder that does not fit
                    ' those slots.
                    .HoujinSonekiKeisansho2.Syuueki_Kamoku1 = ShinsaData.SonekiKeisanSyo.Syuueki_Kamoku1
                    .HoujinSonekiKeisansho2.Syuueki_Kamoku2 = ShinsaData.SonekiKeisanSyo.Syuueki_Kamoku2
                    .HoujinSonekiKeisansho2.Syuueki_Kamoku3 = ShinsaData.SonekiKeisanSyo.Syuueki_Kamoku3
                    .HoujinSonekiKeisansho2.Syuueki_Kamoku4 = ShinsaData.SonekiKeisanSyo.Syuueki_Kamoku4
                    .HoujinSonekiKeisansho2.Syuueki_Gaku1 = KanmaNum(ShinsaData.SonekiKeisanSyo.Syuueki_Gaku1, True)
                    .HoujinSonekiKeisansho2.Syuueki_Gaku2 = KanmaNum(ShinsaData.SonekiKeisanSyo.Syuueki_Gaku2, True)
                    .HoujinSonekiKeisansho2.Syuueki_Gaku3 = KanmaNum(ShinsaData.SonekiKeisanSyo.Syuueki_Gaku3, True)
                    .HoujinSonekiKeisansho2.Syuueki_Gaku4 = KanmaNum(ShinsaData.SonekiKeisanSyo.Syuueki_Gaku4, True)
                    .HoujinSonekiKeisansho2.Syuueki_Sonota = KanmaNum(ShinsaData.SonekiKeisanSyo.Syuueki_Sonota, True)
                    .HoujinSonekiKeisansho2.EigyougaiSyuueki = KanmaNum(ShinsaData.SonekiKeisanSyo.EigyougaiSyuueki, True)
                    .HoujinSonekiKeisansho2.ShiharaiRisoku = KanmaNum(ShinsaData.SonekiKeisanSyo.ShiharaiRisoku, True)
                    .HoujinSonekiKeisansho2.HikiateKuriire2 = KanmaNum(ShinsaData.SonekiKeisanSyo.HikiateKuriire2, True)
                    .HoujinSonekiKeisansho2.KashidaoreSonshitu2 = KanmaNum(ShinsaData.SonekiKeisanSyo.KashidaoreSonshitu2, True)
                    ' The Hiyou name slots 1 to 4 pair with Hiyou_Gaku1 to Hiyou_Gaku4 in the same
                    ' way as the Syuueki group above.
                    .HoujinSonekiKeisansho2.Hiyou_Kamoku1 = ShinsaData.SonekiKeisanSyo.Hiyou_Kamoku1
                    .HoujinSonekiKeisansho2.Hiyou_Kamoku2 = ShinsaData.SonekiKeisanSyo.Hiyou_Kamoku2
                    .HoujinSonekiKeisansho2.Hiyou_Kamoku3 = ShinsaData.SonekiKeisanSyo.Hiyou_Kamoku3
                    .HoujinSonekiKeisansho2.Hiyou_Kamoku4 = ShinsaData.SonekiKeisanSyo.Hiyou_Kamoku4
                    .HoujinSonekiKeisansho2.Hiyou_Gaku1 = KanmaNum(ShinsaData.SonekiKeisanSyo.Hiyou_Gaku1, True)
                    .HoujinSonekiKeisansho2.Hiyou_Gaku2 = KanmaNum(ShinsaData.SonekiKeisanSyo.Hiyou_Gaku2, True)
                    .HoujinSonekiKeisansho2.Hiyou_Gaku3 = KanmaNum(ShinsaData.SonekiKeisanSyo.Hiyou_Gaku3, True)
                    .HoujinSonekiKeisansho2.Hiyou_Gaku4 = KanmaNum(ShinsaData.SonekiKeisanSyo.Hiyou_Gaku4, True)
                    .HoujinSonekiKeisansho2.Hiyou_Sonota = KanmaNum(ShinsaData.SonekiKeisanSyo.Hiyou_Sonota, True)
                    .HoujinSonekiKeisansho2.EigyougaiHiyou = KanmaNum(ShinsaData.SonekiKeisanSyo.EigyougaiHiyou, True)
                    ' Only the size of the figure is printed here, and the sign is shown by the
                    ' Keijou label instead. For example, -1500 gives a label of 経常損失 and an amount
                    ' from KanmaNum(1500, True).
                    .HoujinSonekiKeisansho2.KeijouRiekiSon = KanmaNum(Math.Abs(ShinsaData.SonekiKeisanSyo.KeijouRiekiSon), True)
                    ' Zero counts as a profit, so a result of exactly 0 is labelled 経常利益.
                    If ShinsaData.SonekiKeisanSyo.KeijouRiekiSon >= 0 Then
                        .HoujinSonekiKeisansho2.Keijou = "経常利益"
                    Else
                        .HoujinSonekiKeisansho2.Keijou = "経常損失"
                    End If
                    ' The Rieki and Sonshitu name slots pair with their Gaku amounts at the same
                    ' index, like the Syuueki and Hiyou groups.
                    .HoujinSonekiKeisansho2.Rieki_Kamoku1 = ShinsaData.SonekiKeisanSyo.Rieki_Kamoku1
                    .HoujinSonekiKeisansho2.Rieki_Kamoku2 = ShinsaData.SonekiKeisanSyo.Rieki_Kamoku2
                    .HoujinSonekiKeisansho2.Rieki_Kamoku3 = ShinsaData.SonekiKeisanSyo.Rieki_Kamoku3
                    .HoujinSonekiKeisansho2.Rieki_Kamoku4 = ShinsaData.SonekiKeisanSyo.Rieki_Kamoku4
                    .HoujinSonekiKeisansho2.ZenkiSyuuseiEki = KanmaNum(ShinsaData.SonekiKeisanSyo.ZenkiSyuuseiEki, True)
                    .HoujinSonekiKeisansho2.Rieki_Gaku1 = KanmaNum(ShinsaData.SonekiKeisanSyo.Rieki_Gaku1, True)
                    .HoujinSonekiKeisansho2.Rieki_Gaku2 = KanmaNum(ShinsaData.SonekiKeisanSyo.Rieki_Gaku2, True)
                    .HoujinSonekiKeisansho2.Rieki_Gaku3 = KanmaNum(ShinsaData.SonekiKeisanSyo.Rieki_Gaku3, True)
                    .HoujinSonekiKeisansho2.Rieki_Gaku4 = KanmaNum(ShinsaData.SonekiKeisanSyo.Rieki_Gaku4, True)
                    .HoujinSonekiKeisansho2.Rieki_Sonota = KanmaNum(ShinsaData.SonekiKeisanSyo.Rieki_Sonota, True)
                    .HoujinSonekiKeisansho2.TokubetuRieki = KanmaNum(ShinsaData.SonekiKeisanSyo.TokubetuRieki, True)
                    .HoujinSonekiKeisansho2.Sonshitu_Kamoku1 = ShinsaData.SonekiKeisanSyo.Sonshitu_Kamoku1
                    .HoujinSonekiKeisansho2.Sonshitu_Kamoku2 = ShinsaData.SonekiKeisanSyo.Sonshitu_Kamoku2
                    .HoujinSonekiKeisansho2.Sonshitu_Kamoku3 = ShinsaData.SonekiKeisanSyo.Sonshitu_Kamoku3
                    .HoujinSonekiKeisansho2.Sonshitu_Kamoku4 = ShinsaData.SonekiKeisanSyo.Sonshitu_Kamoku4
                    ' The label is chosen from the signed source value before its absolute value
                    ' is formatted further down. Zero again takes the profit wording.
                    If ShinsaData.SonekiKeisanSyo.ZeimaeJunRiekiSon >= 0 Then
                        .HoujinSonekiKeisansho2.Zeimae = "税引前当期純利益"
                    Else
                        .HoujinSonekiKeisansho2.Zeimae = "税引前当期純損失"
                    End If
                    ' Touki follows the same rule using ToukiJunRiekiSon. A value of -200 gives
                    ' 当期純損失 here, and ToukiJunRiekiSon prints as KanmaNum(200, True).
                    If ShinsaData.SonekiKeisanSyo.ToukiJunRiekiSon >= 0 Then
                        .HoujinSonekiKeisansho2.Touki = "当期純利益"
                    Else
                        .HoujinSonekiKeisansho2.Touki = "当期純損失"
                    End If
                    ' These amounts keep their sign when passed to KanmaNum, because only the
                    ' three result fields paired with a label are turned into absolute values.
                    .HoujinSonekiKeisansho2.ZenkiSyuuseiSon = KanmaNum(ShinsaData.SonekiKeisanSyo.ZenkiSyuuseiSon, True)
                    .HoujinSonekiKeisansho2.Sonshitu_Gaku1 = KanmaNum(ShinsaData.SonekiKeisanSyo.Sonshitu_Gaku1, True)
                    .HoujinSonekiKeisansho2.Sonshitu_Gaku2 = KanmaNum(ShinsaData.SonekiKeisanSyo.Sonshitu_Gaku2, True)
                    .HoujinSonekiKeisansho2.Sonshitu_Gaku3 = KanmaNum(ShinsaData.SonekiKeisanSyo.Sonshitu_Gaku3, True)
                    .HoujinSonekiKeisansho2.Sonshitu_Gaku4 = KanmaNum(ShinsaData.SonekiKeisanSyo.Sonshitu_Gaku4, True)
                    .HoujinSonekiKeisansho2.Sonshitu_Sonota = KanmaNum(ShinsaData.SonekiKeisanSyo.Sonshitu_Sonota, True)
                    .HoujinSonekiKeisansho2.Houjinzei = KanmaNum(ShinsaData.SonekiKeisanSyo.Houjinzei, True)
                    .HoujinSonekiKeisansho2.Tyouseigaku = KanmaNum(ShinsaData.SonekiKeisanSyo.Tyouseigaku, True)
                    .HoujinSonekiKeisansho2.TokubetuSonshitu = KanmaNum(ShinsaData.SonekiKeisanSyo.TokubetuSonshitu, True)
                    ' This is the absolute value of the same figure whose sign chose the Zeimae
                    ' label, so the label and the amount must both be updated if either source
                    ' changes.
                    .HoujinSonekiKeisansho2.ZeimaeJunRiekiSon = KanmaNum(Math.Abs(ShinsaData.SonekiKeisanSyo.ZeimaeJunRiekiSon), True)
                    .HoujinSonekiKeisansho2.HoujinzeiKei = KanmaNum(ShinsaData.SonekiKeisanSyo.HoujinzeiKei, True)
                    ' This is the absolute value that pairs with the Touki label chosen above.
                    .HoujinSonekiKeisansho2.ToukiJunRiekiSon = KanmaNum(Math.Abs(ShinsaData.SonekiKeisanSyo.ToukiJunRiekiSon), True)
                End If
            End With

        Catch oExcept As System.Exception
            ' Any failure goes to the caller, which leaves the fields written so far on the page
            ' while the rest stay blank.
            Throw oExcept
        Finally
            CS = Nothing
        End Try

    End Sub
#End Region

#Region "個人 損益計算書 1"
    '---------------------------------------------------------------------
    '   機能：個人の損益計算書1に必要なデータの取得
    '
    '   返値：なし
    '---------------------------------------------------------------------
    Private Sub GetData個人_損益計算書1()

        ' As in the corporate method, CS is needed only to turn the form type into its report file
        ' name.
        Dim CS As New ChouhyouStruct

        Try

            ' This advances the same shared counter used by the corporate form, so the two
            ' builders share one numbering sequence and one array.
            intPageNumberTate = intPageNumberTate + 1
            ' The array is grown and copied as in the corporate method, so earlier pages are kept
            ' and the new entry is the last one.
            ReDim Preserve PrintDataTate(intPageNumberTate) '１つ増やす

            'コンストラクト時に初期化されているはず
            '必要な項目だけを初期化する
            PrintDataTate(intPageNumberTate).Landscape = False
            ' Setting the individual form type here makes the lookup on the next line return that
            ' form's report file.
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouType.C_KojinSonekiKeisansho1
            PrintDataTate(intPageNumberTate).ReportFileName = CS.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType) '帳票ファイル

            ' Only the KojinSonekiKeisansho1 fields are blanked, because the form type set above
            ' means this entry prints just that group. The set covers the period dates, the trade
            ' name, sales and cost items, and the seven numbered HanbaiKanri name and amount
            ' pairs.
            With PrintDataTate(intPageNumberTate)
                .KojinSonekiKeisansho1.KaishiDate = ""
                .KojinSonekiKeisansho1.SyuuryouDate = ""
                .KojinSonekiKeisansho1.Syougou = ""
                .KojinSonekiKeisansho1.KanseiKouji = ""
                .KojinSonekiKeisansho1.KengyouUriage = ""
                .KojinSonekiKeisansho1.Uriagedaka = ""
                .KojinSonekiKeisansho1.Zairyouhi = ""
                .KojinSonekiKeisansho1.Roumuhi = ""
                .KojinSonekiKeisansho1.RoumuGaityuuhi = ""
                .KojinSonekiKeisansho1.Gaityuuhi = ""
                .KojinSonekiKeisansho1.Keihi = ""
                .KojinSonekiKeisansho1.KanseiKoujiGenka = ""
                .KojinSonekiKeisansho1.KengyouUriageGenka = ""
                .KojinSonekiKeisansho1.UriageGenka = ""
                .KojinSonekiKeisansho1.Kamoku_Uriage = ""
                .KojinSonekiKeisansho1.Kamoku_Kansei = ""
                .KojinSonekiKeisansho1.Kamoku_Kengyou = ""
                .KojinSonekiKeisansho1.KanseiSouRiekiSon = ""
                .KojinSonekiKeisansho1.KengyouSouRiekiSon = ""
                .KojinSonekiKeisansho1.UriageSouRiekiSon = ""
                .KojinSonekiKeisansho1.Kyuuryou = ""
                .KojinSonekiKeisansho1.Taisyokukin = ""
                .KojinSonekiKeisansho1.HouteiHukuri = ""
                .KojinSonekiKeisansho1.HukuriKousei = ""
                .KojinSonekiKeisansho1.Syuuzeniji = ""
                .KojinSonekiKeisansho1.Jimuyouhin = ""
                .KojinSonekiKeisansho1.TuushinKoutuu = ""
                .KojinSonekiKeisansho1.Kounetuhi = ""
                .KojinSonekiKeisansho1.KoukokuSenden = ""
                .KojinSonekiKeisansho1.Kousaihi = ""
                .KojinSonekiKeisansho1.Kihukin = ""
                .KojinSonekiKeisansho1.TidaiYatin = ""
                .KojinSonekiKeisansho1.GenkaSyoukyaku = ""
                .KojinSonekiKeisansho1.Sozeikouka = ""
                .KojinSonekiKeisansho1.Hokenryou = ""
                ' HanbaiKanri_Kamoku1 to 7 and HanbaiKanri_Gaku1 to 7 are blanked as pairs with
                ' the same index, matching how the corporate form pairs its Kamoku names with Gaku
                ' amounts.
                .KojinSonekiKeisansho1.HanbaiKanri_Kamoku1 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Kamoku2 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Kamoku3 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Kamoku4 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Kamoku5 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Kamoku6 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Kamoku7 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Gaku1 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Gaku2 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Gaku3 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Gaku4 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Gaku5 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Gaku6 = ""
                .KojinSonekiKeisansho1.HanbaiKanri_Gaku7 = ""
                .KojinSonekiKeisansho1.Zappi = ""
                .KojinSonekiKeisansho1.HanbaiKanri = ""
                .KojinSonekiKeisansho1.EigyouRiekiSon = ""
                .KojinSonekiKeisansho1.Kamoku_Eigyou = ""
            End With

            ' The counter has already moved, so this call fills the entry just added rather than
            ' an earlier page.
            SetData個人_損益計算書1()

        Catch oExcept As System.Exception
            ' Any exception raised while adding or filling the page goes to the caller unchanged
            ' in type, after the Finally block has dropped CS.
            Throw oExcept
        Finally
            CS = Nothing
        End Try

    End Sub
#End Region


End Class
