' Copies figures from ShinsaData into the vertical print buffer PrintDataTate for the 法人貸借対照表
' report pages 2 to 4. Each GetData method appends a new portrait page: it advances
' intPageNumberTate, grows PrintDataTate with ReDim Preserve, sets the page type and report file
' name, blanks every field of that page and then calls the matching SetData method. The SetData
' methods write into the entry at the current intPageNumberTate, so they must run only after that
' entry exists and has been typed. They copy only when the source section's ShinsaCode is above
' zero. Amounts pass through KanmaNum(..., True), item-name fields are copied as plain text, and
' subtotal and total fields are taken from the source as stored rather than summed here.
Option Strict Off
Option Explicit On

Imports Shinsa10CalcLib.Shinsa10CalcClass

Partial Public Class ChouhyouPrintOut
    

#Region "法人貸借対照表"
    ''' <summary>
    ''' 法人貸借対照表２
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData法人_貸借対照表2()
        ' Created but never read in this method; the Finally block only releases it.
        Dim sdList As New ChouhyouStruct

        Try

            Dim Index As Integer

            ' Uses the current last page rather than appending one. The caller must already have
            ' advanced intPageNumberTate and allocated and typed that slot, as GetData法人_貸借対照表3
            ' does before calling SetData法人_貸借対照表3; otherwise these writes land on whatever page
            ' was last added.
            Index = intPageNumberTate

            ' A ShinsaCode of zero or below means there is no asset-side data to print. In that
            ' case every field on the page is left exactly as it was before this call.
            If ShinsaData.TaisyakuShisan.ShinsaCode > 0 Then

                ' Every amount field on this page is passed through KanmaNum with True before
                ' being stored in the page's field.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Tokkyo = KanmaNum(ShinsaData.TaisyakuShisan.Tokkyo, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Syakuti = KanmaNum(ShinsaData.TaisyakuShisan.Syakuti, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Noren = KanmaNum(ShinsaData.TaisyakuShisan.Noren, True)
                ' The source name carries a Mukei_ prefix that the page field drops. Keep this
                ' pairing if either structure is renamed.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.LeaseShisan = KanmaNum(ShinsaData.TaisyakuShisan.Mukei_LeaseShisan, True)

                ' The three item-name slots and their amounts stay paired by number: Mukei_Kamoku1
                ' goes with Mukei_Gaku1, and so on up to 3. Names are copied as text without
                ' formatting.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Mukei_Kamoku1 = ShinsaData.TaisyakuShisan.Mukei_Kamoku1
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Mukei_Kamoku2 = ShinsaData.TaisyakuShisan.Mukei_Kamoku2
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Mukei_Kamoku3 = ShinsaData.TaisyakuShisan.Mukei_Kamoku3
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Mukei_Gaku1 = KanmaNum(ShinsaData.TaisyakuShisan.Mukei_Gaku1, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Mukei_Gaku2 = KanmaNum(ShinsaData.TaisyakuShisan.Mukei_Gaku2, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Mukei_Gaku3 = KanmaNum(ShinsaData.TaisyakuShisan.Mukei_Gaku3, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Mukei_Sonota = KanmaNum(ShinsaData.TaisyakuShisan.Mukei_Sonota, True)
                ' MukeiKoteiShisan is copied from the source as a stored subtotal. It is not
                ' recomputed from the lines above, so a wrong source value prints as is.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.MukeiKoteiShisan = KanmaNum(ShinsaData.TaisyakuShisan.MukeiKoteiShisan, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.ToushiYuukasyouken = KanmaNum(ShinsaData.TaisyakuShisan.ToushiYuukasyouken, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.KankeiKaisya = KanmaNum(ShinsaData.TaisyakuShisan.KankeiKaisya, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Kashitukekin = KanmaNum(ShinsaData.TaisyakuShisan.Kashitukekin, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Saiken = KanmaNum(ShinsaData.TaisyakuShisan.Saiken, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.TyoukiMaebarai = KanmaNum(ShinsaData.TaisyakuShisan.TyoukiMaebarai, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Kurinobe = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Kurinobe, True)
                ' The seven Sonota item names pair with Sonota_Gaku1 to Sonota_Gaku7 by the same
                ' number, mirroring the three-slot Mukei block above.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Kamoku1 = ShinsaData.TaisyakuShisan.Sonota_Kamoku1
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Kamoku2 = ShinsaData.TaisyakuShisan.Sonota_Kamoku2
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Kamoku3 = ShinsaData.TaisyakuShisan.Sonota_Kamoku3
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Kamoku4 = ShinsaData.TaisyakuShisan.Sonota_Kamoku4
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Kamoku5 = ShinsaData.TaisyakuShisan.Sonota_Kamoku5
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Kamoku6 = ShinsaData.TaisyakuShisan.Sonota_Kamoku6
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Kamoku7 = ShinsaData.TaisyakuShisan.Sonota_Kamoku7
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Gaku1 = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Gaku1, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Gaku2 = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Gaku2, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Gaku3 = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Gaku3, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Gaku4 = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Gaku4, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Gaku5 = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Gaku5, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Gaku6 = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Gaku6, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Gaku7 = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Gaku7, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Sonota = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Sonota, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sonota_Kashidaore = KanmaNum(ShinsaData.TaisyakuShisan.Sonota_Kashidaore, True)
                ' SonotaShisan, KoteiShisan, KurinobeShisan and Shisan are subtotals and totals
                ' taken from the source, not sums built here.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.SonotaShisan = KanmaNum(ShinsaData.TaisyakuShisan.SonotaShisan, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.KoteiShisan = KanmaNum(ShinsaData.TaisyakuShisan.KoteiShisan, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Sourituhi = KanmaNum(ShinsaData.TaisyakuShisan.Sourituhi, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Kaigyouhi = KanmaNum(ShinsaData.TaisyakuShisan.Kaigyouhi, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.KabushikiKouhu = KanmaNum(ShinsaData.TaisyakuShisan.KabushikiKouhu, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.SyasaiHakkou = KanmaNum(ShinsaData.TaisyakuShisan.SyasaiHakkou, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Kaihatuhi = KanmaNum(ShinsaData.TaisyakuShisan.Kaihatuhi, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.KurinobeShisan = KanmaNum(ShinsaData.TaisyakuShisan.KurinobeShisan, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou2.Shisan = KanmaNum(ShinsaData.TaisyakuShisan.Shisan, True)

            End If

        Catch ex As Exception
            ' Rethrows the caught exception to the caller, so a failure such as an index beyond
            ' PrintDataTate's bound still stops the print run.
            Throw ex
        Finally
            sdList = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Appends the third page, the one whose SetData step reads ShinsaData.TaisyakuHusaiJunshisan.
    ''' It must be called after earlier pages have set intPageNumberTate, because it builds on that
    ''' count.
    ''' </summary>
    Private Sub GetData法人_貸借対照表3()

        ' Needed here to map the page type to its report file name.
        Dim sdList As New ChouhyouStruct

        Try

            ' Moves to a new page index. For example, if pages 0 to 2 exist (intPageNumberTate =
            ' 2), the new page becomes index 3.
            intPageNumberTate = intPageNumberTate + 1

            ' Grows the array so its upper bound equals the new index while keeping the earlier
            ' pages. In the example above, it grows from 3 to 4 elements.
            ReDim Preserve PrintDataTate(intPageNumberTate)

            With PrintDataTate(intPageNumberTate)
                ' Pages built here are portrait.
                .Landscape = False
                .IntChouhyouType = ChouhyouStruct.ChouhyouType.C_HoujinTaishakuTaishouHyou3
                ' The report file name is derived from the page type just set, so the type must be
                ' assigned before this line.
                .ReportFileName = sdList.GetChouhyouTypeToReportFileName(.IntChouhyouType)
            End With


            ' Every field is first set to an empty string. If SetData法人_貸借対照表3 skips filling
            ' because ShinsaCode is not positive, the page prints blanks rather than whatever the
            ' new array element held.
            With PrintDataTate(intPageNumberTate)

                .HoujinTaishakuTaishouHyou3.ShiharaiTegata = ""
                .HoujinTaishakuTaishouHyou3.KoujiMibarai = ""
                .HoujinTaishakuTaishouHyou3.kaikakekin = ""
                .HoujinTaishakuTaishouHyou3.Kariire = ""
                .HoujinTaishakuTaishouHyou3.RyudoLeaseSaimu = ""
                .HoujinTaishakuTaishouHyou3.Mibaraikin = ""
                .HoujinTaishakuTaishouHyou3.MibaraiShouhizei = ""
                .HoujinTaishakuTaishouHyou3.MibaraiHiyou = ""
                .HoujinTaishakuTaishouHyou3.MibaraiHoujinzei = ""
                .HoujinTaishakuTaishouHyou3.KurinobeHusai = ""
                .HoujinTaishakuTaishouHyou3.MiseiUkeire = ""
                .HoujinTaishakuTaishouHyou3.Azukari = ""
                .HoujinTaishakuTaishouHyou3.MaeukeSyuueki = ""
                .HoujinTaishakuTaishouHyou3.HikiatekinMei = ""
                .HoujinTaishakuTaishouHyou3.Hikiatekin = ""

                ' Ten item-name slots and ten amount slots for the first liability group, each
                ' cleared here and refilled in SetData法人_貸借対照表3.
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku1 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku2 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku3 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku4 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku5 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku6 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku7 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku8 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku9 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku10 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku1 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku2 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku3 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku4 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku5 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku6 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku7 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku8 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku9 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku10 = ""
                .HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Sonota = ""
                ' Clears the subtotal and total fields too, so an unfilled page shows no stale
                ' total.
                .HoujinTaishakuTaishouHyou3.RyuudouHusai = ""
                .HoujinTaishakuTaishouHyou3.Syasai = ""
                .HoujinTaishakuTaishouHyou3.TyoukiKariire = ""
                .HoujinTaishakuTaishouHyou3.KoteiLeaseSaimu = ""
                .HoujinTaishakuTaishouHyou3.Kotei_KurinobeHusai = ""
                .HoujinTaishakuTaishouHyou3.Kotei_HikiatekinMei = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Hikiatekin = ""
                .HoujinTaishakuTaishouHyou3.HunoNoren = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Kamoku1 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Kamoku2 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Kamoku3 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Kamoku4 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Kamoku5 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Gaku1 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Gaku2 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Gaku3 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Gaku4 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Gaku5 = ""
                .HoujinTaishakuTaishouHyou3.Kotei_Sonota = ""
                .HoujinTaishakuTaishouHyou3.KoteiHusai = ""
                .HoujinTaishakuTaishouHyou3.Husai = ""


            End With


            '負債・純資産の部
            Call SetData法人_貸借対照表3()

        Catch ex As Exception
            Throw ex
        Finally
            ' Releases the helper used only to look up the report file name.
            sdList = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Writes the liability figures into the page at the current intPageNumberTate. It expects
    ''' GetData法人_貸借対照表3 to have allocated, typed and blanked that page first.
    ''' </summary>
    Private Sub SetData法人_貸借対照表3()

        ' Not used inside this method.
        Dim sdList As New ChouhyouStruct

        Try

            Dim Index As Integer

            ' Targets the last page, the one GetData法人_貸借対照表3 has just appended.
            Index = intPageNumberTate

            ' When ShinsaCode is zero or below, the page keeps the empty strings set by
            ' GetData法人_貸借対照表3.
            If ShinsaData.TaisyakuHusaiJunshisan.ShinsaCode > 0 Then

                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.ShiharaiTegata = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.ShiharaiTegata, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.KoujiMibarai = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.KoujiMibarai, True)
                ' The source spells this field KaikakeKin while the page field is kaikakekin. VB
                ' names are case-insensitive, so only the pairing matters.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.kaikakekin = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.KaikakeKin, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kariire = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kariire, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.RyudoLeaseSaimu = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryudo_LeaseSaimu, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Mibaraikin = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Mibaraikin, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.MibaraiShouhizei = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.MibaraiShouhizei, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.MibaraiHiyou = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.MibaraiHiyou, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.MibaraiHoujinzei = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.MibaraiHoujinzei, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.KurinobeHusai = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.KurinobeHusai, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.MiseiUkeire = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.MiseiUkeire, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Azukari = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Azukari, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.MaeukeSyuueki = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.MaeukeSyuueki, True)
                ' The provision name is copied as text; its amount on the next line goes through
                ' KanmaNum.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.HikiatekinMei = ShinsaData.TaisyakuHusaiJunshisan.HikiatekinMei
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Hikiatekin = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Hikiatekin, True)

                ' The numbering is shifted here. Page slot 1 takes source item 11, and page slots
                ' 2 to 10 take source items 1 to 9. Source item 10 is not read, and the amounts
                ' below follow the same shift.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku1 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku11
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku2 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku1
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku3 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku2
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku4 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku3
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku5 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku4
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku6 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku5
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku7 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku6
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku8 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku7
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku9 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku8
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku10 = ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Kamoku9
                ' The amount slots use the same shift as the names above: page Gaku1 comes from
                ' source Gaku11, and page Gaku2 to Gaku10 come from source Gaku1 to Gaku9. This
                ' keeps each amount next to its name.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku1 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku11, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku2 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku1, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku3 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku2, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku4 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku3, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku5 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku4, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku6 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku5, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku7 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku6, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku8 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku7, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku9 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku8, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku10 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Gaku9, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Sonota = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Ryuudou_Sonota, True)
                ' RyuudouHusai is the stored subtotal from the source, not the sum of the lines
                ' above.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.RyuudouHusai = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.RyuudouHusai, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Syasai = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Syasai, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.TyoukiKariire = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.TyoukiKariire, True)
                ' The source names carry a Kotei_ prefix on the lease field, while the page field
                ' is KoteiLeaseSaimu.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.KoteiLeaseSaimu = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kotei_LeaseSaimu, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_KurinobeHusai = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kotei_KurinobeHusai, True)
                ' The name of the long-term provision is copied as text; its amount on the next
                ' line is formatted.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_HikiatekinMei = ShinsaData.TaisyakuHusaiJunshisan.Kotei_HikiatekinMei
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Hikiatekin = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kotei_Hikiatekin, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.HunoNoren = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.HunoNoren, True)
                ' Five long-term item names pair with Kotei_Gaku1 to Kotei_Gaku5 by the same
                ' number, with no shift, unlike the ten-slot group above.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Kamoku1 = ShinsaData.TaisyakuHusaiJunshisan.Kotei_Kamoku1
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Kamoku2 = ShinsaData.TaisyakuHusaiJunshisan.Kotei_Kamoku2
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Kamoku3 = ShinsaData.TaisyakuHusaiJunshisan.Kotei_Kamoku3
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Kamoku4 = ShinsaData.TaisyakuHusaiJunshisan.Kotei_Kamoku4
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Kamoku5 = ShinsaData.TaisyakuHusaiJunshisan.Kotei_Kamoku5
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Gaku1 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kotei_Gaku1, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Gaku2 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kotei_Gaku2, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Gaku3 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kotei_Gaku3, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Gaku4 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kotei_Gaku4, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Gaku5 = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kotei_Gaku5, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Kotei_Sonota = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Kotei_Sonota, True)
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.KoteiHusai = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.KoteiHusai, True)
                ' Husai is taken from the source total as stored.
                PrintDataTate(Index).HoujinTaishakuTaishouHyou3.Husai = KanmaNum(ShinsaData.TaisyakuHusaiJunshisan.Husai, True)

            End If

        Catch ex As Exception
            ' Passes any failure in the copying up to the caller.
            Throw ex
        Finally
            sdList = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Appends the fourth page using the same sequence as GetData法人_貸借対照表3: advance the index, grow
    ''' the array, set the type and file name, blank the fields, then fill them.
    ''' </summary>
    Private Sub GetData法人_貸借対照表4()
        Dim sdList As New ChouhyouStruct

        Try

            ' Adds one more page after the one GetData法人_貸借対照表3 created when both run in sequence.
            ' The order of these calls sets the page order in PrintDataTate.
            intPageNumberTate = intPageNumberTate + 1

            ' Keeps the earlier pages while making room for the new last index.
            ReDim Preserve PrintDataTate(intPageNumberTate)

            With PrintDataTate(intPageNumberTate)
                .Landscape = False
                .IntChouhyouType = ChouhyouStruct.ChouhyouType.C_HoujinTaishakuTaishouHyou4
                ' The file name depends on the type set on the line above, so that assignment must
                ' stay first.
                .ReportFileName = sdList.GetChouhyouTypeToReportFileName(.IntChouhyouType)
            End With


            ' Blanks every field so the page prints empty values if SetData法人_貸借対照表4 leaves them
            ' unfilled.
            With PrintDataTate(intPageNumberTate)


                .HoujinTaishakuTaishouHyou4.Shihonkin = ""
                .HoujinTaishakuTaishouHyou4.ShinkabuSyouko = ""
                .HoujinTaishakuTaishouHyou4.ShihonJunbi = ""
                .HoujinTaishakuTaishouHyou4.SonotaJouyo = ""
                .HoujinTaishakuTaishouHyou4.ShihonJouyo = ""
                .HoujinTaishakuTaishouHyou4.RiekiJunbi = ""
                ' JunbikinMei and TumitatekinMei are name fields, each followed by its amount
                ' field. They are blanked the same way as the amounts.
                .HoujinTaishakuTaishouHyou4.JunbikinMei = ""
                .HoujinTaishakuTaishouHyou4.Junbikin = ""
                .HoujinTaishakuTaishouHyou4.TumitatekinMei = ""
                .HoujinTaishakuTaishouHyou4.Tumitatekin = ""
                .HoujinTaishakuTaishouHyou4.KurikoshiJouyo = ""
                .HoujinTaishakuTaishouHyou4.RiekiJouyo = ""
                .HoujinTaishakuTaishouHyou4.JikoKabushiki = ""
                .HoujinTaishakuTaishouHyou4.JikoKabuSyouko = ""
                .HoujinTaishakuTaishouHyou4.KabunushiShihon = ""
                .HoujinTaishakuTaishouHyou4.SonotaSagaku = ""
                .HoujinTaishakuTaishouHyou4.Hedge = ""
                .HoujinTaishakuTaishouHyou4.TotiSagaku = ""
                .HoujinTaishakuTaishouHyou4.HyoukaKansanSagaku = ""
                .HoujinTaishakuTaishouHyou4.ShinkabuYoyaku = ""
                .HoujinTaishakuTaishouHyou4.JunShisan = ""
                ' The two closing totals are blanked as well, so no value from elsewhere can show
                ' on an unfilled page.
                .HoujinTaishakuTaishouHyou4.HusaiJunshisan = ""


            End With

            '純資産の部
            Call SetData法人_貸借対照表4()

        Catch ex As Exception
            ' Rethrows so the caller sees a failure in building or filling this page.
            Throw ex
        Finally
            ' Releases the helper used for the file-name lookup.
            sdList = Nothing
        End Try

    End Sub


#End Region

End Class
