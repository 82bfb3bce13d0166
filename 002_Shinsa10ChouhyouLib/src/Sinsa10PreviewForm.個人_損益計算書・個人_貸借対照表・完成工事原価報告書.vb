' Copies the stored values for one preview page into the named text fields of PrintControl1, for
' two parts of a 個人_損益計算書, two parts of a 個人_貸借対照表 and one 完成工事原価報告書. Each method reads the form's
' intPageNumber once, picks that page's entry from PrintData, and passes each property of one part
' to SetText under a key string equal to the property name. The form must set intPageNumber and
' fill PrintData before any of these run; none of them checks which part the page holds. Option
' Strict On makes any implicit narrowing from a property type to SetText's parameter a compile
' error.
Option Strict On

Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

#Region "報告書に出力"
    ''' <summary>
    ''' Fills the first half of the 個人_損益計算書 from PrintData(page).KojinSonekiKeisansho1: the period
    ''' and name header, sales, cost lines, gross-profit lines, the selling and admin expense block
    ''' and the operating result. Nothing is computed here; every total is printed exactly as stored
    ''' in the part.
    ''' </summary>
    Private Sub SetRep個人_損益計算書1()
        ' There is no recovery in this block; the Catch only passes an exception back to the
        ' caller.
        Try
            With PrintControl1

                ' The page number is read once, so every field in this call comes from the same
                ' PrintData entry. For example, if intPageNumber is 3, all reads below use
                ' PrintData(3).KojinSonekiKeisansho1. If that part is Nothing, the first member
                ' access throws and no field is set.
                Dim tmpPageNum As Integer = intPageNumber

                ' The date and name keys come first; KaishiDate and SyuuryouDate are also set by
                ' SetRep完成工事原価報告書, but there from the KanseiKoujiGenkaHoukoku part.
                .SetText("KaishiDate", PrintData(tmpPageNum).KojinSonekiKeisansho1.KaishiDate)
                .SetText("SyuuryouDate", PrintData(tmpPageNum).KojinSonekiKeisansho1.SyuuryouDate)
                .SetText("Syougou", PrintData(tmpPageNum).KojinSonekiKeisansho1.Syougou)


                ' Sales figures are followed by their totals in the same order the cost block uses
                ' below, so KanseiKoujiGenka pairs with KanseiKouji and KengyouUriageGenka with
                ' KengyouUriage by position, not by any check in this code.
                .SetText("KanseiKouji", PrintData(tmpPageNum).KojinSonekiKeisansho1.KanseiKouji)
                .SetText("KengyouUriage", PrintData(tmpPageNum).KojinSonekiKeisansho1.KengyouUriage)
                .SetText("Uriagedaka", PrintData(tmpPageNum).KojinSonekiKeisansho1.Uriagedaka)

                .SetText("Zairyouhi", PrintData(tmpPageNum).KojinSonekiKeisansho1.Zairyouhi)
                .SetText("Roumuhi", PrintData(tmpPageNum).KojinSonekiKeisansho1.Roumuhi)
                .SetText("RoumuGaityuuhi", PrintData(tmpPageNum).KojinSonekiKeisansho1.RoumuGaityuuhi)
                .SetText("Gaityuuhi", PrintData(tmpPageNum).KojinSonekiKeisansho1.Gaityuuhi)
                .SetText("Keihi", PrintData(tmpPageNum).KojinSonekiKeisansho1.Keihi)
                .SetText("KanseiKoujiGenka", PrintData(tmpPageNum).KojinSonekiKeisansho1.KanseiKoujiGenka)
                .SetText("KengyouUriageGenka", PrintData(tmpPageNum).KojinSonekiKeisansho1.KengyouUriageGenka)
                .SetText("UriageGenka", PrintData(tmpPageNum).KojinSonekiKeisansho1.UriageGenka)

                ' These Kamoku_ keys carry text, not amounts: they are passed to SetText just like
                ' the numeric fields, because SetText takes the value as stored.
                .SetText("Kamoku_Uriage", PrintData(tmpPageNum).KojinSonekiKeisansho1.Kamoku_Uriage)
                .SetText("Kamoku_Kansei", PrintData(tmpPageNum).KojinSonekiKeisansho1.Kamoku_Kansei)
                .SetText("Kamoku_Kengyou", PrintData(tmpPageNum).KojinSonekiKeisansho1.Kamoku_Kengyou)

                ' The three gross-profit fields are printed as stored; they are not derived here
                ' from the sales and cost values set above, so a change to those values must also
                ' update these in the data.
                .SetText("KanseiSouRiekiSon", PrintData(tmpPageNum).KojinSonekiKeisansho1.KanseiSouRiekiSon)
                .SetText("KengyouSouRiekiSon", PrintData(tmpPageNum).KojinSonekiKeisansho1.KengyouSouRiekiSon)
                .SetText("UriageSouRiekiSon", PrintData(tmpPageNum).KojinSonekiKeisansho1.UriageSouRiekiSon)

                .SetText("Kyuuryou", PrintData(tmpPageNum).KojinSonekiKeisansho1.Kyuuryou)
                .SetText("Taisyokukin", PrintData(tmpPageNum).KojinSonekiKeisansho1.Taisyokukin)
                .SetText("HouteiHukuri", PrintData(tmpPageNum).KojinSonekiKeisansho1.HouteiHukuri)
                .SetText("HukuriKousei", PrintData(tmpPageNum).KojinSonekiKeisansho1.HukuriKousei)
                .SetText("Syuuzeniji", PrintData(tmpPageNum).KojinSonekiKeisansho1.Syuuzeniji)
                .SetText("Jimuyouhin", PrintData(tmpPageNum).KojinSonekiKeisansho1.Jimuyouhin)
                .SetText("TuushinKoutuu", PrintData(tmpPageNum).KojinSonekiKeisansho1.TuushinKoutuu)
                .SetText("Kounetuhi", PrintData(tmpPageNum).KojinSonekiKeisansho1.Kounetuhi)
                .SetText("KoukokuSenden", PrintData(tmpPageNum).KojinSonekiKeisansho1.KoukokuSenden)
                .SetText("Kousaihi", PrintData(tmpPageNum).KojinSonekiKeisansho1.Kousaihi)
                .SetText("Kihukin", PrintData(tmpPageNum).KojinSonekiKeisansho1.Kihukin)
                .SetText("TidaiYatin", PrintData(tmpPageNum).KojinSonekiKeisansho1.TidaiYatin)
                .SetText("GenkaSyoukyaku", PrintData(tmpPageNum).KojinSonekiKeisansho1.GenkaSyoukyaku)
                .SetText("Sozeikouka", PrintData(tmpPageNum).KojinSonekiKeisansho1.Sozeikouka)
                .SetText("Hokenryou", PrintData(tmpPageNum).KojinSonekiKeisansho1.Hokenryou)
                ' The selling and admin block has seven free slots. Each slot is a Kamoku_n text
                ' key and a Gaku_n amount key, sent in two separate calls. For example, slot 3 is
                ' HanbaiKanri_Kamoku3 and HanbaiKanri_Gaku3. Adding an eighth slot needs a
                ' property on the part and two more SetText calls.
                .SetText("HanbaiKanri_Kamoku1", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Kamoku1)
                .SetText("HanbaiKanri_Kamoku2", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Kamoku2)
                .SetText("HanbaiKanri_Kamoku3", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Kamoku3)
                .SetText("HanbaiKanri_Kamoku4", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Kamoku4)
                .SetText("HanbaiKanri_Kamoku5", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Kamoku5)
                .SetText("HanbaiKanri_Kamoku6", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Kamoku6)
                .SetText("HanbaiKanri_Kamoku7", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Kamoku7)
                ' Amounts for the seven slots, in the same numbering as the Kamoku keys above;
                ' slot n's text and amount only match if the data fills both with the same n.
                .SetText("HanbaiKanri_Gaku1", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Gaku1)
                .SetText("HanbaiKanri_Gaku2", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Gaku2)
                .SetText("HanbaiKanri_Gaku3", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Gaku3)
                .SetText("HanbaiKanri_Gaku4", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Gaku4)
                .SetText("HanbaiKanri_Gaku5", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Gaku5)
                .SetText("HanbaiKanri_Gaku6", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Gaku6)
                .SetText("HanbaiKanri_Gaku7", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri_Gaku7)

                ' Zappi, then the block total and the operating result, are set after the free
                ' slots. HanbaiKanri is taken as stored, not summed from the listed items.
                .SetText("Zappi", PrintData(tmpPageNum).KojinSonekiKeisansho1.Zappi)
                .SetText("HanbaiKanri", PrintData(tmpPageNum).KojinSonekiKeisansho1.HanbaiKanri)
                .SetText("EigyouRiekiSon", PrintData(tmpPageNum).KojinSonekiKeisansho1.EigyouRiekiSon)

                ' The operating result's heading text is sent last.
                .SetText("Kamoku_Eigyou", PrintData(tmpPageNum).KojinSonekiKeisansho1.Kamoku_Eigyou)

            End With

        Catch ex As Exception
            ' The same exception object is thrown again, so a failure on any field stops the
            ' remaining SetText calls in this method and reaches the caller.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Fills the second half of the 個人_損益計算書 from KojinSonekiKeisansho2 on the current page:
    ''' non-operating income and expense with their free slots, the final result and two note lines.
    ''' </summary>
    Private Sub SetRep個人_損益計算書2()
        Try
            With PrintControl1

                ' Read once, as in the first half, so all fields come from one page's entry.
                Dim tmpPageNum As Integer = intPageNumber

                ' Non-operating income has a fixed field, four text-and-amount slots
                ' (Syuueki_Kamoku1 to 4 with Syuueki_Gaku1 to 4) and a Syuueki_Sonota remainder.
                .SetText("UketoriRisokuHaitou", PrintData(tmpPageNum).KojinSonekiKeisansho2.UketoriRisokuHaitou)
                .SetText("Syuueki_Kamoku1", PrintData(tmpPageNum).KojinSonekiKeisansho2.Syuueki_Kamoku1)
                .SetText("Syuueki_Kamoku2", PrintData(tmpPageNum).KojinSonekiKeisansho2.Syuueki_Kamoku2)
                .SetText("Syuueki_Kamoku3", PrintData(tmpPageNum).KojinSonekiKeisansho2.Syuueki_Kamoku3)
                .SetText("Syuueki_Kamoku4", PrintData(tmpPageNum).KojinSonekiKeisansho2.Syuueki_Kamoku4)
                .SetText("Syuueki_Gaku1", PrintData(tmpPageNum).KojinSonekiKeisansho2.Syuueki_Gaku1)
                .SetText("Syuueki_Gaku2", PrintData(tmpPageNum).KojinSonekiKeisansho2.Syuueki_Gaku2)
                .SetText("Syuueki_Gaku3", PrintData(tmpPageNum).KojinSonekiKeisansho2.Syuueki_Gaku3)
                .SetText("Syuueki_Gaku4", PrintData(tmpPageNum).KojinSonekiKeisansho2.Syuueki_Gaku4)
                .SetText("Syuueki_Sonota", PrintData(tmpPageNum).KojinSonekiKeisansho2.Syuueki_Sonota)


                ' The income total is printed as stored; the expense side below follows the same
                ' layout with ShiharaiRisoku as its fixed field and four Hiyou_ slots.
                .SetText("EigyougaiSyuueki", PrintData(tmpPageNum).KojinSonekiKeisansho2.EigyougaiSyuueki)
                .SetText("ShiharaiRisoku", PrintData(tmpPageNum).KojinSonekiKeisansho2.ShiharaiRisoku)
                .SetText("Hiyou_Kamoku1", PrintData(tmpPageNum).KojinSonekiKeisansho2.Hiyou_Kamoku1)
                .SetText("Hiyou_Kamoku2", PrintData(tmpPageNum).KojinSonekiKeisansho2.Hiyou_Kamoku2)
                .SetText("Hiyou_Kamoku3", PrintData(tmpPageNum).KojinSonekiKeisansho2.Hiyou_Kamoku3)
                .SetText("Hiyou_Kamoku4", PrintData(tmpPageNum).KojinSonekiKeisansho2.Hiyou_Kamoku4)
                .SetText("Hiyou_Gaku1", PrintData(tmpPageNum).KojinSonekiKeisansho2.Hiyou_Gaku1)
                .SetText("Hiyou_Gaku2", PrintData(tmpPageNum).KojinSonekiKeisansho2.Hiyou_Gaku2)
                .SetText("Hiyou_Gaku3", PrintData(tmpPageNum).KojinSonekiKeisansho2.Hiyou_Gaku3)
                .SetText("Hiyou_Gaku4", PrintData(tmpPageNum).KojinSonekiKeisansho2.Hiyou_Gaku4)
                .SetText("Hiyou_Sonota", PrintData(tmpPageNum).KojinSonekiKeisansho2.Hiyou_Sonota)


                ' The expense total, like the income total, is not summed here from the four slots
                ' and Hiyou_Sonota.
                .SetText("EigyougaiHiyou", PrintData(tmpPageNum).KojinSonekiKeisansho2.EigyougaiHiyou)

                ' The final result and its heading text are each sent under their own key.
                .SetText("JigyounushiRiekiSon", PrintData(tmpPageNum).KojinSonekiKeisansho2.JigyounushiRiekiSon)

                .SetText("Kamoku_Jigyounushi", PrintData(tmpPageNum).KojinSonekiKeisansho2.Kamoku_Jigyounushi)

                ' Two note lines are sent as separate keys; a third note would need its own
                ' property and call.
                .SetText("ChuukiText1", PrintData(tmpPageNum).KojinSonekiKeisansho2.ChuukiText1)
                .SetText("ChuukiText2", PrintData(tmpPageNum).KojinSonekiKeisansho2.ChuukiText2)

            End With
        Catch ex As Exception
            ' Any failure is passed back to the caller, leaving the fields after the failing call
            ' unset.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the asset side of the 個人_貸借対照表 from KojinTaishakuTaishouHyou1 on the current page:
    ''' date and name header, fixed current-asset fields, eleven free slots, then fixed-asset
    ''' fields, five free slots and the totals.
    ''' </summary>
    Private Sub SetRep個人_貸借対照表1()
        Try
            With PrintControl1

                ' One read of the page number, so the whole asset side comes from a single
                ' PrintData entry.
                Dim tmpPageNum As Integer = intPageNumber

                .SetText("TextDate", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.TextDate)

                ' The key Syougou is also set by SetRep個人_損益計算書1 from a different part, so a key
                ' string here has no fixed owner across methods.
                .SetText("Syougou", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Syougou)

                .SetText("Genkinyokin", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Genkinyokin)
                .SetText("UketoriTegata", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.UketoriTegata)
                .SetText("Misyuukin", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Misyuukin)
                .SetText("Urikakekin", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Urikakekin)
                .SetText("Yuukasyouken", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Yuukasyouken)
                .SetText("Shisyutukin", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Shisyutukin)
                .SetText("Zairyou", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Zairyou)

                ' Eleven current-asset text keys, Ryuudou_Kamoku1 to Ryuudou_Kamoku11; their
                ' amounts follow as a separate run.
                .SetText("Ryuudou_Kamoku1", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku1)
                .SetText("Ryuudou_Kamoku2", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku2)
                .SetText("Ryuudou_Kamoku3", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku3)
                .SetText("Ryuudou_Kamoku4", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku4)
                .SetText("Ryuudou_Kamoku5", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku5)
                .SetText("Ryuudou_Kamoku6", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku6)
                .SetText("Ryuudou_Kamoku7", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku7)
                .SetText("Ryuudou_Kamoku8", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku8)
                .SetText("Ryuudou_Kamoku9", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku9)
                .SetText("Ryuudou_Kamoku10", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku10)
                .SetText("Ryuudou_Kamoku11", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku11)

                ' Amounts for the eleven slots; slot 11 is Ryuudou_Kamoku11 with Ryuudou_Gaku11.
                ' The code does not check that a slot with text has an amount.
                .SetText("Ryuudou_Gaku1", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku1)
                .SetText("Ryuudou_Gaku2", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku2)
                .SetText("Ryuudou_Gaku3", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku3)
                .SetText("Ryuudou_Gaku4", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku4)
                .SetText("Ryuudou_Gaku5", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku5)
                .SetText("Ryuudou_Gaku6", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku6)
                .SetText("Ryuudou_Gaku7", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku7)
                .SetText("Ryuudou_Gaku8", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku8)
                .SetText("Ryuudou_Gaku9", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku9)
                .SetText("Ryuudou_Gaku10", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku10)
                .SetText("Ryuudou_Gaku11", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Gaku11)

                ' The remainder and the Kashidaore amount are set separately and are not combined
                ' here with the slot amounts.
                .SetText("Ryuudou_Sonota", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Sonota)
                .SetText("Ryuudou_Kashidaore", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Ryuudou_Kashidaore)

                ' The current-asset total is printed as stored, then the fixed-asset fields begin.
                .SetText("RyuudouShisan", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.RyuudouShisan)
                .SetText("Tatemono", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Tatemono)
                .SetText("Kikai", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kikai)
                .SetText("Kougu", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kougu)
                .SetText("Toti", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Toti)

                .SetText("KensetuKari", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.KensetuKari)
                .SetText("Saiken", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Saiken)

                ' Five fixed-asset slots, texts then amounts. The same Kotei_ key names are used
                ' by SetRep個人_貸借対照表2, there read from KojinTaishakuTaishouHyou2.
                .SetText("Kotei_Kamoku1", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Kamoku1)
                .SetText("Kotei_Kamoku2", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Kamoku2)
                .SetText("Kotei_Kamoku3", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Kamoku3)
                .SetText("Kotei_Kamoku4", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Kamoku4)
                .SetText("Kotei_Kamoku5", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Kamoku5)
                .SetText("Kotei_Gaku1", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Gaku1)
                .SetText("Kotei_Gaku2", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Gaku2)
                .SetText("Kotei_Gaku3", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Gaku3)
                .SetText("Kotei_Gaku4", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Gaku4)
                .SetText("Kotei_Gaku5", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Gaku5)

                .SetText("Kotei_Sonota", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Kotei_Sonota)

                .SetText("KoteiShisan", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.KoteiShisan)

                ' The asset grand total is printed as stored; nothing in this method sums
                ' RyuudouShisan and KoteiShisan.
                .SetText("Shisan", PrintData(tmpPageNum).KojinTaishakuTaishouHyou1.Shisan)

            End With

        Catch ex As Exception
            ' The exception goes back to the caller with the later fields in this method unset.
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Fills the liability and capital side of the 個人_貸借対照表 from KojinTaishakuTaishouHyou2 on the
    ''' current page: fixed liability fields, ten free current slots, long-term and fixed slots,
    ''' capital accounts, totals and a note.
    ''' </summary>
    Private Sub SetRep個人_貸借対照表2()

        Try
            With PrintControl1

                ' Read once, so this side comes from the same entry for the whole call.
                Dim tmpPageNum As Integer = intPageNumber

                ' Fixed current-liability fields come first; HikiatekinMei is a text key sent next
                ' to the Hikiatekin amount.
                .SetText("ShiharaiTegata", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.ShiharaiTegata)
                .SetText("KoujiMibarai", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.KoujiMibarai)
                .SetText("Kaikakekin", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kaikakekin)
                .SetText("MibaraiShouhizei", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.MibaraiShouhizei)
                .SetText("MibaraiHiyou", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.MibaraiHiyou)
                .SetText("Kariire", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kariire)
                .SetText("Mibaraikin", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Mibaraikin)
                .SetText("MiseiUkeire", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.MiseiUkeire)
                .SetText("Azukari", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Azukari)
                .SetText("HikiatekinMei", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.HikiatekinMei)
                .SetText("Hikiatekin", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Hikiatekin)

                ' Ten current-liability slots, one fewer than the eleven on the asset side. Each
                ' Ryuudou_Hu_Kamoku n goes with Ryuudou_Hu_Gaku n.
                .SetText("Ryuudou_Hu_Kamoku1", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku1)
                .SetText("Ryuudou_Hu_Kamoku2", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku2)
                .SetText("Ryuudou_Hu_Kamoku3", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku3)
                .SetText("Ryuudou_Hu_Kamoku4", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku4)
                .SetText("Ryuudou_Hu_Kamoku5", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku5)
                .SetText("Ryuudou_Hu_Kamoku6", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku6)
                .SetText("Ryuudou_Hu_Kamoku7", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku7)
                .SetText("Ryuudou_Hu_Kamoku8", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku8)
                .SetText("Ryuudou_Hu_Kamoku9", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku9)
                .SetText("Ryuudou_Hu_Kamoku10", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku10)
                .SetText("Ryuudou_Hu_Gaku1", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku1)
                .SetText("Ryuudou_Hu_Gaku2", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku2)
                .SetText("Ryuudou_Hu_Gaku3", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku3)
                .SetText("Ryuudou_Hu_Gaku4", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku4)
                .SetText("Ryuudou_Hu_Gaku5", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku5)
                .SetText("Ryuudou_Hu_Gaku6", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku6)
                .SetText("Ryuudou_Hu_Gaku7", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku7)
                .SetText("Ryuudou_Hu_Gaku8", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku8)
                .SetText("Ryuudou_Hu_Gaku9", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku9)
                .SetText("Ryuudou_Hu_Gaku10", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku10)
                .SetText("Ryuudou_Hu_Sonota", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Ryuudou_Hu_Sonota)

                ' The current-liability total is printed as stored.
                .SetText("RyuudouHusai", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.RyuudouHusai)

                .SetText("TyoukiKariire", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.TyoukiKariire)

                ' These Kotei_ keys match the names used in SetRep個人_貸借対照表1, but the values here
                ' come from KojinTaishakuTaishouHyou2.
                .SetText("Kotei_Kamoku1", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Kamoku1)
                .SetText("Kotei_Kamoku2", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Kamoku2)
                .SetText("Kotei_Kamoku3", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Kamoku3)
                .SetText("Kotei_Kamoku4", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Kamoku4)
                .SetText("Kotei_Kamoku5", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Kamoku5)
                .SetText("Kotei_Gaku1", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Gaku1)
                .SetText("Kotei_Gaku2", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Gaku2)
                .SetText("Kotei_Gaku3", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Gaku3)
                .SetText("Kotei_Gaku4", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Gaku4)
                .SetText("Kotei_Gaku5", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Gaku5)
                .SetText("Kotei_Sonota", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Kotei_Sonota)
                .SetText("KoteiHusai", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.KoteiHusai)
                .SetText("Husai", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Husai)

                ' Capital fields, each sent as stored; the code does not relate Rieki to the
                ' result printed by SetRep個人_損益計算書2.
                .SetText("KisyuShihon", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.KisyuShihon)
                .SetText("KariKanjou", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.KariKanjou)
                .SetText("KashiKanjou", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.KashiKanjou)
                .SetText("Rieki", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.Rieki)

                ' The net-asset total and the combined liability and net-asset total are both
                ' printed as stored values.
                .SetText("JunShisan", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.JunShisan)
                .SetText("HusaiJunshisan", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.HusaiJunshisan)


                ' A single note line closes this side.
                .SetText("ChuukiText", PrintData(tmpPageNum).KojinTaishakuTaishouHyou2.ChuukiText)

            End With

        Catch ex As Exception
            ' Any failure is passed back to the caller unchanged.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Fills the 完成工事原価報告書 from the KanseiKoujiGenkaHoukoku part on the current page: period, name
    ''' and the cost lines with their total.
    ''' </summary>
    Private Sub SetRep完成工事原価報告書()
        Try
            With PrintControl1

                ' One read of the page number ties all fields to one PrintData entry.
                Dim tmpPageNum As Integer = intPageNumber

                ' These two date keys match those in SetRep個人_損益計算書1, but here they come from this
                ' report's own part.
                .SetText("KaishiDate", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.KaishiDate)
                .SetText("SyuuryouDate", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.SyuuryouDate)


                ' The name is read from Kaisyamei, while the other reports use Syougou for their
                ' name field.
                .SetText("Kaisyamei", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.Kaisyamei)

                ' Zairyouhi, Roumuhi, Gaityuuhi and Keihi also appear in SetRep個人_損益計算書1, there
                ' read from KojinSonekiKeisansho1; values are not shared between the two parts by
                ' this code.
                .SetText("RoumuGaityuuhi", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.RoumuGaityuuhi)
                .SetText("Jinkenhi", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.Jinkenhi)
                .SetText("Zairyouhi", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.Zairyouhi)
                .SetText("Roumuhi", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.Roumuhi)
                .SetText("Gaityuuhi", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.Gaityuuhi)
                .SetText("Keihi", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.Keihi)
                ' The cost total is printed as stored and not summed here from the lines above.
                .SetText("KanseiKoujiGenka", PrintData(tmpPageNum).KanseiKoujiGenkaHoukoku.KanseiKoujiGenka)

            End With
        Catch ex As Exception
            ' A failure in any call ends the method and goes to the caller.
            Throw ex
        End Try

    End Sub
#End Region

End Class
