' Fills a print control's named text fields from one page's entry in the PrintData collection,
' with the page chosen by the form's intPageNumber field. Each of the four methods covers one
' sub-object of that entry (HoujinTaishakuTaishouHyou1 to HoujinTaishakuTaishouHyou4), and each
' makes one PrintControl1.SetText call per field. The key string sent to SetText is the field name
' the control looks up. Values are passed exactly as the record holds them, with no formatting,
' totalling or checking. Whoever calls these methods must set intPageNumber and fill PrintData
' first; any exception goes back to that caller.
Imports System.Data.SqlServerCe
Imports Shinsa16CalcLib.Sinsa16Calc_Renamed
Imports Shinsa16CalcLib.Sinsa16Calc
Imports Shinsa16CalcLib
Imports Musashi.RprtNET
Imports Shinsa16ChouhyouLib.Printing
Imports System.Drawing.Printing
Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

#Region "プリントアウトデータ作成"
#End Region

#Region "個別項目設定"

    ''' <summary>
    ''' Sends every field of the first sub-object of the current page's record to PrintControl1.
    ''' Nothing is returned; the only effect is the SetText calls. It reads intPageNumber and
    ''' PrintData but changes neither, so calling it twice for the same page sends the same values
    ''' again.
    ''' </summary>
    Private Sub SetRep法人_貸借対照表1()
        Try
            ' The page number is copied into a local once, so every line below reads the same
            ' PrintData entry. For example, with intPageNumber = 2, every call reads
            ' PrintData(2).HoujinTaishakuTaishouHyou1. An index outside PrintData's range, or an
            ' entry whose HoujinTaishakuTaishouHyou1 is Nothing, throws on the first SetText call,
            ' so no field of this method is set.
            Dim pIndex As Integer = intPageNumber '2015 1/21


            ' テキストボックス 項目
            PrintControl1.SetText("TextDate", PrintData(pIndex).HoujinTaishakuTaishouHyou1.TextDate)
            ' In most of this file the key string and the property name are spelled the same, so a
            ' search for a key finds its source property. A key renamed on one side only breaks
            ' that link for that field alone.
            PrintControl1.SetText("Kaisyamei", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Kaisyamei)
            PrintControl1.SetText("Genkinyokin", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Genkinyokin)
            PrintControl1.SetText("UketoriTegata", PrintData(pIndex).HoujinTaishakuTaishouHyou1.UketoriTegata)
            PrintControl1.SetText("Misyuukin", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Misyuukin)
            PrintControl1.SetText("Urikakekin", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Urikakekin)
            PrintControl1.SetText("Yuukasyouken", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Yuukasyouken)
            PrintControl1.SetText("Shisyutukin", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Shisyutukin)
            PrintControl1.SetText("Zairyou", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Zairyou)
            PrintControl1.SetText("Kasituke", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Kasituke)
            PrintControl1.SetText("Maebarai", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Maebarai)
            PrintControl1.SetText("Kurinobe", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Kurinobe)

            ' The numbered Kamoku keys 1 to 11 are each set on their own. Nothing here ties Kamoku
            ' n to Gaku n or skips empty slots; each value is passed through as the record holds
            ' it.
            PrintControl1.SetText("Ryuudou_Kamoku1", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku1)
            PrintControl1.SetText("Ryuudou_Kamoku2", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku2)
            PrintControl1.SetText("Ryuudou_Kamoku3", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku3)
            PrintControl1.SetText("Ryuudou_Kamoku4", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku4)
            PrintControl1.SetText("Ryuudou_Kamoku5", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku5)
            PrintControl1.SetText("Ryuudou_Kamoku6", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku6)
            PrintControl1.SetText("Ryuudou_Kamoku7", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku7)
            PrintControl1.SetText("Ryuudou_Kamoku8", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku8)
            PrintControl1.SetText("Ryuudou_Kamoku9", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku9)
            PrintControl1.SetText("Ryuudou_Kamoku10", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku10)
            PrintControl1.SetText("Ryuudou_Kamoku11", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kamoku11)

            ' Gaku 1 to 11 follow the same numbering as the Kamoku block above. Adding a twelfth
            ' slot would need a new property on the record and a new SetText line in each block.
            PrintControl1.SetText("Ryuudou_Gaku1", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku1)
            PrintControl1.SetText("Ryuudou_Gaku2", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku2)
            PrintControl1.SetText("Ryuudou_Gaku3", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku3)
            PrintControl1.SetText("Ryuudou_Gaku4", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku4)
            PrintControl1.SetText("Ryuudou_Gaku5", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku5)
            PrintControl1.SetText("Ryuudou_Gaku6", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku6)
            PrintControl1.SetText("Ryuudou_Gaku7", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku7)
            PrintControl1.SetText("Ryuudou_Gaku8", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku8)
            PrintControl1.SetText("Ryuudou_Gaku9", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku9)
            PrintControl1.SetText("Ryuudou_Gaku10", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku10)
            PrintControl1.SetText("Ryuudou_Gaku11", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Gaku11)
            ' Ryuudou_Sonota and Ryuudou_Kashidaore are set separately from the numbered slots.
            ' Their values are taken from the record as is, not computed from the slots above.
            PrintControl1.SetText("Ryuudou_Sonota", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Sonota)

            PrintControl1.SetText("Ryuudou_Kashidaore", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Ryuudou_Kashidaore)

            ' RyuudouShisan is read straight from the record like every other field; the method
            ' never sums the lines above it. Any total shown therefore matches only what the
            ' record builder put there.
            PrintControl1.SetText("RyuudouShisan", PrintData(pIndex).HoujinTaishakuTaishouHyou1.RyuudouShisan)
            ' Each group of three, such as Tatemono, TatemonoSyoukyaku and TatemonoKei, is passed
            ' as three separate values. The third one is not derived here from the first two.
            PrintControl1.SetText("Tatemono", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Tatemono)
            PrintControl1.SetText("TatemonoSyoukyaku", PrintData(pIndex).HoujinTaishakuTaishouHyou1.TatemonoSyoukyaku)
            PrintControl1.SetText("TatemonoKei", PrintData(pIndex).HoujinTaishakuTaishouHyou1.TatemonoKei)
            PrintControl1.SetText("Kikai", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Kikai)
            PrintControl1.SetText("KikaiSyoukyaku", PrintData(pIndex).HoujinTaishakuTaishouHyou1.KikaiSyoukyaku)
            PrintControl1.SetText("KikaiKei", PrintData(pIndex).HoujinTaishakuTaishouHyou1.KikaiKei)
            PrintControl1.SetText("Kougu", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Kougu)
            PrintControl1.SetText("KouguSyoukyaku", PrintData(pIndex).HoujinTaishakuTaishouHyou1.KouguSyoukyaku)
            PrintControl1.SetText("KouguKei", PrintData(pIndex).HoujinTaishakuTaishouHyou1.KouguKei)
            PrintControl1.SetText("Toti", PrintData(pIndex).HoujinTaishakuTaishouHyou1.Toti)
            ' This LeaseShisan key is set again in SetRep法人_貸借対照表2, but there its value comes from
            ' HoujinTaishakuTaishouHyou2. Changing either source affects only the method that
            ' reads it.
            PrintControl1.SetText("LeaseShisan", PrintData(pIndex).HoujinTaishakuTaishouHyou1.LeaseShisan)
            PrintControl1.SetText("LeaseGenkashokyaku", PrintData(pIndex).HoujinTaishakuTaishouHyou1.LeaseGenkashokyaku)
            PrintControl1.SetText("LeaseShisanKei", PrintData(pIndex).HoujinTaishakuTaishouHyou1.LeaseShisanKei)
            PrintControl1.SetText("KensetuKari", PrintData(pIndex).HoujinTaishakuTaishouHyou1.KensetuKari)
            PrintControl1.SetText("SonotaYuukei", PrintData(pIndex).HoujinTaishakuTaishouHyou1.SonotaYuukei)
            PrintControl1.SetText("SonotaSyoukyaku", PrintData(pIndex).HoujinTaishakuTaishouHyou1.SonotaSyoukyaku)
            PrintControl1.SetText("SonotaYuukeiKei", PrintData(pIndex).HoujinTaishakuTaishouHyou1.SonotaYuukeiKei)
            ' YuukeiKoteiShisan is the last key this method sets. Fields after it come from
            ' HoujinTaishakuTaishouHyou2 in the next method.
            PrintControl1.SetText("YuukeiKoteiShisan", PrintData(pIndex).HoujinTaishakuTaishouHyou1.YuukeiKoteiShisan)


        Catch ex As Exception
            ' The exception is rethrown with its original type and message. With Throw ex, the
            ' stack trace the caller sees begins at this line, not at the failing SetText call.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sends the fields of the second sub-object of the same PrintData entry. The page lookup and
    ''' error handling match SetRep法人_貸借対照表1; only the source object and keys differ.
    ''' </summary>
    Private Sub SetRep法人_貸借対照表2()
        Try

            ' This uses the same local page copy as the other methods, so every value here comes
            ' from PrintData(intPageNumber). A Nothing HoujinTaishakuTaishouHyou2 fails on the
            ' first call below, before any field is sent.
            Dim pIndex As Integer = intPageNumber '2015 1/21

            PrintControl1.SetText("Tokkyo", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Tokkyo)
            PrintControl1.SetText("Syakuti", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Syakuti)
            PrintControl1.SetText("Noren", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Noren)
            ' The key is the same string the first method uses, but the value comes from
            ' HoujinTaishakuTaishouHyou2.LeaseShisan.
            PrintControl1.SetText("LeaseShisan", PrintData(pIndex).HoujinTaishakuTaishouHyou2.LeaseShisan)

            ' Only three numbered Mukei slots exist, compared with eleven Ryuudou slots in the
            ' first method. Each slot is set whether or not its matching Gaku has a value.
            PrintControl1.SetText("Mukei_Kamoku1", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Mukei_Kamoku1)
            PrintControl1.SetText("Mukei_Kamoku2", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Mukei_Kamoku2)
            PrintControl1.SetText("Mukei_Kamoku3", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Mukei_Kamoku3)

            ' Mukei_Gaku1 to Mukei_Gaku3 use the same numbering as the Mukei_Kamoku keys above,
            ' and each is sent independently.
            PrintControl1.SetText("Mukei_Gaku1", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Mukei_Gaku1)
            PrintControl1.SetText("Mukei_Gaku2", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Mukei_Gaku2)
            PrintControl1.SetText("Mukei_Gaku3", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Mukei_Gaku3)

            PrintControl1.SetText("Mukei_Sonota", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Mukei_Sonota)

            ' MukeiKoteiShisan and the fields after it are read as stored; no subtotal is computed
            ' from the Mukei slots.
            PrintControl1.SetText("MukeiKoteiShisan", PrintData(pIndex).HoujinTaishakuTaishouHyou2.MukeiKoteiShisan)
            PrintControl1.SetText("ToushiYuukasyouken", PrintData(pIndex).HoujinTaishakuTaishouHyou2.ToushiYuukasyouken)
            PrintControl1.SetText("KankeiKaisya", PrintData(pIndex).HoujinTaishakuTaishouHyou2.KankeiKaisya)
            PrintControl1.SetText("Kashitukekin", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Kashitukekin)
            PrintControl1.SetText("Saiken", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Saiken)
            PrintControl1.SetText("TyoukiMaebarai", PrintData(pIndex).HoujinTaishakuTaishouHyou2.TyoukiMaebarai)
            PrintControl1.SetText("Sonota_Kurinobe", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Kurinobe)

            ' Seven numbered Sonota slots exist, and their keys carry the Sonota_ prefix. This
            ' keeps them apart from the Ryuudou and Mukei series, which share the same numbering.
            PrintControl1.SetText("Sonota_Kamoku1", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Kamoku1)
            PrintControl1.SetText("Sonota_Kamoku2", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Kamoku2)
            PrintControl1.SetText("Sonota_Kamoku3", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Kamoku3)
            PrintControl1.SetText("Sonota_Kamoku4", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Kamoku4)
            PrintControl1.SetText("Sonota_Kamoku5", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Kamoku5)
            PrintControl1.SetText("Sonota_Kamoku6", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Kamoku6)
            PrintControl1.SetText("Sonota_Kamoku7", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Kamoku7)

            ' Sonota_Gaku1 to Sonota_Gaku7 follow the Sonota_Kamoku numbering above.
            PrintControl1.SetText("Sonota_Gaku1", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Gaku1)
            PrintControl1.SetText("Sonota_Gaku2", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Gaku2)
            PrintControl1.SetText("Sonota_Gaku3", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Gaku3)
            PrintControl1.SetText("Sonota_Gaku4", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Gaku4)
            PrintControl1.SetText("Sonota_Gaku5", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Gaku5)
            PrintControl1.SetText("Sonota_Gaku6", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Gaku6)
            PrintControl1.SetText("Sonota_Gaku7", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Gaku7)

            ' The key Sonota_Sonota is spelled exactly as the property is, doubled prefix
            ' included.
            PrintControl1.SetText("Sonota_Sonota", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Sonota)
            PrintControl1.SetText("Sonota_Kashidaore", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sonota_Kashidaore)
            PrintControl1.SetText("SonotaShisan", PrintData(pIndex).HoujinTaishakuTaishouHyou2.SonotaShisan)
            PrintControl1.SetText("KoteiShisan", PrintData(pIndex).HoujinTaishakuTaishouHyou2.KoteiShisan)
            PrintControl1.SetText("Sourituhi", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Sourituhi)
            PrintControl1.SetText("Kaigyouhi", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Kaigyouhi)
            PrintControl1.SetText("KabushikiKouhu", PrintData(pIndex).HoujinTaishakuTaishouHyou2.KabushikiKouhu)
            PrintControl1.SetText("SyasaiHakkou", PrintData(pIndex).HoujinTaishakuTaishouHyou2.SyasaiHakkou)
            PrintControl1.SetText("Kaihatuhi", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Kaihatuhi)
            PrintControl1.SetText("KurinobeShisan", PrintData(pIndex).HoujinTaishakuTaishouHyou2.KurinobeShisan)
            ' Shisan is the last key for HoujinTaishakuTaishouHyou2. Like the other totals, it is
            ' taken from the record, not added up here.
            PrintControl1.SetText("Shisan", PrintData(pIndex).HoujinTaishakuTaishouHyou2.Shisan)


        Catch ex As Exception
            ' This rethrows in the same way as the first method, so the reported stack trace
            ' starts at this Throw.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends the fields of the third sub-object of the page's record. Its layout is the same as the
    ''' previous two methods: single fields, then numbered Kamoku and Gaku series, then stored
    ''' totals.
    ''' </summary>
    Private Sub SetRep法人_貸借対照表3()
        Try

            ' All values below come from the same page index. An index outside PrintData's range
            ' throws before any field is sent.
            Dim pIndex As Integer = intPageNumber '2015 1/21

            PrintControl1.SetText("ShiharaiTegata", PrintData(pIndex).HoujinTaishakuTaishouHyou3.ShiharaiTegata)
            PrintControl1.SetText("KoujiMibarai", PrintData(pIndex).HoujinTaishakuTaishouHyou3.KoujiMibarai)
            ' This key is written in lowercase, matching its property name exactly as spelled. If
            ' either spelling is changed, both need to change together.
            PrintControl1.SetText("kaikakekin", PrintData(pIndex).HoujinTaishakuTaishouHyou3.kaikakekin)
            PrintControl1.SetText("Kariire", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kariire)
            PrintControl1.SetText("RyudoLeaseSaimu", PrintData(pIndex).HoujinTaishakuTaishouHyou3.RyudoLeaseSaimu)
            PrintControl1.SetText("Mibaraikin", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Mibaraikin)
            PrintControl1.SetText("MibaraiShouhizei", PrintData(pIndex).HoujinTaishakuTaishouHyou3.MibaraiShouhizei)
            PrintControl1.SetText("MibaraiHiyou", PrintData(pIndex).HoujinTaishakuTaishouHyou3.MibaraiHiyou)
            PrintControl1.SetText("MibaraiHoujinzei", PrintData(pIndex).HoujinTaishakuTaishouHyou3.MibaraiHoujinzei)
            PrintControl1.SetText("KurinobeHusai", PrintData(pIndex).HoujinTaishakuTaishouHyou3.KurinobeHusai)
            PrintControl1.SetText("MiseiUkeire", PrintData(pIndex).HoujinTaishakuTaishouHyou3.MiseiUkeire)
            PrintControl1.SetText("Azukari", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Azukari)
            PrintControl1.SetText("MaeukeSyuueki", PrintData(pIndex).HoujinTaishakuTaishouHyou3.MaeukeSyuueki)
            ' HikiatekinMei and Hikiatekin are sent as two separate keys, and neither is derived
            ' from the other in this method.
            PrintControl1.SetText("HikiatekinMei", PrintData(pIndex).HoujinTaishakuTaishouHyou3.HikiatekinMei)
            PrintControl1.SetText("Hikiatekin", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Hikiatekin)
            ' The Ryuudou_Hu series has ten numbered slots, compared with eleven in the first
            ' method's Ryuudou series.
            PrintControl1.SetText("Ryuudou_Hu_Kamoku1", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku1)
            PrintControl1.SetText("Ryuudou_Hu_Kamoku2", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku2)
            PrintControl1.SetText("Ryuudou_Hu_Kamoku3", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku3)
            PrintControl1.SetText("Ryuudou_Hu_Kamoku4", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku4)
            PrintControl1.SetText("Ryuudou_Hu_Kamoku5", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku5)
            PrintControl1.SetText("Ryuudou_Hu_Kamoku6", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku6)
            PrintControl1.SetText("Ryuudou_Hu_Kamoku7", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku7)
            PrintControl1.SetText("Ryuudou_Hu_Kamoku8", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku8)
            PrintControl1.SetText("Ryuudou_Hu_Kamoku9", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku9)
            PrintControl1.SetText("Ryuudou_Hu_Kamoku10", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Kamoku10)
            ' Ryuudou_Hu_Gaku1 to Ryuudou_Hu_Gaku10 share the numbering of the Kamoku keys above.
            PrintControl1.SetText("Ryuudou_Hu_Gaku1", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku1)
            PrintControl1.SetText("Ryuudou_Hu_Gaku2", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku2)
            PrintControl1.SetText("Ryuudou_Hu_Gaku3", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku3)
            PrintControl1.SetText("Ryuudou_Hu_Gaku4", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku4)
            PrintControl1.SetText("Ryuudou_Hu_Gaku5", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku5)
            PrintControl1.SetText("Ryuudou_Hu_Gaku6", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku6)
            PrintControl1.SetText("Ryuudou_Hu_Gaku7", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku7)
            PrintControl1.SetText("Ryuudou_Hu_Gaku8", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku8)
            PrintControl1.SetText("Ryuudou_Hu_Gaku9", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku9)
            PrintControl1.SetText("Ryuudou_Hu_Gaku10", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Gaku10)
            PrintControl1.SetText("Ryuudou_Hu_Sonota", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Ryuudou_Hu_Sonota)
            ' RyuudouHusai is taken from the record; it is not summed from the Ryuudou_Hu lines.
            PrintControl1.SetText("RyuudouHusai", PrintData(pIndex).HoujinTaishakuTaishouHyou3.RyuudouHusai)
            PrintControl1.SetText("Syasai", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Syasai)
            PrintControl1.SetText("TyoukiKariire", PrintData(pIndex).HoujinTaishakuTaishouHyou3.TyoukiKariire)
            PrintControl1.SetText("KoteiLeaseSaimu", PrintData(pIndex).HoujinTaishakuTaishouHyou3.KoteiLeaseSaimu)
            PrintControl1.SetText("Kotei_KurinobeHusai", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_KurinobeHusai)
            ' The Kotei_ prefix separates these keys from the same-named HikiatekinMei and
            ' Hikiatekin set earlier in this method. Both pairs come from
            ' HoujinTaishakuTaishouHyou3.
            PrintControl1.SetText("Kotei_HikiatekinMei", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_HikiatekinMei)
            PrintControl1.SetText("Kotei_Hikiatekin", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Hikiatekin)
            PrintControl1.SetText("HunoNoren", PrintData(pIndex).HoujinTaishakuTaishouHyou3.HunoNoren)
            ' The Kotei series has five numbered Kamoku and Gaku slots, and they are set
            ' independently like the other series.
            PrintControl1.SetText("Kotei_Kamoku1", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Kamoku1)
            PrintControl1.SetText("Kotei_Kamoku2", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Kamoku2)
            PrintControl1.SetText("Kotei_Kamoku3", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Kamoku3)
            PrintControl1.SetText("Kotei_Kamoku4", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Kamoku4)
            PrintControl1.SetText("Kotei_Kamoku5", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Kamoku5)
            PrintControl1.SetText("Kotei_Gaku1", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Gaku1)
            PrintControl1.SetText("Kotei_Gaku2", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Gaku2)
            PrintControl1.SetText("Kotei_Gaku3", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Gaku3)
            PrintControl1.SetText("Kotei_Gaku4", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Gaku4)
            PrintControl1.SetText("Kotei_Gaku5", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Gaku5)
            PrintControl1.SetText("Kotei_Sonota", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Kotei_Sonota)
            PrintControl1.SetText("KoteiHusai", PrintData(pIndex).HoujinTaishakuTaishouHyou3.KoteiHusai)
            ' Husai is the last key for HoujinTaishakuTaishouHyou3 and, like every other total
            ' here, is passed through unchanged.
            PrintControl1.SetText("Husai", PrintData(pIndex).HoujinTaishakuTaishouHyou3.Husai)


        Catch ex As Exception
            ' Errors are rethrown here in the same way as in the other three methods.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends the fields of the fourth sub-object. This method has no numbered series, only a fixed
    ''' list of keys.
    ''' </summary>
    Private Sub SetRep法人_貸借対照表4()
        Try

            ' As in the other methods, the local page copy ties every value below to one PrintData
            ' entry.
            Dim pIndex As Integer = intPageNumber '2015 1/21

            PrintControl1.SetText("Shihonkin", PrintData(pIndex).HoujinTaishakuTaishouHyou4.Shihonkin)
            PrintControl1.SetText("ShinkabuSyouko", PrintData(pIndex).HoujinTaishakuTaishouHyou4.ShinkabuSyouko)
            PrintControl1.SetText("ShihonJunbi", PrintData(pIndex).HoujinTaishakuTaishouHyou4.ShihonJunbi)
            PrintControl1.SetText("SonotaJouyo", PrintData(pIndex).HoujinTaishakuTaishouHyou4.SonotaJouyo)
            PrintControl1.SetText("ShihonJouyo", PrintData(pIndex).HoujinTaishakuTaishouHyou4.ShihonJouyo)
            PrintControl1.SetText("RiekiJunbi", PrintData(pIndex).HoujinTaishakuTaishouHyou4.RiekiJunbi)
            ' Each *Mei key is sent separately from the value key that follows it, for example
            ' JunbikinMei and Junbikin, and TumitatekinMei and Tumitatekin.
            PrintControl1.SetText("JunbikinMei", PrintData(pIndex).HoujinTaishakuTaishouHyou4.JunbikinMei)
            PrintControl1.SetText("Junbikin", PrintData(pIndex).HoujinTaishakuTaishouHyou4.Junbikin)
            PrintControl1.SetText("TumitatekinMei", PrintData(pIndex).HoujinTaishakuTaishouHyou4.TumitatekinMei)
            PrintControl1.SetText("Tumitatekin", PrintData(pIndex).HoujinTaishakuTaishouHyou4.Tumitatekin)
            PrintControl1.SetText("KurikoshiJouyo", PrintData(pIndex).HoujinTaishakuTaishouHyou4.KurikoshiJouyo)
            PrintControl1.SetText("RiekiJouyo", PrintData(pIndex).HoujinTaishakuTaishouHyou4.RiekiJouyo)
            PrintControl1.SetText("JikoKabushiki", PrintData(pIndex).HoujinTaishakuTaishouHyou4.JikoKabushiki)
            PrintControl1.SetText("JikoKabuSyouko", PrintData(pIndex).HoujinTaishakuTaishouHyou4.JikoKabuSyouko)
            PrintControl1.SetText("KabunushiShihon", PrintData(pIndex).HoujinTaishakuTaishouHyou4.KabunushiShihon)
            PrintControl1.SetText("SonotaSagaku", PrintData(pIndex).HoujinTaishakuTaishouHyou4.SonotaSagaku)
            PrintControl1.SetText("Hedge", PrintData(pIndex).HoujinTaishakuTaishouHyou4.Hedge)
            PrintControl1.SetText("TotiSagaku", PrintData(pIndex).HoujinTaishakuTaishouHyou4.TotiSagaku)
            PrintControl1.SetText("HyoukaKansanSagaku", PrintData(pIndex).HoujinTaishakuTaishouHyou4.HyoukaKansanSagaku)
            PrintControl1.SetText("ShinkabuYoyaku", PrintData(pIndex).HoujinTaishakuTaishouHyou4.ShinkabuYoyaku)
            PrintControl1.SetText("JunShisan", PrintData(pIndex).HoujinTaishakuTaishouHyou4.JunShisan)
            ' HusaiJunshisan is read from HoujinTaishakuTaishouHyou4 as stored. This method does
            ' not add it up from Husai in the third sub-object and JunShisan in the fourth.
            PrintControl1.SetText("HusaiJunshisan", PrintData(pIndex).HoujinTaishakuTaishouHyou4.HusaiJunshisan)
        Catch ex As Exception
            ' This rethrows in the same way as the other three methods, so a failure surfaces to
            ' the caller that picked the page.
            Throw ex
        End Try
    End Sub


#End Region

End Class
