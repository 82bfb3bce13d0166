' Fills one report page from the PrintData entry at index intPageNumber. It pushes every value of
' that entry's RenketuKeieijikouShinsaNyuuryokuDataList into PrintControl1. Header texts go in
' first. Then come the per-row arrays of TableHyou1 with their named total cells, then the indexed
' rows of TableHyou2 and TableHyou3, and last the single named cells of TableHyou4, TableHyou5 and
' TableHyou6. The caller has to set intPageNumber to the page being printed before calling,
' because every value is read from that one entry.
Option Explicit On
Option Strict On
Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

    '印刷データ

    Private Sub SetRep連結経営事項審査入力データリスト()
        ' One counter serves every loop below; each For statement resets it, so no value carries
        ' over from one table block to the next.
        Dim i As Integer = 0
        Try
            ' Every read below indexes PrintData(intPageNumber) directly. An intPageNumber outside
            ' the bounds of PrintData therefore fails on the first SetText, and the Catch at the
            ' end passes that failure on.
            With PrintData(intPageNumber)
                ' The first argument is the name of a text field in the PrintControl1 layout. The
                ' second is the member of the page record with the same name, so a field renamed
                ' in the layout must also be renamed here.
                PrintControl1.SetText("TextTitle", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.TextTitle)
                PrintControl1.SetText("TextAppName", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.TextAppName)
                PrintControl1.SetText("TextKigyoumei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.TextKigyoumei)
                PrintControl1.SetText("TextKyokabangou", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.TextKyokabangou)
                PrintControl1.SetText("TextKessanki", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.TextKessanki)
                PrintControl1.SetText("TextDate", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.TextDate)
                PrintControl1.SetText("TextW1_10Tekiyou", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.TextW1_10Tekiyou)

                '表1
                For i = 0 To 32
                    ' Array index i maps to table row i + 3, so the 33 entries at 0 through 32
                    ' fill rows 3 through 35. For example, i = 0 lands on row 3 and i = 32 on row
                    ' 35. Columns 2 to 5 take the four periods in the order Chokuzen4ki,
                    ' Chokuzen3ki, Chokuzen2ki, KijunKessan. Each of these arrays needs at least
                    ' 33 elements, or indexing throws.
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 2, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4ki(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 3, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3ki(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 4, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2ki(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 5, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessan(i))
                Next
                ' The total cells are addressed by cell name instead of row and column. Their
                ' placement depends on the names defined in the TableHyou1 layout, not on the row
                ' offset used by the loops.
                PrintControl1.SetTableCellText("TableHyou1", "KanseiKoujidataChokuzen4kiGoukei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen4kiGoukei)
                PrintControl1.SetTableCellText("TableHyou1", "KanseiKoujidataChokuzen3kiGoukei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen3kiGoukei)
                PrintControl1.SetTableCellText("TableHyou1", "KanseiKoujidataChokuzen2kiGoukei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataChokuzen2kiGoukei)
                PrintControl1.SetTableCellText("TableHyou1", "KanseiKoujidataKijunKessanGoukei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1KanseiKoujidataKijunKessanGoukei)
                For i = 0 To 32
                    ' This second pass over the same rows 3 through 35 fills columns 6 to 11 from
                    ' six separate arrays, one column per array. Each array also needs at least 33
                    ' elements.
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 6, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu1kyuu(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 7, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKenshuuUke(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 8, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKanriHosa(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 9, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuKikan(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 10, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuu2Kyuu(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 11, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1GijutuShokuinsuuSonota(i))
                Next
                For i = 0 To 32
                    ' The third pass fills columns 12 to 15 with the Motouke arrays, in the same
                    ' period order as columns 2 to 5. Columns 2 to 15 are thus covered with no gap
                    ' across the three loops.
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 12, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4ki(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 13, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3ki(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 14, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2ki(i))
                    PrintControl1.SetTableCellText("TableHyou1", i + 3, 15, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessan(i))
                Next
                ' The Motouke totals are again addressed by cell name, so they do not depend on
                ' the row range of the loop above.
                PrintControl1.SetTableCellText("TableHyou1", "MotoukeKanseiKoujidataChokuzen4kiGoukei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen4kiGoukei)
                PrintControl1.SetTableCellText("TableHyou1", "MotoukeKanseiKoujidataChokuzen3kiGoukei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen3kiGoukei)
                PrintControl1.SetTableCellText("TableHyou1", "MotoukeKanseiKoujidataChokuzen2kiGoukei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataChokuzen2kiGoukei)
                PrintControl1.SetTableCellText("TableHyou1", "MotoukeKanseiKoujidataKijunKessanGoukei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou1MotoukeKanseiKoujidataKijunKessanGoukei)
                '表2
                For i = 1 To 7
                    ' Unlike table 1, table 2 uses the array index directly as the row, with no
                    ' offset, and the loop starts at 1. Rows 1 through 7 are filled, and element 0
                    ' of Hyou2Chokuzen2ki and Hyou2KijunKessan is never read. Both arrays need an
                    ' upper bound of at least 7.
                    PrintControl1.SetTableCellText("TableHyou2", i, 2, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou2Chokuzen2ki(i))
                    PrintControl1.SetTableCellText("TableHyou2", i, 3, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou2KijunKessan(i))
                Next

                '表3
                For i = 1 To 9
                    ' Table 3 follows the same pattern over rows 1 through 9. Element 0 is skipped
                    ' here too, and both arrays need an upper bound of at least 9.
                    PrintControl1.SetTableCellText("TableHyou3", i, 2, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou3Chokuzen2ki(i))
                    PrintControl1.SetTableCellText("TableHyou3", i, 3, PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou3KijunKessan(i))
                Next

                '表4
                PrintControl1.SetTableCellText("TableHyou4", "W1HouteigaiRoudouSaigaiUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1HouteigaiRoudouSaigaiUmu)
                ' From here on, each value goes to a single cell named in the call, so there is no
                ' row arithmetic. The cell name and the record member differ only by the Hyou4
                ' prefix.
                PrintControl1.SetTableCellText("TableHyou4", "W1KenkouhokenKouseinennkinhokenUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu)
                PrintControl1.SetTableCellText("TableHyou4", "W1KenkouhokenKouseinennkinhokenUmu2", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1KenkouhokenKouseinennkinhokenUmu2)
                PrintControl1.SetTableCellText("TableHyou4", "W1KensetugyouTaishokukinUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1KensetugyouTaishokukinUmu)
                PrintControl1.SetTableCellText("TableHyou4", "W1KoyouhokenUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1KoyouhokenUmu)
                PrintControl1.SetTableCellText("TableHyou4", "W1TaishokukinKigyounenkinUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1TaishokukinKigyounenkinUmu)

                '表5
                PrintControl1.SetTableCellText("TableHyou5", "W2EigyouNensuu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W2EigyouNensuu)
                ' These TableHyou5 cells are filled from members that carry the Hyou4 prefix. The
                ' target table is chosen only by the first argument, not by the member's prefix.
                PrintControl1.SetTableCellText("TableHyou5", "W2MinjiSaiseiKaishakouseiUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W2MinjiSaiseiKaishakouseiUmu)
                PrintControl1.SetTableCellText("TableHyou5", "W3BousaikyouteiUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W3BousaikyouteiUmu)
                PrintControl1.SetTableCellText("TableHyou5", "W4EigyouTeisiShobunUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W4EigyouTeisiShobunUmu)
                PrintControl1.SetTableCellText("TableHyou5", "W4ShijiShobunUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W4ShijiShobunUmu)
                PrintControl1.SetTableCellText("TableHyou5", "W5KansaJusin", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W5KansaJusin)
                PrintControl1.SetTableCellText("TableHyou5", "W5KeiriSikenGoukakushaNinzuu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W5KeiriSikenGoukakushaNinzuu)
                PrintControl1.SetTableCellText("TableHyou5", "W5KouninKaikeisiNinzuu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W5KouninKaikeisiNinzuu)
                PrintControl1.SetTableCellText("TableHyou5", "W6KenkyuuKaihatuHi", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W6KenkyuuKaihatuHi)
                PrintControl1.SetTableCellText("TableHyou5", "W7KensetuKikaiHoyuuSuu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W7KensetuKikaiHoyuuSuu)

                '表6
                PrintControl1.SetTableCellText("TableHyou6", "W8Iso14001Umu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso14001Umu)
                ' TableHyou6 is likewise filled from Hyou4-prefixed members. Only the cell name
                ' ties each value to its place on the page.
                PrintControl1.SetTableCellText("TableHyou6", "W8Iso9001Umu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W8Iso9001Umu)
                PrintControl1.SetTableCellText("TableHyou6", "W8EcoActionUmu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W8EcoActionUmu)

                ' The writes return to TableHyou4, taking members prefixed Hyou5 here and Hyou7 a
                ' few lines below. A member prefix is therefore no guide to the table that
                ' receives the value.
                PrintControl1.SetTableCellText("TableHyou4", "W9StaffSu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou5W9StaffSu)
                PrintControl1.SetTableCellText("TableHyou4", "W9YouthStaffSu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou5W9YouthStaffSu)
                PrintControl1.SetTableCellText("TableHyou4", "W9NewYouthStaffSu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou5W9NewYouthStaffSu)
                PrintControl1.SetTableCellText("TableHyou4", "W10CPDPoint", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10CPDPoint)
                PrintControl1.SetTableCellText("TableHyou4", "W10GijutsuSu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10GijutsuSu)
                PrintControl1.SetTableCellText("TableHyou4", "W10LevelUpSu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10LevelUpSu)
                PrintControl1.SetTableCellText("TableHyou4", "W10GinouSu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10GinouSu)
                PrintControl1.SetTableCellText("TableHyou4", "W10KoujoSu", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou7W10KoujoSu)
                ' These cells share the W1_9 prefix and are written into TableHyou4 under cell
                ' names matching the member names without the Hyou4 prefix.
                PrintControl1.SetTableCellText("TableHyou4", "W1_9JoseiNintei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JoseiNintei)
                PrintControl1.SetTableCellText("TableHyou4", "W1_9JisedaiNintei", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1_9JisedaiNintei)
                PrintControl1.SetTableCellText("TableHyou4", "W1_9WakamonoKoyou", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1_9WakamonoKoyou)
                ' W1_10SyuugyouRireki goes into a TableHyou4 cell, while the related
                ' TextW1_10Tekiyou value was placed in a header text field at the top.
                PrintControl1.SetTableCellText("TableHyou4", "W1_10SyuugyouRireki", PrintData(intPageNumber).RenketuKeieijikouShinsaNyuuryokuDataList.Hyou4W1_10SyuugyouRireki)
            End With

        Catch ex As Exception
            ' Any exception, such as an index out of range or an error raised by PrintControl1,
            ' propagates to the caller without being handled here. Because it is rethrown with
            ' Throw ex, the caller sees a stack trace that starts at this line.
            Throw ex
        End Try

    End Sub

End Class
