' Builds the print data for portrait balance-sheet pages: the fourth corporate page and the first
' and second sole-proprietor pages. Each GetData method here adds a new slot to PrintDataTate by
' bumping the shared page counter intPageNumberTate. It stamps the slot with portrait orientation,
' its form type and its report file, blanks every text field, then calls the matching SetData
' method. The SetData methods shown write into the slot at the current counter and never grow the
' array, so a slot must already exist at that index. Values are copied from a ShinsaData section
' only when that section's ShinsaCode is above zero; otherwise the fields keep whatever the slot
' already holds.
Option Strict Off
Option Explicit On

Imports Shinsa10CalcLib
Imports System.Data.SqlClient
Imports Shinsa10ChouhyouLib.OtherLib

Partial Public Class ChouhyouPrintOut

    '表示・プレビュー・印刷する場合


    '********************************************************************************
    '*法人_貸借対照表4の印刷
    '*
    '*【機 能】
    '*    指定帳票の印刷を行う。
    '********************************************************************************
    Private Sub SetData法人_貸借対照表4()

        Dim ChouhyouStruct As New ChouhyouStruct

        Try

            ' The page index is read once from the shared counter and is not advanced, so this
            ' fills the page most recently added to PrintDataTate. If no slot exists at that
            ' index, the indexing below throws and the Catch passes the exception up.
            Dim i As Integer = intPageNumberTate
            With Me.ShinsaData.TaisyakuHusaiJunshisan
                ' A section is treated as loaded only when its ShinsaCode is above zero. With zero
                ' or a negative code nothing is written, and the page prints whatever the slot
                ' already held.
                If .ShinsaCode > 0 Then
                    ' Every amount goes through KanmaNum with the flag True and the resulting text
                    ' is stored. The two name fields, JunbikinMei and TumitatekinMei, are copied
                    ' as they are without that conversion.
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.Shihonkin = KanmaNum(.Shihonkin, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.ShinkabuSyouko = KanmaNum(.ShinkabuSyouko, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.ShihonJunbi = KanmaNum(.ShihonJunbi, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.SonotaJouyo = KanmaNum(.SonotaJouyo, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.ShihonJouyo = KanmaNum(.ShihonJouyo, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.RiekiJunbi = KanmaNum(.RiekiJunbi, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.JunbikinMei = .JunbikinMei
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.Junbikin = KanmaNum(.Junbikin, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.TumitatekinMei = .TumitatekinMei
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.Tumitatekin = KanmaNum(.Tumitatekin, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.KurikoshiJouyo = KanmaNum(.KurikoshiJouyo, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.RiekiJouyo = KanmaNum(.RiekiJouyo, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.JikoKabushiki = KanmaNum(.JikoKabushiki, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.JikoKabuSyouko = KanmaNum(.JikoKabuSyouko, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.KabunushiShihon = KanmaNum(.KabunushiShihon, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.SonotaSagaku = KanmaNum(.SonotaSagaku, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.Hedge = KanmaNum(.Hedge, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.TotiSagaku = KanmaNum(.TotiSagaku, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.HyoukaKansanSagaku = KanmaNum(.HyoukaKansanSagaku, True)
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.ShinkabuYoyaku = KanmaNum(.ShinkabuYoyaku, True)
                    ' Both totals are taken from stored values in the source section rather than
                    ' summed from the lines above, so they print exactly as stored.
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.JunShisan = KanmaNum(.JunShisan, True) '純資産の部合計
                    Me.PrintDataTate(i).HoujinTaishakuTaishouHyou4.HusaiJunshisan = KanmaNum(.HusaiJunshisan, True) '負債及び純資産の部合計
                End If
            End With

            Exit Sub

        Catch ex As Exception
            ' The exception is rethrown to the caller, so a failure while filling one page stops
            ' the whole build instead of being swallowed here.
            Throw ex
        Finally

            ' This runs on both the normal exit and the exception path, dropping the local
            ' reference.
            ChouhyouStruct = Nothing

        End Try

    End Sub

    '********************************************************************************
    '*個人_貸借対照表1に設定する値を取得する
    '********************************************************************************
    Private Sub GetData個人_貸借対照表1()

        Dim ChouhyouStruct As New ChouhyouStruct

        Try

            ' A page is added by moving the counter to the next index first. For example, a
            ' counter at 2 becomes 3 and the new page lives at PrintDataTate(3).
            intPageNumberTate += 1

            ' In that example ReDim Preserve resizes to upper bound 3, keeping pages 0 to 2 intact
            ' and adding one default slot. Without Preserve, every page built so far would be
            ' lost.
            ReDim Preserve Me.PrintDataTate(intPageNumberTate)

            ' Landscape False marks a portrait page. The form type set next is also the key passed
            ' to GetChouhyouTypeToReportFileName, so it must be assigned before the report file
            ' name is looked up.
            Me.PrintDataTate(intPageNumberTate).Landscape = False
            Me.PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KojinTaishakuTaishouHyou1
            Me.PrintDataTate(intPageNumberTate).ReportFileName = ChouhyouStruct.GetChouhyouTypeToReportFileName(Me.PrintDataTate(intPageNumberTate).IntChouhyouType)

            '******************
            ' データの初期化 *
            '******************
            With Me.PrintDataTate(intPageNumberTate)

                ' Every text field is cleared before filling. A page whose source sections are not
                ' loaded then prints blanks instead of unset values, because SetData only
                ' overwrites fields when the matching ShinsaCode is above zero.
                .KojinTaishakuTaishouHyou1.TextDate = ""
                .KojinTaishakuTaishouHyou1.Syougou = ""   '屋号
                .KojinTaishakuTaishouHyou1.Genkinyokin = "" '現金預金
                .KojinTaishakuTaishouHyou1.UketoriTegata = "" '受取手形
                .KojinTaishakuTaishouHyou1.Misyuukin = "" '未収入金
                .KojinTaishakuTaishouHyou1.Urikakekin = "" '売掛金
                .KojinTaishakuTaishouHyou1.Yuukasyouken = "" '有価証券
                .KojinTaishakuTaishouHyou1.Shisyutukin = "" '支出金
                .KojinTaishakuTaishouHyou1.Zairyou = "" '棚卸資産
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku1 = "" '流動資産その他科目１
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku2 = "" '流動資産その他科目２
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku3 = "" '流動資産その他科目３
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku4 = "" '流動資産その他科目４
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku5 = "" '流動資産その他科目５
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku6 = "" '流動資産その他科目６	
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku7 = "" '流動資産その他科目７	
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku8 = "" '流動資産その他科目８	
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku9 = "" '流動資産その他科目９	
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku10 = "" '流動資産その他科目１０	
                .KojinTaishakuTaishouHyou1.Ryuudou_Kamoku11 = "" '流動資産その他科目１１
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku1 = "" '流動資産その他科目の値１
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku2 = "" '流動資産その他科目の値２
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku3 = "" '流動資産その他科目の値３
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku4 = "" '流動資産その他科目の値４
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku5 = "" '流動資産その他科目の値５
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku6 = "" '流動資産その他科目の値６
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku7 = "" '流動資産その他科目の値７
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku8 = "" '流動資産その他科目の値８
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku9 = "" '流動資産その他科目の値９
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku10 = "" '流動資産その他科目の値１０
                .KojinTaishakuTaishouHyou1.Ryuudou_Gaku11 = "" '流動資産その他科目の値１１
                .KojinTaishakuTaishouHyou1.Ryuudou_Sonota = "" '流動資産その他
                .KojinTaishakuTaishouHyou1.Ryuudou_Kashidaore = "" '貸倒引当金
                .KojinTaishakuTaishouHyou1.RyuudouShisan = "" '流動資産合計
                .KojinTaishakuTaishouHyou1.Tatemono = "" '建物
                .KojinTaishakuTaishouHyou1.Kikai = "" '機械装置
                .KojinTaishakuTaishouHyou1.Kougu = "" '工具器具
                .KojinTaishakuTaishouHyou1.Toti = "" '土地
                .KojinTaishakuTaishouHyou1.KensetuKari = "" '建設仮勘定
                .KojinTaishakuTaishouHyou1.Saiken = "" '投資その他の資産
                .KojinTaishakuTaishouHyou1.Kotei_Kamoku1 = "" '固定資産その他の科目１
                .KojinTaishakuTaishouHyou1.Kotei_Kamoku2 = "" '固定資産その他の科目２
                .KojinTaishakuTaishouHyou1.Kotei_Kamoku3 = "" '固定資産その他の科目３
                .KojinTaishakuTaishouHyou1.Kotei_Kamoku4 = "" '固定資産その他の科目４
                .KojinTaishakuTaishouHyou1.Kotei_Kamoku5 = "" '固定資産その他の科目５
                .KojinTaishakuTaishouHyou1.Kotei_Gaku1 = "" '固定資産その他の科目の値１
                .KojinTaishakuTaishouHyou1.Kotei_Gaku2 = "" '固定資産その他の科目の値２
                .KojinTaishakuTaishouHyou1.Kotei_Gaku3 = "" '固定資産その他の科目の値３
                .KojinTaishakuTaishouHyou1.Kotei_Gaku4 = "" '固定資産その他の科目の値４
                .KojinTaishakuTaishouHyou1.Kotei_Gaku5 = "" '固定資産その他の科目の値５
                .KojinTaishakuTaishouHyou1.Kotei_Sonota = "" '固定資産そのほか
                .KojinTaishakuTaishouHyou1.KoteiShisan = "" '固定資産合計
                .KojinTaishakuTaishouHyou1.Shisan = "" '総資産

            End With

            ' Filling happens only after the slot is allocated and blanked, because SetData writes
            ' to PrintDataTate at the counter value set above.
            Call SetData個人_貸借対照表1()

            Exit Sub

        Catch ex As Exception
            ' Errors from allocation, clearing or filling all reach the caller as the same
            ' exception object.
            Throw ex
        Finally

            ChouhyouStruct = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Fills the first sole-proprietor balance-sheet page at the current counter from two sources.
    ''' The header date and trade name come from ShinsaTouroku when it is loaded, and the asset
    ''' lines come from KojinTaisyakuShisan when it is loaded. Either part can be skipped on its
    ''' own, leaving its fields blank from GetData.
    ''' </summary>
    Private Sub SetData個人_貸借対照表1()

        Dim ChouhyouStruct As New ChouhyouStruct

        Dim WarekiStruct As BsCommon.WAREKI

        Try

            ' As in the corporate page, the index is the current counter, so GetData must have
            ' advanced it and sized the array first.
            Dim i As Integer = intPageNumberTate
            With Me.ShinsaData.ShinsaTouroku
                If .ShinsaCode > 0 Then
                    WarekiStruct = New BsCommon.WAREKI
                    ' The date always comes from KeieiKiboJoukyou.SyuuryouDate; only the second
                    ' argument to Set年月日空対応 changes. It is False when that section's ShinsaCode is
                    ' above zero and True otherwise. The whole header block is gated on
                    ' ShinsaTouroku, not on KeieiKiboJoukyou.
                    If Me.ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                        Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.TextDate = Set年月日空対応(Me.ShinsaData.KeieiKiboJoukyou.SyuuryouDate, False)
                    Else
                        Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.TextDate = Set年月日空対応(Me.ShinsaData.KeieiKiboJoukyou.SyuuryouDate, True)
                    End If
                    ' The trade name is copied as plain text with no number formatting.
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Syougou = Me.ShinsaData.ShinsaTouroku.Syougou
                End If
            End With

            ' Asset lines are gated separately on this section's own ShinsaCode. A loaded header
            ' with an unloaded asset section therefore gives a page with a date and name but blank
            ' amounts.
            With Me.ShinsaData.KojinTaisyakuShisan
                If .ShinsaCode > 0 Then
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Genkinyokin = KanmaNum(.GenkinYokin, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.UketoriTegata = KanmaNum(.UketoriTegata, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Misyuukin = KanmaNum(.Misyuukin, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Urikakekin = KanmaNum(.UrikakeKin, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Yuukasyouken = KanmaNum(.Yuukasyouken, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Shisyutukin = KanmaNum(.Shisyutukin, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Zairyou = KanmaNum(.Zairyou, True)
                    ' The other-current-asset rows are remapped. Print rows 1 to 4 take source
                    ' items 11 to 14, and print rows 5 to 11 take source items 1 to 7. For
                    ' example, Ryuudou_Kamoku5 on the page shows the source's Ryuudou_Kamoku1.
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku1 = .Ryuudou_Kamoku11
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku2 = .Ryuudou_Kamoku12
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku3 = .Ryuudou_Kamoku13
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku4 = .Ryuudou_Kamoku14
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku5 = .Ryuudou_Kamoku1
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku6 = .Ryuudou_Kamoku2
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku7 = .Ryuudou_Kamoku3
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku8 = .Ryuudou_Kamoku4
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku9 = .Ryuudou_Kamoku5
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku10 = .Ryuudou_Kamoku6
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kamoku11 = .Ryuudou_Kamoku7
                    ' Amounts follow the same remapping as the names above, so the name and amount
                    ' on each print row come from the same source item. Change both lists
                    ' together, or rows will pair a name with another item's amount.
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku1 = KanmaNum(.Ryuudou_Gaku11, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku2 = KanmaNum(.Ryuudou_Gaku12, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku3 = KanmaNum(.Ryuudou_Gaku13, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku4 = KanmaNum(.Ryuudou_Gaku14, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku5 = KanmaNum(.Ryuudou_Gaku1, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku6 = KanmaNum(.Ryuudou_Gaku2, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku7 = KanmaNum(.Ryuudou_Gaku3, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku8 = KanmaNum(.Ryuudou_Gaku4, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku9 = KanmaNum(.Ryuudou_Gaku5, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku10 = KanmaNum(.Ryuudou_Gaku6, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Gaku11 = KanmaNum(.Ryuudou_Gaku7, True)
                    ' The other figure, the allowance and the current-asset total are copied from
                    ' stored values, not computed from the rows above.
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Sonota = KanmaNum(.Ryuudou_Sonota, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Ryuudou_Kashidaore = KanmaNum(.Ryuudou_Kashidaore, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.RyuudouShisan = KanmaNum(.RyuudouShisan, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Tatemono = KanmaNum(.Tatemono, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kikai = KanmaNum(.Kikai, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kougu = KanmaNum(.Kougu, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Toti = KanmaNum(.Toti, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.KensetuKari = KanmaNum(.KensetuKari, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Saiken = KanmaNum(.Saiken, True)
                    ' Fixed-asset extra rows map one to one by number, unlike the current-asset
                    ' rows; names are copied as text.
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Kamoku1 = .Kotei_Kamoku1
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Kamoku2 = .Kotei_Kamoku2
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Kamoku3 = .Kotei_Kamoku3
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Kamoku4 = .Kotei_Kamoku4
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Kamoku5 = .Kotei_Kamoku5

                    ' Each fixed-asset amount is converted with KanmaNum(…, True) like every other
                    ' amount on this page.
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Gaku1 = KanmaNum(.Kotei_Gaku1, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Gaku2 = KanmaNum(.Kotei_Gaku2, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Gaku3 = KanmaNum(.Kotei_Gaku3, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Gaku4 = KanmaNum(.Kotei_Gaku4, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Gaku5 = KanmaNum(.Kotei_Gaku5, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Kotei_Sonota = KanmaNum(.Kotei_Sonota, True)
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.KoteiShisan = KanmaNum(.KoteiShisan, True)
                    ' Total assets is copied from the stored value rather than added up from the
                    ' current and fixed totals.
                    Me.PrintDataTate(i).KojinTaishakuTaishouHyou1.Shisan = KanmaNum(.Shisan, True)

                End If

            End With

            Exit Sub

        Catch ex As Exception
            ' Rethrown so the caller sees any failure while filling this page.
            Throw ex
        Finally

            ChouhyouStruct = Nothing

        End Try

    End Sub

    '********************************************************************************
    '*個人_貸借対照表2に設定する値を取得する
    '********************************************************************************
    Private Sub GetData個人_貸借対照表2()

        Dim ChouhyouStruct As New ChouhyouStruct

        Try

            ' Same add-a-page pattern as the first sole-proprietor page: advance the shared
            ' counter, grow the array by one with Preserve, then stamp orientation, form type and
            ' report file.
            intPageNumberTate += 1

            ReDim Preserve Me.PrintDataTate(intPageNumberTate)

            Me.PrintDataTate(intPageNumberTate).Landscape = False
            ' The form type chosen here decides which report file the next line looks up; it must
            ' match the fields cleared below.
            Me.PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KojinTaishakuTaishouHyou2
            Me.PrintDataTate(intPageNumberTate).ReportFileName = ChouhyouStruct.GetChouhyouTypeToReportFileName(Me.PrintDataTate(intPageNumberTate).IntChouhyouType)

            '******************
            ' データの初期化 *
            '******************
            With Me.PrintDataTate(intPageNumberTate)
                ' Clears all liability, capital, net-asset and note fields, including ChuukiText,
                ' so a section that is not loaded prints blank rather than unset.
                .KojinTaishakuTaishouHyou2.ShiharaiTegata = "" '支払手形
                .KojinTaishakuTaishouHyou2.KoujiMibarai = ""  '工事未払金
                .KojinTaishakuTaishouHyou2.Kariire = "" '借入金（１年以内）
                .KojinTaishakuTaishouHyou2.Mibaraikin = "" '未払金
                .KojinTaishakuTaishouHyou2.Kaikakekin = "" '買掛金
                .KojinTaishakuTaishouHyou2.MibaraiShouhizei = "" '未払消費税
                .KojinTaishakuTaishouHyou2.MibaraiHiyou = "" '未払費用
                .KojinTaishakuTaishouHyou2.MiseiUkeire = "" '未成工事受入
                .KojinTaishakuTaishouHyou2.Azukari = "" '預り金
                .KojinTaishakuTaishouHyou2.HikiatekinMei = "" '引当金名
                .KojinTaishakuTaishouHyou2.Hikiatekin = "" '引当金
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku1 = "" '流動負債　科目１	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku2 = "" '流動負債　科目２	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku3 = "" '流動負債　科目３	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku4 = "" '流動負債　科目４	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku5 = "" '流動負債　科目５	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku6 = "" '流動負債　科目６	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku7 = "" '流動負債　科目７	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku8 = "" '流動負債　科目８	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku9 = "" '流動負債　科目９	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Kamoku10 = "" '流動負債　科目１０	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku1 = "" '流動負債　金額　１	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku2 = "" '流動負債　金額　２	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku3 = "" '流動負債　金額　３	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku4 = "" '流動負債　金額　４	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku5 = "" '流動負債　金額　５	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku6 = "" '流動負債　金額　６	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku7 = "" '流動負債　金額　７	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku8 = "" '流動負債　金額　８	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku9 = "" '流動負債　金額　９	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Gaku10 = "" '流動負債　金額　１０	
                .KojinTaishakuTaishouHyou2.Ryuudou_Hu_Sonota = "" '流動負債その他	
                .KojinTaishakuTaishouHyou2.RyuudouHusai = "" '流動負債合計	
                .KojinTaishakuTaishouHyou2.TyoukiKariire = "" '長期借入金	
                .KojinTaishakuTaishouHyou2.Kotei_Kamoku1 = "" '固定負債　科目１	
                .KojinTaishakuTaishouHyou2.Kotei_Kamoku2 = "" '固定負債　科目２	
                .KojinTaishakuTaishouHyou2.Kotei_Kamoku3 = "" '固定負債　科目３	
                .KojinTaishakuTaishouHyou2.Kotei_Kamoku4 = "" '固定負債　科目４	
                .KojinTaishakuTaishouHyou2.Kotei_Kamoku5 = "" '固定負債　科目５	
                .KojinTaishakuTaishouHyou2.Kotei_Gaku1 = "" '固定負債　金額　１	
                .KojinTaishakuTaishouHyou2.Kotei_Gaku2 = "" '固定負債　金額　２	
                .KojinTaishakuTaishouHyou2.Kotei_Gaku3 = "" '固定負債　金額　３	
                .KojinTaishakuTaishouHyou2.Kotei_Gaku4 = "" '固定負債　金額　４	
                .KojinTaishakuTaishouHyou2.Kotei_Gaku5 = "" '固定負債　金額　５	
                .KojinTaishakuTaishouHyou2.Kotei_Sonota = "" '固定負債その他	
                .KojinTaishakuTaishouHyou2.KoteiHusai = "" '固定負債　合計	
                .KojinTaishakuTaishouHyou2.Husai = "" '負債合計	
                .KojinTaishakuTaishouHyou2.KisyuShihon = "" '期首資本	
                .KojinTaishakuTaishouHyou2.KariKanjou = "" '引出等（借方）	
                .KojinTaishakuTaishouHyou2.KashiKanjou = "" '追加等（貸方）	
                .KojinTaishakuTaishouHyou2.Rieki = "" '当期利益	
                .KojinTaishakuTaishouHyou2.JunShisan = "" '純資産の部（純資産合計）	
                .KojinTaishakuTaishouHyou2.HusaiJunshisan = "" '負債及び純資産の部合計	
                .KojinTaishakuTaishouHyou2.ChuukiText = "" '注記	
            End With

            ' Filling runs last, against the slot at the counter just advanced and blanked.
            Call SetData個人_貸借対照表2()

            Exit Sub

        Catch ex As Exception
            ' Any failure during the page build is passed up to the caller.
            Throw ex
        Finally

            ChouhyouStruct = Nothing

        End Try

    End Sub
End Class
