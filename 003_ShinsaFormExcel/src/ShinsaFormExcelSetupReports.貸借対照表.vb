' Fills one worksheet with balance-sheet amounts for a single shinsaCode. It loads a
' DbTableTaisyakuShisan record for the asset side and a DbTableTaisyakuHusaiJunshisan record for
' the liability and net-asset side, and both loads must succeed before any cell is touched. Each
' amount then goes through SetCellValue to a destination given by a My.Resources key. Each
' free-entry row first writes its caption through SetCellLabelValue and writes its amount only
' when that call returns True. Subtotals and totals are copied from the records as stored, never
' summed here, and allowance, accumulated-depreciation and treasury-stock amounts are written with
' their sign flipped.
Imports Shinsa10ChouhyouLib

Partial Public Class ShinsaFormExcelSetupReports
    Inherits ShinsaFormExeclMainForm

    ''' <summary>貸借対照表値設定</summary>
    Private Sub SetupTaishakuTaishouHyou( _
            ByVal shinsaCode As Integer, ByVal sheet As Object)

        ' Both table objects are created before the Try, so an exception from either constructor
        ' leaves the method before the Finally that clears them.
        Dim shisan As New DbTableTaisyakuShisan()
        ' The liability and net-asset record is held alongside the asset record for the whole
        ' method, because both must load before the first write.
        Dim husai As New DbTableTaisyakuHusaiJunshisan()

        ' Loading and every cell write share one Try so that the Finally clears both table
        ' references whether the sheet is filled completely or an exception stops it partway.
        Try
            ' GetData returns a Boolean, and False for this shinsaCode becomes an exception whose
            ' message names the asset table, so the caller can tell which side had no data.
            If Not shisan.GetData(shinsaCode) Then
                Throw New Exception( _
                        "データが存在しません (貸借資産)")
            End If
            ' This check also runs before any cell is written, so when the asset record exists but
            ' this one does not, the sheet is left exactly as it came in instead of holding only
            ' the asset half.
            If Not husai.GetData(shinsaCode) Then
                ' Same message pattern as the asset check, naming the liability and net-asset
                ' table instead.
                Throw New Exception( _
                        "データが存在しません (貸借負債純資産)")
            End If

            '↓↓↓ 資産ブレーク用 ↓↓↓

            With shisan

                '<流動資産>
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_GenkinYokin _
                    , .DataTaisyakuShisanData.GenkinYokin)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_UketoriTegata _
                    , .DataTaisyakuShisanData.UketoriTegata)

                ' The resource key and the field name differ here: the KanseiKoujiMishuunyuuKin
                ' destination is fed from Misyuukin.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_KanseiKoujiMishuunyuuKin _
                    , .DataTaisyakuShisanData.Misyuukin)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_UrikakeKin _
                    , .DataTaisyakuShisanData.UrikakeKin)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_YuukaShouken _
                    , .DataTaisyakuShisanData.Yuukasyouken)


                ' The MikanseiKoujiShishutuKin destination is fed from the field Shisyutukin.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_MikanseiKoujiShishutuKin _
                    , .DataTaisyakuShisanData.Shisyutukin)

                ' The ZairyouChozouHin destination is fed from the field Zairyou.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_ZairyouChozouHin _
                    , .DataTaisyakuShisanData.Zairyou)


                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_TankiKashitukeKin _
                    , .DataTaisyakuShisanData.Kasituke)


                SetCellValue(sheet _
                        , My.Resources.S02_RyuudouShisan_MaeBaraiHiyou _
                        , .DataTaisyakuShisanData.Maebarai)

                ' Kurinobe is the current-asset field; the investment section writes the separate
                ' field Sonota_Kurinobe to its own key.
                SetCellValue(sheet _
                        , My.Resources.S02_RyuudouShisan_KurinobeZeikinShisan _
                        , .DataTaisyakuShisanData.Kurinobe)


                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free01Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku11) = True Then

                    ' Reached only when SetCellLabelValue returned True for the caption just
                    ' written; otherwise the Free01 amount destination is left untouched and
                    ' Ryuudou_Gaku11 is not written at all.
                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free01 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku11)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free02Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku12) = True Then

                    ' Free01 to Free04 read the fields with suffixes 11 to 14, so Free02 takes
                    ' Ryuudou_Kamoku12 and Ryuudou_Gaku12 rather than suffix 2.
                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free02 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku12)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free03Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku13) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free03 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku13)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free04Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku14) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free04 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku14)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free05Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku1) = True Then

                    ' From this slot the field suffix restarts at 1: Free05 takes Ryuudou_Kamoku1
                    ' and Ryuudou_Gaku1, and each later slot adds one, ending with Free11 on
                    ' Ryuudou_Kamoku7 and Ryuudou_Gaku7.
                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free05 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku1)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free06Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku2) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free06 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku2)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free07Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku3) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free07 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku3)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free08Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku4) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free08 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku4)
                End If


                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free09Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku5) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free09 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku5)
                End If


                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free10Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku6) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free10 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku6)
                End If


                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouShisan_Free11Label _
                        , .DataTaisyakuShisanData.Ryuudou_Kamoku7) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouShisan_Free11 _
                        , .DataTaisyakuShisanData.Ryuudou_Gaku7)
                End If

                ' Ryuudou_Sonota is written unconditionally after all eleven free rows, whatever
                ' their captions produced.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_Sonota _
                    , .DataTaisyakuShisanData.Ryuudou_Sonota)

                ' The allowance is written with its sign flipped: a stored 300000 appears as
                ' -300000, and a stored negative amount would appear positive.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_KashidaoreHikiateKin _
                    , .DataTaisyakuShisanData.Ryuudou_Kashidaore * (-1))

                ' The current-asset total is read from RyuudouShisan rather than summed from the
                ' cells above, so it shows what the record holds even if the written line items do
                ' not add up to it.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouShisan_Goukei _
                    , .DataTaisyakuShisanData.RyuudouShisan)

                '<固定資産>
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_TatemonoKouchikuButu _
                    , .DataTaisyakuShisanData.Tatemono)

                ' Accumulated depreciation is negated on the way out; with Tatemono 10000000 and
                ' TatemonoSyoukyaku 4000000 the two cells receive 10000000 and -4000000.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_TatemonoGenkaShoukyakuRuikeiGaku _
                    , .DataTaisyakuShisanData.TatemonoSyoukyaku * (-1))

                ' The net building figure comes straight from TatemonoKei; continuing the example,
                ' this cell shows 6000000 only if the record itself holds 6000000.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_TatemonoKouchikuButuKei _
                    , .DataTaisyakuShisanData.TatemonoKei)


                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_KikaiUnpanGu _
                    , .DataTaisyakuShisanData.Kikai)

                ' Same pattern as the building rows: KikaiSyoukyaku is negated while KikaiKei on
                ' the next write is copied as stored.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_KikaiGenkaShoukyakuRuikeiGaku _
                    , .DataTaisyakuShisanData.KikaiSyoukyaku * (-1))

                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_KikaiUnpanGuKei _
                    , .DataTaisyakuShisanData.KikaiKei)

                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_KouguKigu _
                    , .DataTaisyakuShisanData.Kougu)

                ' KouguSyoukyaku is negated in the same way, and KouguKei follows unchanged.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_KouguGenkaShoukyakuRuikeiGaku _
                    , .DataTaisyakuShisanData.KouguSyoukyaku * (-1))

                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_KouguKiguKei _
                    , .DataTaisyakuShisanData.KouguKei)


                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_Tochi _
                    , .DataTaisyakuShisanData.Toti)

                ' Tangible lease assets are read from Kokei_LeaseShisan, a field separate from
                ' Mukei_LeaseShisan written in the intangible section.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_LeaseShisan _
                    , .DataTaisyakuShisanData.Kokei_LeaseShisan)

                ' Lease accumulated depreciation is read from GenkaShokyakuRuikeigaku, a field
                ' name without any lease prefix, and is negated like the other depreciation rows.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_LeaseGenkashokyakuRuikeigaku _
                    , .DataTaisyakuShisanData.GenkaShokyakuRuikeigaku * (-1))

                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_LeaseShisanKei _
                    , .DataTaisyakuShisanData.LeaseShisanKei)


                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_KensetuKarKanjou _
                    , .DataTaisyakuShisanData.KensetuKari)

                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_Sonota _
                    , .DataTaisyakuShisanData.SonotaYuukei)

                ' SonotaSyoukyaku is negated; the resource key here is spelled
                ' GenlaShoukyakuRuikeiGaku and must be referenced exactly as written.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_GenlaShoukyakuRuikeiGaku _
                    , .DataTaisyakuShisanData.SonotaSyoukyaku * (-1))

                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_SonotaKei _
                    , .DataTaisyakuShisanData.SonotaYuukeiKei)

                ' The tangible fixed-asset subtotal is taken from YuukeiKoteiShisan as stored, not
                ' recomputed from the three net rows and the other tangible items.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_YuukeiKoteiShisanKei _
                    , .DataTaisyakuShisanData.YuukeiKoteiShisan)

                '<無形固定資産>
                SetCellValue(sheet _
                    , My.Resources.S02_MukeiKoteiShisan_TokkyoKen _
                    , .DataTaisyakuShisanData.Tokkyo)

                SetCellValue(sheet _
                    , My.Resources.S02_MukeiKoteiShisan_ShakuchiKen _
                    , .DataTaisyakuShisanData.Syakuti)

                SetCellValue(sheet _
                    , My.Resources.S02_MukeiKoteiShisan_Noren _
                    , .DataTaisyakuShisanData.Noren)

                ' Intangible lease assets come from Mukei_LeaseShisan, independent of the tangible
                ' Kokei_LeaseShisan value.
                SetCellValue(sheet _
                    , My.Resources.S02_MukeiKoteiShisan_LeaseShisan _
                    , .DataTaisyakuShisanData.Mukei_LeaseShisan)

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_MukeiKoteiShisan_Free01Label _
                        , .DataTaisyakuShisanData.Mukei_Kamoku1) = True Then

                    ' The intangible free slots map in plain order: Free01 to Free03 take
                    ' Mukei_Kamoku1 to Mukei_Kamoku3 with the matching Mukei_Gaku fields, each
                    ' written only after its caption call returns True.
                    SetCellValue(sheet, My.Resources.S02_MukeiKoteiShisan_Free01 _
                        , .DataTaisyakuShisanData.Mukei_Gaku1)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_MukeiKoteiShisan_Free02Label _
                        , .DataTaisyakuShisanData.Mukei_Kamoku2) = True Then

                    SetCellValue(sheet, My.Resources.S02_MukeiKoteiShisan_Free02 _
                        , .DataTaisyakuShisanData.Mukei_Gaku2)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_MukeiKoteiShisan_Free03Label _
                        , .DataTaisyakuShisanData.Mukei_Kamoku3) = True Then

                    SetCellValue(sheet, My.Resources.S02_MukeiKoteiShisan_Free03 _
                        , .DataTaisyakuShisanData.Mukei_Gaku3)
                End If

                SetCellValue(sheet _
                    , My.Resources.S02_MukeiKoteiShisan_Noren _
                    , .DataTaisyakuShisanData.Noren)

                ' Mukei_Sonota is written unconditionally after the free rows.
                SetCellValue(sheet _
                    , My.Resources.S02_MukeiKoteiShisan_Sonota _
                    , .DataTaisyakuShisanData.Mukei_Sonota)

                ' The intangible subtotal is copied from MukeiKoteiShisan as stored.
                SetCellValue(sheet _
                    , My.Resources.S02_MukeiKoteiShisan_Goukei _
                    , .DataTaisyakuShisanData.MukeiKoteiShisan)

                '<投資その他の資産>
                SetCellValue(sheet _
                    , My.Resources.S02_ToushiSonotaShisan_ToushiYuukaShouken _
                    , .DataTaisyakuShisanData.ToushiYuukasyouken)

                SetCellValue(sheet _
                    , My.Resources.S02_ToushiSonotaShisan_KankeiGaishaKabushikin _
                    , .DataTaisyakuShisanData.KankeiKaisya)

                SetCellValue(sheet _
                    , My.Resources.S02_ToushiSonotaShisan_ChoukiKashitukeKin _
                    , .DataTaisyakuShisanData.Kashitukekin)

                SetCellValue(sheet _
                    , My.Resources.S02_ToushiSonotaShisan_HasanSaiken _
                    , .DataTaisyakuShisanData.Saiken)

                SetCellValue(sheet _
                        , My.Resources.S02_ToushiSonotaShisan_ChoukiMaebaraiHiyou _
                        , .DataTaisyakuShisanData.TyoukiMaebarai)

                ' The investment-section deferred tax asset reads Sonota_Kurinobe, not the
                ' current-asset Kurinobe.
                SetCellValue(sheet _
                        , My.Resources.S02_ToushiSonotaShisan_KurinobeZeikinShisan _
                        , .DataTaisyakuShisanData.Sonota_Kurinobe)

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_ToushiSonotaShisan_Free01Label _
                        , .DataTaisyakuShisanData.Sonota_Kamoku1) = True Then

                    ' The investment free slots also map in plain order: Free01 to Free07 take
                    ' Sonota_Kamoku1 to Sonota_Kamoku7 with their Sonota_Gaku amounts.
                    SetCellValue(sheet, My.Resources.S02_ToushiSonotaShisan_Free01 _
                        , .DataTaisyakuShisanData.Sonota_Gaku1)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_ToushiSonotaShisan_Free02Label _
                        , .DataTaisyakuShisanData.Sonota_Kamoku2) = True Then

                    SetCellValue(sheet, My.Resources.S02_ToushiSonotaShisan_Free02 _
                        , .DataTaisyakuShisanData.Sonota_Gaku2)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_ToushiSonotaShisan_Free03Label _
                        , .DataTaisyakuShisanData.Sonota_Kamoku3) = True Then

                    SetCellValue(sheet, My.Resources.S02_ToushiSonotaShisan_Free03 _
                        , .DataTaisyakuShisanData.Sonota_Gaku3)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_ToushiSonotaShisan_Free04Label _
                        , .DataTaisyakuShisanData.Sonota_Kamoku4) = True Then

                    SetCellValue(sheet, My.Resources.S02_ToushiSonotaShisan_Free04 _
                        , .DataTaisyakuShisanData.Sonota_Gaku4)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_ToushiSonotaShisan_Free05Label _
                        , .DataTaisyakuShisanData.Sonota_Kamoku5) = True Then

                    SetCellValue(sheet, My.Resources.S02_ToushiSonotaShisan_Free05 _
                        , .DataTaisyakuShisanData.Sonota_Gaku5)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_ToushiSonotaShisan_Free06Label _
                        , .DataTaisyakuShisanData.Sonota_Kamoku6) = True Then

                    SetCellValue(sheet, My.Resources.S02_ToushiSonotaShisan_Free06 _
                        , .DataTaisyakuShisanData.Sonota_Gaku6)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_ToushiSonotaShisan_Free07Label _
                        , .DataTaisyakuShisanData.Sonota_Kamoku7) = True Then

                    SetCellValue(sheet, My.Resources.S02_ToushiSonotaShisan_Free07 _
                        , .DataTaisyakuShisanData.Sonota_Gaku7)
                End If

                ' Sonota_Sonota is written after the seven free rows without any condition.
                SetCellValue(sheet _
                    , My.Resources.S02_ToushiSonotaShisan_Sonota _
                    , .DataTaisyakuShisanData.Sonota_Sonota)


                ' This allowance reads Sonota_Kashidaore, separate from the current-asset
                ' Ryuudou_Kashidaore, and is negated the same way.
                SetCellValue(sheet _
                    , My.Resources.S02_ToushiSonotaShisan_KashidaoreHikiateKin _
                    , .DataTaisyakuShisanData.Sonota_Kashidaore * (-1))

                ' The investment subtotal comes from SonotaShisan as stored.
                SetCellValue(sheet _
                    , My.Resources.S02_ToushiSonotaShisan_Goukei _
                    , .DataTaisyakuShisanData.SonotaShisan)

                ' The fixed-asset total is read from KoteiShisan, not summed from the tangible,
                ' intangible and investment subtotals written above.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiShisan_Goukei _
                    , .DataTaisyakuShisanData.KoteiShisan)

                '<繰延資産>
                SetCellValue(sheet _
                    , My.Resources.S02_KurinobeShisan_SourituHi _
                    , .DataTaisyakuShisanData.Sourituhi)

                SetCellValue(sheet _
                    , My.Resources.S02_KurinobeShisan_KaigyouHi _
                    , .DataTaisyakuShisanData.Kaigyouhi)

                SetCellValue(sheet _
                    , My.Resources.S02_KurinobeShisan_KabushikiKoufuKin _
                    , .DataTaisyakuShisanData.KabushikiKouhu)

                SetCellValue(sheet _
                    , My.Resources.S02_KurinobeShisan_ShasaiHakkouHi _
                    , .DataTaisyakuShisanData.SyasaiHakkou)

                SetCellValue(sheet _
                    , My.Resources.S02_KurinobeShisan_KaihatuHi _
                    , .DataTaisyakuShisanData.Kaihatuhi)

                ' The deferred-asset subtotal is copied from KurinobeShisan as stored.
                SetCellValue(sheet _
                    , My.Resources.S02_KurinobeShisan_Goukei _
                    , .DataTaisyakuShisanData.KurinobeShisan)

                '<資産合計>
                SetCellValue(sheet _
                    , My.Resources.S02_ShisanGoukei _
                    , .DataTaisyakuShisanData.Shisan)

            End With

            '↑↑↑ 資産ブレーク用 ↑↑↑

            '↓↓↓ 負債及び純資産ブレーク用 ↓↓↓
            Dim husaiWork As String

            ' husaiWork holds the caption text for the four free rows whose captions come from a
            ' stored name field (two allowance names, a reserve name and an accumulated-fund
            ' name), each overwritten before use.
            With husai

                '<負債 流動負債>
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_ShiharaiTegata _
                    , .DataTaisyakuHusaiJunshisanData.ShiharaiTegata)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_KoujiMibaraiKin _
                    , .DataTaisyakuHusaiJunshisanData.KoujiMibarai)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_KaikakeKin _
                    , .DataTaisyakuHusaiJunshisanData.KaikakeKin)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_TankiKariireKin _
                    , .DataTaisyakuHusaiJunshisanData.Kariire)

                ' Current lease obligations read Ryudo_LeaseSaimu, spelled without the second u,
                ' while fixed lease obligations use Kotei_LeaseSaimu.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_LeaseSaimu _
                    , .DataTaisyakuHusaiJunshisanData.Ryudo_LeaseSaimu)


                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_MibaraiKin _
                    , .DataTaisyakuHusaiJunshisanData.Mibaraikin)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_MibaraiShouhiZei _
                    , .DataTaisyakuHusaiJunshisanData.MibaraiShouhizei)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_MibaraiHiyou _
                    , .DataTaisyakuHusaiJunshisanData.MibaraiHiyou)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_MibaraiHoujinZei _
                    , .DataTaisyakuHusaiJunshisanData.MibaraiHoujinzei)

                ' Current deferred tax liabilities read KurinobeHusai; the fixed section writes
                ' Kotei_KurinobeHusai to its own key.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_KuriNobeZeikinFusai _
                    , .DataTaisyakuHusaiJunshisanData.KurinobeHusai)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_MiseiKoujiUkeireKin _
                    , .DataTaisyakuHusaiJunshisanData.MiseiUkeire)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_AzukariKin _
                    , .DataTaisyakuHusaiJunshisanData.Azukari)

                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_MaeUkeShuueki _
                    , .DataTaisyakuHusaiJunshisanData.MaeukeSyuueki)


                ' Free
                husaiWork = ""

                ' Replace removes every occurrence of the allowance suffix text, not only a
                ' trailing one, and leaves a name without it unchanged; for example a name of
                ' 賞与引当金 becomes 賞与. HikiatekinMei is dereferenced directly, so a Nothing value
                ' raises NullReferenceException, which reaches the Catch.
                husaiWork = .DataTaisyakuHusaiJunshisanData.HikiatekinMei.Replace("引当金", "")

                ' The shortened name, passed through cc.ConvNakaTenCut, becomes the Free01
                ' caption, and only a True result lets Hikiatekin fill the matching amount cell.
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouFusai_Free01Label _
                        , cc.ConvNakaTenCut(husaiWork)) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free01 _
                        , .DataTaisyakuHusaiJunshisanData.Hikiatekin)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouFusai_Free02Label _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku11) = True Then

                    ' Free02 takes the fields with suffix 11, Ryuudou_Kamoku11 and Ryuudou_Gaku11,
                    ' because Free01 is taken by the allowance name.
                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free02 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku11)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_RyuudouFusai_Free03Label _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku1) = True Then

                    ' From Free03 the suffix restarts at 1 and rises by one per slot, so Free11
                    ' ends on Ryuudou_Kamoku9 and Ryuudou_Gaku9.
                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free03 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku1)
                End If


                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_RyuudouFusai_Free04Label _
                       , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku2) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free04 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku2)
                End If


                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_RyuudouFusai_Free05Label _
                       , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku3) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free05 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku3)
                End If


                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_RyuudouFusai_Free06Label _
                       , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku4) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free06 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku4)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_RyuudouFusai_Free07Label _
                       , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku5) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free07 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku5)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_RyuudouFusai_Free08Label _
                       , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku6) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free08 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku6)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_RyuudouFusai_Free09Label _
                       , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku7) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free09 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku7)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_RyuudouFusai_Free10Label _
                       , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku8) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free10 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku8)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_RyuudouFusai_Free11Label _
                       , .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku9) = True Then

                    SetCellValue(sheet, My.Resources.S02_RyuudouFusai_Free11 _
                        , .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku9)
                End If


                ' Ryuudou_Sonota of the liability record is written unconditionally after the free
                ' rows.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_Sonota _
                    , .DataTaisyakuHusaiJunshisanData.Ryuudou_Sonota)

                ' The current-liability subtotal is copied from RyuudouHusai, not summed from the
                ' rows above.
                SetCellValue(sheet _
                    , My.Resources.S02_RyuudouFusai_Goukei _
                    , .DataTaisyakuHusaiJunshisanData.RyuudouHusai)

                '<負債 固定負債>
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiFusai_Shaseki _
                    , .DataTaisyakuHusaiJunshisanData.Syasai)

                SetCellValue(sheet _
                    , My.Resources.S02_KoteiFusai_ChoukiShakunyuuKin _
                    , .DataTaisyakuHusaiJunshisanData.TyoukiKariire)


                SetCellValue(sheet _
                    , My.Resources.S02_KoteiFusai_LeaseSaimu _
                    , .DataTaisyakuHusaiJunshisanData.Kotei_LeaseSaimu)


                SetCellValue(sheet _
                    , My.Resources.S02_KoteiFusai_KurinobeZeikinFusai _
                    , .DataTaisyakuHusaiJunshisanData.Kotei_KurinobeHusai)


                ' Free
                husaiWork = .DataTaisyakuHusaiJunshisanData.Kotei_HikiatekinMei.Replace("引当金", "")

                ' Same steps as the current allowance: Kotei_HikiatekinMei with the suffix removed
                ' becomes the caption, and Kotei_Hikiatekin is written only if that caption call
                ' returns True.
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_KoteiFusai_Free01Label _
                        , cc.ConvNakaTenCut(husaiWork)) = True Then

                    SetCellValue(sheet, My.Resources.S02_KoteiFusai_Free01 _
                        , .DataTaisyakuHusaiJunshisanData.Kotei_Hikiatekin)
                End If


                ' HunoNoren is written unconditionally between the allowance row and the remaining
                ' free rows.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiFusai_FuNoNoren _
                    , .DataTaisyakuHusaiJunshisanData.HunoNoren)

                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_KoteiFusai_Free02Label _
                       , .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku1) = True Then

                    ' The fixed free rows Free02 to Free06 take Kotei_Kamoku1 to Kotei_Kamoku5 in
                    ' order, since Free01 belongs to the allowance name.
                    SetCellValue(sheet, My.Resources.S02_KoteiFusai_Free02 _
                        , .DataTaisyakuHusaiJunshisanData.Kotei_Gaku1)
                End If


                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_KoteiFusai_Free03Label _
                       , .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku2) = True Then

                    SetCellValue(sheet, My.Resources.S02_KoteiFusai_Free03 _
                        , .DataTaisyakuHusaiJunshisanData.Kotei_Gaku2)
                End If


                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_KoteiFusai_Free04Label _
                       , .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku3) = True Then

                    SetCellValue(sheet, My.Resources.S02_KoteiFusai_Free04 _
                        , .DataTaisyakuHusaiJunshisanData.Kotei_Gaku3)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_KoteiFusai_Free05Label _
                       , .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku4) = True Then

                    SetCellValue(sheet, My.Resources.S02_KoteiFusai_Free05 _
                        , .DataTaisyakuHusaiJunshisanData.Kotei_Gaku4)
                End If

                ' Free
                If SetCellLabelValue(sheet _
                       , My.Resources.S02_KoteiFusai_Free06Label _
                       , .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku5) = True Then

                    SetCellValue(sheet, My.Resources.S02_KoteiFusai_Free06 _
                        , .DataTaisyakuHusaiJunshisanData.Kotei_Gaku5)
                End If


                ' Kotei_Sonota follows the free rows without any condition.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiFusai_Sonota _
                    , .DataTaisyakuHusaiJunshisanData.Kotei_Sonota)

                ' The fixed-liability subtotal comes from KoteiHusai as stored.
                SetCellValue(sheet _
                    , My.Resources.S02_KoteiFusai_Goukei _
                    , .DataTaisyakuHusaiJunshisanData.KoteiHusai)

                ' The liability total is read from Husai rather than computed from the two
                ' subtotals written above.
                SetCellValue(sheet _
                    , My.Resources.S02_Fusai_Goukei _
                    , .DataTaisyakuHusaiJunshisanData.Husai)

                '<純資産 株主資本>
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_ShihonKin _
                    , .DataTaisyakuHusaiJunshisanData.Shihonkin)

                ' The new-share subscription deposit is taken from ShinkabuSyouko with its stored
                ' sign.
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_ShinKabushikiMoushikomiSHoukoKin _
                    , .DataTaisyakuHusaiJunshisanData.ShinkabuSyouko)

                '<資本剰余金>
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_ShihonJunbiKin _
                    , .DataTaisyakuHusaiJunshisanData.ShihonJunbi)

                ' The ShihonJouyoKin destination is fed from SonotaJouyo, while the next write
                ' sends ShihonJouyo to the ShihonJouyoKinGoukei key; swapping the two fields would
                ' swap line and total.
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_ShihonJouyoKin _
                    , .DataTaisyakuHusaiJunshisanData.SonotaJouyo)

                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_ShihonJouyoKinGoukei _
                    , .DataTaisyakuHusaiJunshisanData.ShihonJouyo)


                ' RiekiJunbi is written unconditionally before the two name-captioned reserve
                ' rows.
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_RiekiJunbiKin _
                    , .DataTaisyakuHusaiJunshisanData.RiekiJunbi)


                ' Free
                husaiWork = .DataTaisyakuHusaiJunshisanData.JunbikinMei.Replace("準備金", "")

                ' JunbikinMei loses every occurrence of the reserve suffix text before
                ' cc.ConvNakaTenCut, and Junbikin is written only if SetCellLabelValue returns
                ' True; a Nothing name would throw here just as the allowance names do.
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_KabunushiShihon_Free01Label _
                        , cc.ConvNakaTenCut(husaiWork)) = True Then

                    SetCellValue(sheet, My.Resources.S02_KabunushiShihon_Free01 _
                        , .DataTaisyakuHusaiJunshisanData.Junbikin)
                End If


                ' Free
                husaiWork = _
                    .DataTaisyakuHusaiJunshisanData.TumitatekinMei.Replace("積立金", "")

                ' TumitatekinMei is handled the same way with the accumulated-fund suffix text
                ' removed, gating the Tumitatekin amount on the caption call.
                If SetCellLabelValue(sheet _
                        , My.Resources.S02_KabunushiShihon_Free02Label _
                        , cc.ConvNakaTenCut(husaiWork)) = True Then

                    SetCellValue(sheet, My.Resources.S02_KabunushiShihon_Free02 _
                        , .DataTaisyakuHusaiJunshisanData.Tumitatekin)
                End If

                ' Carried-forward earnings come from KurikoshiJouyo and are written whether or not
                ' the two reserve rows above were filled.
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_KurikoshiRiekiJouyoKin _
                    , .DataTaisyakuHusaiJunshisanData.KurikoshiJouyo)

                ' The retained-earnings subtotal is copied from RiekiJouyo as stored.
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_RiekiJouyoKinGoukei _
                    , .DataTaisyakuHusaiJunshisanData.RiekiJouyo)

                '<自己株式>
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_JikoKabushiki _
                    , .DataTaisyakuHusaiJunshisanData.JikoKabushiki * (-1))

                ' The row just above writes JikoKabushiki negated, so 200000 appears as -200000,
                ' while this subscription deposit, JikoKabuSyouko, keeps its stored sign.
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_JikoKabushikiMoushikomiShoukoKin _
                    , .DataTaisyakuHusaiJunshisanData.JikoKabuSyouko)

                ' The shareholders' equity total is read from KabunushiShihon, not derived from
                ' the rows above.
                SetCellValue(sheet _
                    , My.Resources.S02_KabunushiShihon_Goukei _
                    , .DataTaisyakuHusaiJunshisanData.KabunushiShihon)

                '<評価・換算差額等>
                SetCellValue(sheet _
                    , My.Resources.S02_HyoukaKansanSagaku_YuukaShoukenHyoukaSagakuKin _
                    , .DataTaisyakuHusaiJunshisanData.SonotaSagaku)

                ' The deferred hedge row reads Hedge; the resource key is spelled
                ' KurinobeHeadgeSoneki and must be used exactly as written.
                SetCellValue(sheet _
                    , My.Resources.S02_HyoukaKansanSagaku_KurinobeHeadgeSoneki _
                    , .DataTaisyakuHusaiJunshisanData.Hedge)

                ' Land revaluation difference is read from TotiSagaku with its stored sign.
                SetCellValue(sheet _
                    , My.Resources.S02_HyoukaKansanSagaku_TochiSaihyoukaSagakuKin _
                    , .DataTaisyakuHusaiJunshisanData.TotiSagaku)

                ' The valuation subtotal is copied from HyoukaKansanSagaku as stored.
                SetCellValue(sheet _
                    , My.Resources.S02_HyoukaKansanSagaku_Goukei _
                    , .DataTaisyakuHusaiJunshisanData.HyoukaKansanSagaku)

                '<新株予約権>
                SetCellValue(sheet _
                    , My.Resources.S02_ShinKabuYoyakuKen _
                    , .DataTaisyakuHusaiJunshisanData.ShinkabuYoyaku)

                '<純資産合計>
                SetCellValue(sheet _
                    , My.Resources.S02_JunShisanGoukei _
                    , .DataTaisyakuHusaiJunshisanData.JunShisan)

                '<負債純資産合計>
                SetCellValue(sheet _
                    , My.Resources.S02_FusaiJunShisanGoukei _
                    , .DataTaisyakuHusaiJunshisanData.HusaiJunshisan)

            End With

            '↑↑↑ 負債及び純資産ブレーク用 ↑↑↑

        Catch ex As Exception
            ' Any failure, including the missing-data exceptions raised above, goes on to the
            ' caller, and cells written before the failure keep their values.
            Throw ex
        Finally
            ' Runs after success and failure alike; clearing the two locals does not undo anything
            ' already written to sheet.
            shisan = Nothing
            ' The liability table reference is cleared in the same Finally, so neither record
            ' object is reachable from this method afterwards.
            husai = Nothing
        End Try

    End Sub

End Class
