' Builds one landscape page of the 経営事項審査入力データリスト report and appends it to the class-level page
' array PrintDataYoko. The single method grows that array by one slot through the shared counter
' intPageNumberYoko. It stamps the report type and the report file name looked up from that type,
' then gives every header text and table array on the page an empty default. Only after that does
' it call SetData経営事項審査入力データリスト, passing on unchanged the flag that picks the (決算期変更) title.
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe

Partial Public Class ChouhyouPrintOut

#Region "GetData"

    ' ============================================================================
    '  経営事項審査入力データリスト取得関数
    '    機能      : 経営事項審査入力データリストのデータを取得する
    '    関数名    : Sub GetData経営事項審査入力データリスト()
    ' ============================================================================
    Private Sub GetData経営事項審査入力データリスト(Optional ByVal boolUseKessankiHenkouValue As Boolean = False)

        ' The local is used only to look up the report type and its file name, and it is released
        ' in the Finally block.
        Dim ChouhyouStruct As New ChouhyouStruct
        Try
            '------------------------------
            'カウンタ
            '------------------------------

            Dim intW1 As Integer
            ' intW21 and intW22 each drive one of the table loops below, while intW3 is reused for
            ' both the Hyou2 and the Hyou3 loops.
            Dim intW21 As Integer
            Dim intW22 As Integer
            Dim intW3 As Integer

            ' ＰＲＩＮＴＤＡＴＡ追加
            intPageNumberYoko = intPageNumberYoko + 1
            ' Incrementing first and then using ReDim Preserve to that value makes the new index
            ' the last valid slot while keeping earlier pages. For example, a counter of 2 becomes
            ' 3 and the array is resized to indices 0 through 3. The slot is added before anything
            ' else can fail, so a later exception still leaves the grown array and counter behind.
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            '----------------------------
            '共通データ
            '----------------------------
            '基本共通データ

            PrintDataYoko(intPageNumberYoko).Landscape = True  '横 
            ' The report type must be set before the next line, because the report file name is
            ' derived from it.
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_KeieijikouShinsaNyuuryokuDataList
            PrintDataYoko(intPageNumberYoko).ReportFileName = ChouhyouStruct.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            ' Everything inside this block addresses the page slot just added, because the index
            ' is the freshly incremented counter.
            With PrintDataYoko(intPageNumberYoko)

                ' The flag changes only the title text here, and the same flag is forwarded to the
                ' SetData call at the end.
                If boolUseKessankiHenkouValue = True Then
                    .KeieijikouShinsaNyuuryokuDataList.TextTitle = "【経営事項審査入力データリスト(決算期変更)】"
                Else
                    .KeieijikouShinsaNyuuryokuDataList.TextTitle = "【経営事項審査入力データリスト】"
                End If
                ' Header texts are set to empty strings rather than left as Nothing, so the page
                ' holds strings even where nothing later assigns them.
                .KeieijikouShinsaNyuuryokuDataList.TextDate = ""
                .KeieijikouShinsaNyuuryokuDataList.TextAppName = ""
                .KeieijikouShinsaNyuuryokuDataList.TextKigyoumei = ""
                .KeieijikouShinsaNyuuryokuDataList.TextKyokabangou = ""
                .KeieijikouShinsaNyuuryokuDataList.TextKessanki = ""

                ' New String(33) {} gives 34 slots, indices 0 to 33. The loop below blanks indices
                ' 0 to 32, so index 33 keeps the Nothing the array was created with.
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki = New String(33) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki = New String(33) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki = New String(33) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan = New String(33) {}
                For intW1 = 0 To 32

                    .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(intW1) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(intW1) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(intW1) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(intW1) = ""
                Next
                ' The period totals and the Ho totals are single strings, not array slots, so they
                ' are blanked separately from the loop.
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukei = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukei = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukei = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukei = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukeiHo = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukeiHo = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukeiHo = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukeiHo = ""

                ' These six arrays have 33 slots, indices 0 to 32. The loop fills 0 to 31, so
                ' index 32 keeps Nothing.
                .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu = New String(32) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke = New String(32) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa = New String(32) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan = New String(32) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu = New String(32) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota = New String(32) {}
                For intW21 = 0 To 31
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(intW21) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(intW21) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(intW21) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(intW21) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(intW21) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(intW21) = ""
                Next


                ' This table uses the same sizing as the first one: 34 slots each, with indices 0
                ' to 32 blanked. It has totals but no Ho totals.
                .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki = New String(33) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki = New String(33) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki = New String(33) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan = New String(33) {}
                For intW22 = 0 To 32
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(intW22) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(intW22) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(intW22) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(intW22) = ""
                Next
                .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4kiGoukei = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3kiGoukei = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2kiGoukei = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessanGoukei = ""


                ' The Hyou2 arrays have indices 0 to 15 and are blanked from 1 to 15. Index 0
                ' therefore stays Nothing, and the blanked positions run from 1.
                .KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki = New String(15) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki = New String(15) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan = New String(15) {}

                For intW3 = 1 To 15
                    .KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen3ki(intW3) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(intW3) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(intW3) = ""
                Next

                ' Hyou3 follows the same pattern as Hyou2: indices 1 to 9 are blanked out of 0 to
                ' 9, and index 0 stays Nothing.
                .KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki = New String(9) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki = New String(9) {}
                .KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan = New String(9) {}

                For intW3 = 1 To 9
                    .KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen3ki(intW3) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(intW3) = ""
                    .KeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(intW3) = ""
                Next

                ' The Hyou4, Hyou5 and Hyou7 items, plus the trailing TextW1_10Tekiyou, are scalar
                ' strings with no arrays, so each is blanked once by direct assignment.
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1HouteigaiRoudouSaigaiUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu2 = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1KensetugyouTaishokukinUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1KoyouhokenUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1TaishokukinKigyounenkinUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W2EigyouNensuu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W2MinjiSaiseiKaishakouseiUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W3BousaikyouteiUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W4EigyouTeisiShobunUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W4ShijiShobunUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W5KansaJusin = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W5KeiriSikenGoukakushaNinzuu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W5KouninKaikeisiNinzuu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W6KenkyuuKaihatuHi = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W7KensetuKikaiHoyuuSuu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso14001Umu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso9001Umu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W8EcoActionUmu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JoseiNintei = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JisedaiNintei = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1_9WakamonoKoyou = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1_10SyuugyouRireki = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou4W1_10SyuugyouRirekiTekiyo = ""

                .KeieijikouShinsaNyuuryokuDataList.Hyou5W9StaffSu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou5W9YouthStaffSu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou5W9NewYouthStaffSu = ""

                .KeieijikouShinsaNyuuryokuDataList.Hyou7W10CPDPoint = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou7W10GijutsuSu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou7W10LevelUpSu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou7W10GinouSu = ""
                .KeieijikouShinsaNyuuryokuDataList.Hyou7W10KoujoSu = ""
                .KeieijikouShinsaNyuuryokuDataList.TextW1_10Tekiyou = ""

            End With ' PrintDataYoko(intPageNumberYoko)

            ' This call comes only after the With block, so every field already holds an empty
            ' default, and any field it does not assign keeps that default. It receives the same
            ' flag that chose the title.
            SetData経営事項審査入力データリスト(boolUseKessankiHenkouValue)

        Catch Ex As Exception
            ' Any exception, including one raised inside the SetData call, goes back to the
            ' caller, and the page slot added above is not removed.
            Throw Ex
        Finally

            ' This runs on success and on failure alike, dropping the local lookup object.
            ChouhyouStruct = Nothing
        End Try
    End Sub


#End Region

End Class
