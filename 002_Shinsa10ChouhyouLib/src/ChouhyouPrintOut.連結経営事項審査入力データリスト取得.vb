' Adds one landscape page for the consolidated input data list (連結経営事項審査入力データリスト) to the
' horizontal print buffer PrintDataYoko, using the shared counter intPageNumberYoko as the index
' of the new page. The method grows the buffer by one slot, sets the report type and the report
' file name derived from it, and picks a title from a flag. It then fills every header field and
' table array on the page with empty strings and finally hands off to SetData連結経営事項審査入力データリスト with
' the same flag. Because the page is appended to shared buffers, each call adds exactly one more
' page after those already queued.
Partial Public Class ChouhyouPrintOut

#Region "連結経営事項審査入力データリスト"
    ''' <summary>
    ''' boolUseKessankiHenkouValue defaults to False. It does two things: it chooses the title text
    ''' below, and it is passed unchanged to SetData連結経営事項審査入力データリスト.
    ''' </summary>
    Private Sub GetData連結経営事項審査入力データリスト(Optional ByVal boolUseKessankiHenkouValue As Boolean = False)

        ' Used only to turn the report type into a report file name; it is set to Nothing in
        ' Finally whether or not the method succeeds.
        Dim Struct As New ChouhyouStruct
        Try
            ' The counter is increased before the array is resized so that it names the new last
            ' slot. For example, a counter of 2 becomes 3, and the array then holds indexes 0 to
            ' 3. Resizing first would leave index 3 out of bounds.
            intPageNumberYoko += 1

            ' Preserve keeps the pages already queued at lower indexes; only the new last slot
            ' starts with default values.
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            PrintDataYoko(intPageNumberYoko).Landscape = True

            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_RenketuKeieijikouShinsaNyuuryokuDataList

            ' The file name depends on IntChouhyouType, so the type must be assigned on the line
            ' above before this lookup runs.
            PrintDataYoko(intPageNumberYoko).ReportFileName = Struct.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)

            With PrintDataYoko(intPageNumberYoko)
                ' The 決算期変更 variant of the title is used only when the flag is True; otherwise the
                ' plain title is used.
                If boolUseKessankiHenkouValue Then
                    .RenketuKeieijikouShinsaNyuuryokuDataList.TextTitle = "連結【経営事項審査入力データリスト(決算期変更)】"
                Else
                    .RenketuKeieijikouShinsaNyuuryokuDataList.TextTitle = "連結【経営事項審査入力データリスト】"
                End If
                ' The date, application name, company name, permit number and fiscal period start
                ' as empty strings here instead of Nothing.
                .RenketuKeieijikouShinsaNyuuryokuDataList.TextDate = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.TextAppName = ""

                .RenketuKeieijikouShinsaNyuuryokuDataList.TextKigyoumei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.TextKyokabangou = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.TextKessanki = ""

                ' ReDim without Preserve drops any earlier contents of these members. A bound of
                ' 33 gives 34 slots (0 to 33), but the loop below blanks only 0 to 32, so slot 33
                ' is still Nothing when this method ends.
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(33)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(33)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(33)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(33)
                For ii As Integer = 0 To 32
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(ii) = ""
                Next
                ' These total fields, and the Ho totals below, are scalar strings, so they are
                ' blanked one by one rather than in the loop.
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukeiHo = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukeiHo = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukeiHo = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukeiHo = ""
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(33)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(33)
                ' Unlike its neighbours, this array has a bound of 32, so its 33 slots (0 to 32)
                ' are all blanked by the loop.
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(32)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(33)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(33)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(33)
                For ii As Integer = 0 To 32
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(ii) = ""
                Next
                ' These arrays use the same 0 to 33 sizing as the earlier Hyou1 arrays, and again
                ' only slots 0 to 32 are set to empty strings.
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(33)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(33)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(33)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(33)
                For ii As Integer = 0 To 32
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(ii) = ""
                Next
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4kiGoukei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3kiGoukei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2kiGoukei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessanGoukei = ""

                ' A bound of 7 gives slots 0 to 7, and the loop starts at 1. The Hyou2 arrays are
                ' therefore filled 1-based, and slot 0 stays Nothing. The Hyou3 arrays follow the
                ' same pattern with 1 to 9.
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(7)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(7)
                For ii As Integer = 1 To 7
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(ii) = ""
                Next
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(9)
                ReDim .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(9)
                For ii As Integer = 1 To 9
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(ii) = ""
                    .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(ii) = ""
                Next

                ' The remaining scalar fields of the Hyou4, Hyou5 and Hyou7 sections and the W1_10
                ' note are blanked, so every field on the page holds a string before the data step
                ' runs.
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1HouteigaiRoudouSaigaiUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu2 = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1KensetugyouTaishokukinUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1KoyouhokenUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1TaishokukinKigyounenkinUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W2EigyouNensuu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W2MinjiSaiseiKaishakouseiUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W3BousaikyouteiUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W4EigyouTeisiShobunUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W4ShijiShobunUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W5KansaJusin = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W5KeiriSikenGoukakushaNinzuu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W5KouninKaikeisiNinzuu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W6KenkyuuKaihatuHi = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W7KensetuKikaiHoyuuSuu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso14001Umu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso9001Umu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W8EcoActionUmu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JoseiNintei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JisedaiNintei = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1_9WakamonoKoyou = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1_10SyuugyouRireki = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1_10SyuugyouRirekiTekiyo = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou5W9StaffSu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou5W9YouthStaffSu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou5W9NewYouthStaffSu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10CPDPoint = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10GijutsuSu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10LevelUpSu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10GinouSu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10KoujoSu = ""
                .RenketuKeieijikouShinsaNyuuryokuDataList.TextW1_10Tekiyou = ""

            End With

            ' This runs only after the whole page has been blanked, so any value it assigns is not
            ' overwritten by the initialisation above. It receives the same flag that chose the
            ' title.
            SetData連結経営事項審査入力データリスト(boolUseKessankiHenkouValue)

        Catch ex As Exception
            ' Any failure goes back to the caller. If the failure happens after the resize, the
            ' new page slot and the increased counter stay in place.
            Throw ex
        Finally
            ' Finally runs on both success and failure, so the helper instance is released in
            ' either case.
            Struct = Nothing
        End Try
    End Sub
#End Region

End Class
