' Builds the portrait print pages for the two sheets of a corporate balance sheet and appends them
' to the shared PrintDataTate array, advancing the shared counter intPageNumberTate. Each GetData
' routine adds one element, stamps it with its report type and the report file name looked up for
' that type, blanks every text field, and then calls the matching SetData routine, which fills
' that same element from sections of ShinsaData. GetData must run first, because SetData writes to
' whatever element intPageNumberTate points at and does not add a page itself.
Imports System.Data.SqlServerCe
Imports Shinsa16CalcLib.Ver10

Partial Public Class ChouhyouPrintOut

    '診査データ

    '縦帳票--------------------------------------------------------------------------
    'ページカウント

    '印刷データ配列

    Private Sub GetData法人_貸借対照表1()
        ' Used only to look up the report file name for this page's report type; the Finally block
        ' drops the reference.
        Dim cs As New ChouhyouStruct
        Try
            ' The counter grows before the ReDim so that the new page becomes the last element;
            ' for example, a counter of 3 becomes 4, the upper bound becomes 4, elements 0 to 3
            ' keep their pages through Preserve, and element 4 is the page filled below.
            intPageNumberTate += 1
            ReDim Preserve PrintDataTate(intPageNumberTate)
            ' False marks the page as portrait, matching the vertical-sheet array it is stored in.
            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_HoujinTaishakuTaishouHyou1
            ' The file name is derived from the type set on the previous line, so these two lines
            ' must stay in this order.
            PrintDataTate(intPageNumberTate).ReportFileName = cs.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)
            With PrintDataTate(intPageNumberTate).HoujinTaishakuTaishouHyou1
                ' Every field starts as an empty string, so a section that SetData skips because
                ' its ShinsaCode is not above zero prints blank instead of leaving the field
                ' unset.
                .TextDate = ""
                .Kaisyamei = ""
                .Genkinyokin = ""
                .UketoriTegata = ""
                .Misyuukin = ""
                .Urikakekin = ""
                .Yuukasyouken = ""
                .Shisyutukin = ""
                .Zairyou = ""
                .Kasituke = ""
                .Maebarai = ""
                .Kurinobe = ""
                .Ryuudou_Kamoku1 = ""
                .Ryuudou_Kamoku2 = ""
                .Ryuudou_Kamoku3 = ""
                .Ryuudou_Kamoku4 = ""
                .Ryuudou_Kamoku5 = ""
                .Ryuudou_Kamoku6 = ""
                .Ryuudou_Kamoku7 = ""
                .Ryuudou_Kamoku8 = ""
                .Ryuudou_Kamoku9 = ""
                .Ryuudou_Kamoku10 = ""
                .Ryuudou_Kamoku11 = ""
                .Ryuudou_Gaku1 = ""
                .Ryuudou_Gaku2 = ""
                .Ryuudou_Gaku3 = ""
                .Ryuudou_Gaku4 = ""
                .Ryuudou_Gaku5 = ""
                .Ryuudou_Gaku6 = ""
                .Ryuudou_Gaku7 = ""
                .Ryuudou_Gaku8 = ""
                .Ryuudou_Gaku9 = ""
                .Ryuudou_Gaku10 = ""
                .Ryuudou_Gaku11 = ""
                .Ryuudou_Sonota = ""
                .Ryuudou_Kashidaore = ""
                .RyuudouShisan = ""
                .Tatemono = ""
                .TatemonoSyoukyaku = ""
                .TatemonoKei = ""
                .Kikai = ""
                .KikaiSyoukyaku = ""
                .KikaiKei = ""
                .Kougu = ""
                .KouguSyoukyaku = ""
                .KouguKei = ""
                .Toti = ""
                .LeaseShisan = ""
                .LeaseGenkashokyaku = ""
                .LeaseShisanKei = ""
                .KensetuKari = ""
                .SonotaYuukei = ""
                .SonotaSyoukyaku = ""
                .SonotaYuukeiKei = ""
                .YuukeiKoteiShisan = ""
            End With
            ' Fills the page just added, relying on intPageNumberTate still pointing at it.
            SetData法人_貸借対照表1()
        Catch ex As Exception
            ' Exceptions go on to the caller, and the page already added stays in the array with
            ' whatever fields were set before the failure.
            Throw ex
        Finally
            cs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Copies values from ShinsaData into the current page in two independent blocks: the header
    ''' (date and company name) when ShinsaTouroku has a ShinsaCode above zero, and the asset rows
    ''' when TaisyakuShisan does. Either block can be skipped, which leaves the blanks set by
    ''' GetData法人_貸借対照表1.
    ''' </summary>
    Private Sub SetData法人_貸借対照表1()
        Dim cs As New ChouhyouStruct
        Try
            Dim w As BsCommon.WAREKI
            With PrintDataTate(intPageNumberTate)
                If ShinsaData.ShinsaTouroku.ShinsaCode > 0 Then
                    With .HoujinTaishakuTaishouHyou1
                        w = New BsCommon.WAREKI()
                        ' The date comes from SyuuryouDate in KeieiKiboJoukyou when that section
                        ' has a ShinsaCode above zero, and otherwise falls back to KessanDate in
                        ' ShinsaTouroku; the two calls pass different second arguments to
                        ' Set年月日空対応.
                        If ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                            .TextDate = Set年月日空対応(ShinsaData.KeieiKiboJoukyou.SyuuryouDate, False)
                        Else
                            .TextDate = Set年月日空対応(ShinsaData.ShinsaTouroku.KessanDate, True)
                        End If
                        .Kaisyamei = ShinsaData.ShinsaTouroku.Syougou
                    End With
                End If

                If ShinsaData.TaisyakuShisan.ShinsaCode > 0 Then
                    With .HoujinTaishakuTaishouHyou1
                        ' Every amount in this block passes through KanmaNum with True before it
                        ' is stored as text, while the item names (the Kamoku fields) are copied
                        ' unchanged.
                        .Genkinyokin = KanmaNum(ShinsaData.TaisyakuShisan.GenkinYokin, True)
                        .UketoriTegata = KanmaNum(ShinsaData.TaisyakuShisan.UketoriTegata, True)
                        .Misyuukin = KanmaNum(ShinsaData.TaisyakuShisan.Misyuukin, True)
                        .Urikakekin = KanmaNum(ShinsaData.TaisyakuShisan.UrikakeKin, True)
                        .Yuukasyouken = KanmaNum(ShinsaData.TaisyakuShisan.Yuukasyouken, True)
                        .Shisyutukin = KanmaNum(ShinsaData.TaisyakuShisan.Shisyutukin, True)
                        .Zairyou = KanmaNum(ShinsaData.TaisyakuShisan.Zairyou, True)
                        .Kasituke = KanmaNum(ShinsaData.TaisyakuShisan.Kasituke, True)
                        .Maebarai = KanmaNum(ShinsaData.TaisyakuShisan.Maebarai, True)
                        .Kurinobe = KanmaNum(ShinsaData.TaisyakuShisan.Kurinobe, True)
                        ' The item slots are not copied in order: printed slots 1 to 4 take source
                        ' items 11 to 14, and slots 5 to 11 take source items 1 to 7, so source
                        ' items 8 to 10 are not used by this page.
                        .Ryuudou_Kamoku1 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku11
                        .Ryuudou_Kamoku2 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku12
                        .Ryuudou_Kamoku3 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku13
                        .Ryuudou_Kamoku4 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku14
                        .Ryuudou_Kamoku5 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku1
                        .Ryuudou_Kamoku6 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku2
                        .Ryuudou_Kamoku7 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku3
                        .Ryuudou_Kamoku8 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku4
                        .Ryuudou_Kamoku9 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku5
                        .Ryuudou_Kamoku10 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku6
                        .Ryuudou_Kamoku11 = ShinsaData.TaisyakuShisan.Ryuudou_Kamoku7
                        ' Amounts follow the same reordering as the item names above, so each
                        ' printed name stays beside its own amount: Gaku1 to Gaku4 take
                        ' Ryuudou_Gaku11 to Ryuudou_Gaku14, and Gaku5 to Gaku11 take Ryuudou_Gaku1
                        ' to Ryuudou_Gaku7.
                        .Ryuudou_Gaku1 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku11, True)
                        .Ryuudou_Gaku2 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku12, True)
                        .Ryuudou_Gaku3 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku13, True)
                        .Ryuudou_Gaku4 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku14, True)
                        .Ryuudou_Gaku5 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku1, True)
                        .Ryuudou_Gaku6 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku2, True)
                        .Ryuudou_Gaku7 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku3, True)
                        .Ryuudou_Gaku8 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku4, True)
                        .Ryuudou_Gaku9 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku5, True)
                        .Ryuudou_Gaku10 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku6, True)
                        .Ryuudou_Gaku11 = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Gaku7, True)
                        .Ryuudou_Sonota = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Sonota, True)
                        .Ryuudou_Kashidaore = KanmaNum(ShinsaData.TaisyakuShisan.Ryuudou_Kashidaore, True)
                        .RyuudouShisan = KanmaNum(ShinsaData.TaisyakuShisan.RyuudouShisan, True)
                        ' Each fixed-asset group carries three values, the base, the Syoukyaku
                        ' value and the Kei value, and each is copied as stored, with no
                        ' arithmetic done here.
                        .Tatemono = KanmaNum(ShinsaData.TaisyakuShisan.Tatemono, True)
                        .TatemonoSyoukyaku = KanmaNum(ShinsaData.TaisyakuShisan.TatemonoSyoukyaku, True)
                        .TatemonoKei = KanmaNum(ShinsaData.TaisyakuShisan.TatemonoKei, True)
                        .Kikai = KanmaNum(ShinsaData.TaisyakuShisan.Kikai, True)
                        .KikaiSyoukyaku = KanmaNum(ShinsaData.TaisyakuShisan.KikaiSyoukyaku, True)
                        .KikaiKei = KanmaNum(ShinsaData.TaisyakuShisan.KikaiKei, True)
                        .Kougu = KanmaNum(ShinsaData.TaisyakuShisan.Kougu, True)
                        .KouguSyoukyaku = KanmaNum(ShinsaData.TaisyakuShisan.KouguSyoukyaku, True)
                        .KouguKei = KanmaNum(ShinsaData.TaisyakuShisan.KouguKei, True)
                        .Toti = KanmaNum(ShinsaData.TaisyakuShisan.Toti, True)
                        ' The lease fields read differently named source fields: LeaseShisan comes
                        ' from Kokei_LeaseShisan and LeaseGenkashokyaku from
                        ' GenkaShokyakuRuikeigaku.
                        .LeaseShisan = KanmaNum(ShinsaData.TaisyakuShisan.Kokei_LeaseShisan, True)
                        .LeaseGenkashokyaku = KanmaNum(ShinsaData.TaisyakuShisan.GenkaShokyakuRuikeigaku, True)
                        .LeaseShisanKei = KanmaNum(ShinsaData.TaisyakuShisan.LeaseShisanKei, True)
                        .KensetuKari = KanmaNum(ShinsaData.TaisyakuShisan.KensetuKari, True)
                        .SonotaYuukei = KanmaNum(ShinsaData.TaisyakuShisan.SonotaYuukei, True)
                        .SonotaSyoukyaku = KanmaNum(ShinsaData.TaisyakuShisan.SonotaSyoukyaku, True)
                        .SonotaYuukeiKei = KanmaNum(ShinsaData.TaisyakuShisan.SonotaYuukeiKei, True)
                        .YuukeiKoteiShisan = KanmaNum(ShinsaData.TaisyakuShisan.YuukeiKoteiShisan, True)
                    End With
                End If
            End With
        Catch ex As Exception
            Throw ex
        Finally
            cs = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Follows the same page-building steps as GetData法人_貸借対照表1, but for the second sheet, whose
    ''' fields live in HoujinTaishakuTaishouHyou2.
    ''' </summary>
    Private Sub GetData法人_貸借対照表2()
        Dim cs As New ChouhyouStruct
        Try
            intPageNumberTate += 1
            ' Adds one more element, so sheet 2 lands directly after whatever page was last added,
            ' not necessarily after sheet 1.
            ReDim Preserve PrintDataTate(intPageNumberTate)
            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_HoujinTaishakuTaishouHyou2
            PrintDataTate(intPageNumberTate).ReportFileName = cs.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)
            With PrintDataTate(intPageNumberTate).HoujinTaishakuTaishouHyou2
                ' Blanks every sheet-2 field before SetData法人_貸借対照表2 runs, so fields it leaves
                ' alone print empty.
                .Tokkyo = ""
                .Syakuti = ""
                .Noren = ""
                .LeaseShisan = ""
                .Mukei_Kamoku1 = ""
                .Mukei_Kamoku2 = ""
                .Mukei_Kamoku3 = ""
                .Mukei_Gaku1 = ""
                .Mukei_Gaku2 = ""
                .Mukei_Gaku3 = ""
                .Mukei_Sonota = ""
                .MukeiKoteiShisan = ""
                .ToushiYuukasyouken = ""
                .KankeiKaisya = ""
                .Kashitukekin = ""
                .Saiken = ""
                .TyoukiMaebarai = ""
                .Sonota_Kurinobe = ""
                .Sonota_Kamoku1 = ""
                .Sonota_Kamoku2 = ""
                .Sonota_Kamoku3 = ""
                .Sonota_Kamoku4 = ""
                .Sonota_Kamoku5 = ""
                .Sonota_Kamoku6 = ""
                .Sonota_Kamoku7 = ""
                .Sonota_Gaku1 = ""
                .Sonota_Gaku2 = ""
                .Sonota_Gaku3 = ""
                .Sonota_Gaku4 = ""
                .Sonota_Gaku5 = ""
                .Sonota_Gaku6 = ""
                .Sonota_Gaku7 = ""
                .Sonota_Sonota = ""
                .Sonota_Kashidaore = ""
                .SonotaShisan = ""
                .KoteiShisan = ""
                .Sourituhi = ""
                .Kaigyouhi = ""
                .KabushikiKouhu = ""
                .SyasaiHakkou = ""
                .Kaihatuhi = ""
                .KurinobeShisan = ""
                .Shisan = ""
            End With
            ' Fills the element just added, again relying on intPageNumberTate pointing at it.
            SetData法人_貸借対照表2()
        Catch ex As Exception
            Throw ex
        Finally
            cs = Nothing
        End Try
    End Sub

End Class
