' Copies one page of data already prepared in PrintData into the preview form's PrintControl1. It
' covers a five-row grid of work amounts with ten columns per period, and three layouts of a staff
' roster. Each SetRep method reads the PrintData entry at index intPageNumber, so the caller must
' set intPageNumber to the page being shown before calling it. Values go either to named text
' fields through SetText, with names built from loop counters, or to table cells by row and column
' through SetTableCellText. No figures are computed here; totals and marks are printed exactly as
' PrintData holds them.
Imports Shinsa16CalcLib.BsExcelKeisan
Imports Shinsa16CalcLib.InputCheck
Imports System.Data.SqlServerCe

Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

#Region "通常帳票"
    ''' <summary>
    ''' 工事種類別完成工事高
    ''' </summary>
    Private Sub SetRep工事種類別完成工事高()
        ' Any exception raised while filling is caught and dropped by the empty Catch at the end.
        ' A failure partway through therefore leaves the later fields holding whatever they had
        ' before, and the caller is not told.
        Try
            Dim intKojiKindNo As Integer

            With Me
                ' intPageNumber selects the PrintData entry, and the same index is used for every
                ' field below, so all values on this page come from one entry.
                intKojiKindNo = intPageNumber
                .PrintControl1.SetText("Sinseisya", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Sinseisya)
                .PrintControl1.SetText("SinseisyaTitle", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.SinseisyaTitle)
                .PrintControl1.SetText("TextLine", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.TextLine)
                .PrintControl1.SetText("KeisanKijun", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KeisanKijun)
                ' Year and month arrive as arrays whose elements 1 and 2 each go into a separate
                ' field. For example, Nen(1) goes to ZenShinsa_ji_y1 and Nen(2) goes to
                ' ZenShinsa_ji_y2. Element 0 is never read here.
                .PrintControl1.SetText("ZenShinsa_ji_y1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_ji.Nen(1))
                .PrintControl1.SetText("ZenShinsa_ji_y2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_ji.Nen(2))
                .PrintControl1.SetText("ZenShinsa_ji_m1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_ji.Gatu(1))
                .PrintControl1.SetText("ZenShinsa_ji_m2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_ji.Gatu(2))
                .PrintControl1.SetText("ZenShinsa_sou_y1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_sou.Nen(1))
                .PrintControl1.SetText("ZenShinsa_sou_y2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_sou.Nen(2))
                .PrintControl1.SetText("ZenShinsa_sou_m1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_sou.Gatu(1))
                .PrintControl1.SetText("ZenShinsa_sou_m2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_sou.Gatu(2))
                ' The from and to periods are passed through cc.ConvStrAryToText with the
                ' arguments 1, 2 and "0", and each lands in a single field. The ji and sou periods
                ' above keep one field per element instead.
                .PrintControl1.SetText("ZenShinsa_from_y", cc.ConvStrAryToText(PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_from.Nen, 1, 2, "0"))
                .PrintControl1.SetText("ZenShinsa_from_m", cc.ConvStrAryToText(PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_from.Gatu, 1, 2, "0"))
                .PrintControl1.SetText("ZenShinsa_to_y", cc.ConvStrAryToText(PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_to.Nen, 1, 2, "0"))
                .PrintControl1.SetText("ZenShinsa_to_m", cc.ConvStrAryToText(PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenShinsa_to.Gatu, 1, 2, "0"))
                .PrintControl1.SetText("ZenzenShinsa_from_y", cc.ConvStrAryToText(PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenzenShinsa_from.Nen, 1, 2, "0"))
                .PrintControl1.SetText("ZenzenShinsa_from_m", cc.ConvStrAryToText(PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenzenShinsa_from.Gatu, 1, 2, "0"))
                .PrintControl1.SetText("ZenzenShinsa_to_y", cc.ConvStrAryToText(PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenzenShinsa_to.Nen, 1, 2, "0"))
                .PrintControl1.SetText("ZenzenShinsa_to_m", cc.ConvStrAryToText(PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.ZenzenShinsa_to.Gatu, 1, 2, "0"))
                ' The current-period ji and sou values follow the same element-per-field pattern
                ' as the previous-period ones above, with the Zen prefix dropped from the field
                ' names.
                .PrintControl1.SetText("Shinsa_ji_y1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Shinsa_ji.Nen(1))
                .PrintControl1.SetText("Shinsa_ji_y2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Shinsa_ji.Nen(2))
                .PrintControl1.SetText("Shinsa_ji_m1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Shinsa_ji.Gatu(1))
                .PrintControl1.SetText("Shinsa_ji_m2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Shinsa_ji.Gatu(2))
                .PrintControl1.SetText("Shinsa_sou_y1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Shinsa_sou.Nen(1))
                .PrintControl1.SetText("Shinsa_sou_y2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Shinsa_sou.Nen(2))
                .PrintControl1.SetText("Shinsa_sou_m1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Shinsa_sou.Gatu(1))
                .PrintControl1.SetText("Shinsa_sou_m2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Shinsa_sou.Gatu(2))
                ' Rows 1 to 5 share this loop. The If below skips the type codes and names for row
                ' 5, so no Gyousyu5_* or Kousyu5_* field is ever set, while row 5 still gets all
                ' its amount fields.
                For i As Integer = 1 To 5
                    'Gyousyu1からGyousyu4のセット
                    If i < 5 Then
                        ' GyousyuCode has three elements, 1 to 3, and each is printed into its own
                        ' field, such as Gyousyu2_code3 for row 2.
                        .PrintControl1.SetText("Gyousyu" & i & "_code1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).GyousyuCode(1))
                        .PrintControl1.SetText("Gyousyu" & i & "_code2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).GyousyuCode(2))
                        .PrintControl1.SetText("Gyousyu" & i & "_code3", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).GyousyuCode(3))
                        .PrintControl1.SetText("Kousyu" & i & "_1", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).Kousyu1)
                        .PrintControl1.SetText("Kousyu" & i & "_2", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).Kousyu2)
                    End If
                    '「ZenKouji1_1」　～「ZenKouji5_10」のセット

                    For j As Integer = 1 To 10
                        ' Field names are built from both counters: i=3 and j=7 give
                        ' "ZenKouji3_7". The row total below uses the bare name "ZenKouji3", so
                        ' the row number and the underscore form must match the template's field
                        ' names exactly.
                        .PrintControl1.SetText("ZenKouji" & i & "_" & j, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).ZenKouji(j))
                    Next
                    '「ZenKouji1」　～「ZenKouji5」のセット
                    .PrintControl1.SetText("ZenKouji" & i, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).ZenKoujiGaku)

                    ' The before-previous period gets only this single row total, with no
                    ' per-column breakdown like ZenKouji has.
                    .PrintControl1.SetText("ZenzenKouji" & i, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).ZenzenKoujiGaku)

                    '「ZenMotoKouji1_1」　～「ZenMotoKouji5_10」のセット
                    For j As Integer = 1 To 10
                        ' The previous-period Motouke amounts repeat the ten-columns-plus-total
                        ' pattern under names such as ZenMotoKouji2_10 and ZenMotoKouji2, and a
                        ' single before-previous total sits beside them.
                        .PrintControl1.SetText("ZenMotoKouji" & i & "_" & j, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).ZenMotoukeKouji(j))
                    Next
                    '「ZenMotoKouji1」　～「ZenMotoKouji5」のセット
                    .PrintControl1.SetText("ZenMotoKouji" & i, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).ZenMotoukeKoujiGaku)
                    .PrintControl1.SetText("ZenzenMotoKouji" & i, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).ZenzenMotoukeKoujiGaku)
                    '「Kouji1_1」　～「Kouji5_10」のセット
                    For j As Integer = 1 To 10
                        ' The current-period amounts get ten columns per row, but unlike the
                        ' previous period no row total is set for them.
                        .PrintControl1.SetText("Kouji" & i & "_" & j, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).Kouji(j))
                    Next
                    '「MotoKouji1_1」　～「MotoKouji5_10」のセット
                    For j As Integer = 1 To 10
                        .PrintControl1.SetText("MotoKouji" & i & "_" & j, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.KoujiData(i).MotoukeKouji(j))
                    Next
                Next
                '「Kei_ZenKouji1」　～　「Kei_ZenKouji10」のセット
                For i As Integer = 1 To 10
                    ' Column totals across the five rows come ready-made from the Goukei_* arrays,
                    ' indexed 1 to 10. Nothing is summed here, so the printed totals agree with
                    ' the row values only as far as PrintData already does.
                    .PrintControl1.SetText("Kei_ZenKouji" & i, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Goukei_ZenKouji(i))
                Next
                '「Kei_ZenMotouke1」　～「Kei_ZenMotouke10」のセット  
                For i As Integer = 1 To 10
                    .PrintControl1.SetText("Kei_ZenMotouke" & i, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Goukei_ZenMotoukeKouji(i))
                Next
                '「Kei_Kouji1」　～「Kei_Kouji10」のセット   
                For i As Integer = 1 To 10
                    .PrintControl1.SetText("Kei_Kouji" & i, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Goukei_Kouji(i))
                Next
                '「Kei_Motouke1」　～「Kei_Motouke10」のセット    
                For i As Integer = 1 To 10
                    .PrintControl1.SetText("Kei_Motouke" & i, PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Goukei_MotoukeKouji(i))
                Next
                '「Tokurei_Ari」　のセット 
                .PrintControl1.SetText("Tokurei_Ari", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Tokurei_Ari)
                '「Tokurei_Nashi」　のセット
                .PrintControl1.SetText("Tokurei_Nashi", PrintData(intKojiKindNo).KoujishuruibetuKanseikoujidaka.Tokurei_Nashi)
            End With

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the standard roster layout: the header fields, the Page1 to Page3 fields, and then 30
    ''' rows of Table1, one per index 1 to 30 of the Hyou1 arrays.
    ''' </summary>
    Private Sub SetRep技術職員名簿()
        Try
            Dim i As Integer
            ' i counts table rows and is advanced once per person, so inside the loop row i always
            ' equals the array index k.
            i = 0
            With Me
                Dim intGijutuShokuinMeibo As Integer

                ' Every index from 1 to 30 is written even when a page holds fewer people. The
                ' rows past the last person print whatever the arrays hold at those indexes.
                intGijutuShokuinMeibo = intPageNumber
                .PrintControl1.SetText("Sinseisya", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Sinseisya)
                .PrintControl1.SetText("SinseisyaTitle", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.SinseisyaTitle)
                .PrintControl1.SetText("TextLine", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.TextLine)
                .PrintControl1.SetText("Page1", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Page1)
                .PrintControl1.SetText("Page2", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Page2)
                .PrintControl1.SetText("Page3", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Page3)
                For k As Integer = 1 To 30
                    i += 1
                    ' Column 0 gets the row number itself rather than a value from PrintData.
                    ' Columns 5 and 6 are not written in this loop, so whatever the template holds
                    ' there stays.
                    .PrintControl1.SetTableCellText("Table1", i, 0, i)
                    .PrintControl1.SetTableCellText("Table1", i, 1, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1ShinkiKeisai(k))
                    .PrintControl1.SetTableCellText("Table1", i, 2, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1Shimei(k))
                    .PrintControl1.SetTableCellText("Table1", i, 3, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1Seinengappi(k))
                    .PrintControl1.SetTableCellText("Table1", i, 4, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1ManNenrei(k))
                    ' Each code is split into parts, and each part goes into its own cell.
                    ' GyoushuCode1 uses columns 7 and 8, YuusikakuKubunCode1 uses columns 9 to 11,
                    ' and KoushuuJukou1 uses column 12.
                    .PrintControl1.SetTableCellText("Table1", i, 7, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1GyoushuCode1(k).Code1)
                    .PrintControl1.SetTableCellText("Table1", i, 8, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1GyoushuCode1(k).Code2)
                    .PrintControl1.SetTableCellText("Table1", i, 9, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(k).Code1)
                    .PrintControl1.SetTableCellText("Table1", i, 10, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(k).Code2)
                    .PrintControl1.SetTableCellText("Table1", i, 11, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(k).Code3)
                    .PrintControl1.SetTableCellText("Table1", i, 12, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1KoushuuJukou1(k))
                    ' The second set repeats the same pattern six columns to the right: columns 13
                    ' and 14, then 15 to 17, then the Jukou value in column 18.
                    .PrintControl1.SetTableCellText("Table1", i, 13, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1GyoushuCode2(k).Code1)
                    .PrintControl1.SetTableCellText("Table1", i, 14, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1GyoushuCode2(k).Code2)
                    .PrintControl1.SetTableCellText("Table1", i, 15, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(k).Code1)
                    .PrintControl1.SetTableCellText("Table1", i, 16, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(k).Code2)
                    .PrintControl1.SetTableCellText("Table1", i, 17, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(k).Code3)
                    .PrintControl1.SetTableCellText("Table1", i, 18, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1KoushuuJukou2(k))
                    .PrintControl1.SetTableCellText("Table1", i, 19, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1KanriGijutushaShikakushaKoufuBangou(k))
                    .PrintControl1.SetTableCellText("Table1", i, 20, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1GijutushaCPDpts(k))
                    ' Table2 column 0 is blanked for each row every time a page is filled, so a
                    ' value left there by an earlier fill does not remain.
                    .PrintControl1.SetTableCellText("Table2", i, 0, "")
                    ' Column 1 was just written with the ShinkiKeisai value. When that value is
                    ' empty, the cell is overwritten with Hyou2Maru for the same person, so the
                    ' fallback works only because this runs after the first write. In VB, = "" is
                    ' also true for a Nothing string.
                    If PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1ShinkiKeisai(k) = "" Then
                        .PrintControl1.SetTableCellText("Table1", i, 1, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou2Maru(k))
                    End If
                Next
                For a As Integer = i + 1 To 30
                    .PrintControl1.SetTableCellText("Table2", a, 0, "")
                    .PrintControl1.SetTableCellText("Table1", a, 0, a)

                    For b As Integer = 1 To 19
                        If b = 5 Or b = 6 Then
                        Else
                            .PrintControl1.SetTableCellText("Table1", a, b, "")

                        End If
                    Next
                Next

            End With
        Catch ex As Exception
            ' Unlike the completed-work method, errors here are passed on to the caller by
            ' rethrowing the same exception object.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Fills an alternate roster layout with the same header fields as the standard one and 30 rows
    ''' in Table1. From the code columns onward, its columns sit one place to the right of the
    ''' standard layout.
    ''' </summary>
    Private Sub SetRep滋賀県版_技術職員名簿()
        Try
            Dim i As Integer
            With Me
                Dim intGijutuShokuinMeibo As Integer

                intGijutuShokuinMeibo = intPageNumber
                .PrintControl1.SetText("Sinseisya", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Sinseisya)
                .PrintControl1.SetText("SinseisyaTitle", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.SinseisyaTitle)
                .PrintControl1.SetText("TextLine", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.TextLine)
                .PrintControl1.SetText("Page1", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Page1)
                .PrintControl1.SetText("Page2", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Page2)
                .PrintControl1.SetText("Page3", PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Page3)
                For i = 1 To 30
                    ' Column 0 takes the Hyou1Renban value rather than the loop counter, so the
                    ' printed sequence number comes from PrintData.
                    .PrintControl1.SetTableCellText("Table1", i, 0, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1Renban(i))
                    ' Columns 1 to 3 are blanked first. Column 1 is written again at the end of
                    ' the row.
                    .PrintControl1.SetTableCellText("Table1", i, 1, "")
                    .PrintControl1.SetTableCellText("Table1", i, 2, "")
                    .PrintControl1.SetTableCellText("Table1", i, 3, "")
                    .PrintControl1.SetTableCellText("Table1", i, 4, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1Shimei(i))
                    .PrintControl1.SetTableCellText("Table1", i, 5, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1Seinengappi(i))
                    ' Columns 6 and 7 receive the fixed text "6" and "2" on every row, regardless
                    ' of the person data.
                    .PrintControl1.SetTableCellText("Table1", i, 6, "6")
                    .PrintControl1.SetTableCellText("Table1", i, 7, "2")
                    ' From here the code columns are shifted one to the right compared with the
                    ' standard layout; for example, GyoushuCode1.Code1 goes to column 8 instead of
                    ' 7. Hyou1ManNenrei and Hyou1GijutushaCPDpts are not printed in this layout.
                    .PrintControl1.SetTableCellText("Table1", i, 8, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1GyoushuCode1(i).Code1)
                    .PrintControl1.SetTableCellText("Table1", i, 9, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1GyoushuCode1(i).Code2)
                    .PrintControl1.SetTableCellText("Table1", i, 10, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(i).Code1)
                    .PrintControl1.SetTableCellText("Table1", i, 11, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(i).Code2)
                    .PrintControl1.SetTableCellText("Table1", i, 12, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode1(i).Code3)
                    .PrintControl1.SetTableCellText("Table1", i, 13, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1KoushuuJukou1(i))
                    .PrintControl1.SetTableCellText("Table1", i, 14, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1GyoushuCode2(i).Code1)
                    .PrintControl1.SetTableCellText("Table1", i, 15, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1GyoushuCode2(i).Code2)
                    .PrintControl1.SetTableCellText("Table1", i, 16, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(i).Code1)
                    .PrintControl1.SetTableCellText("Table1", i, 17, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(i).Code2)
                    .PrintControl1.SetTableCellText("Table1", i, 18, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1YuusikakuKubunCode2(i).Code3)
                    .PrintControl1.SetTableCellText("Table1", i, 19, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1KoushuuJukou2(i))
                    .PrintControl1.SetTableCellText("Table1", i, 20, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou1KanriGijutushaShikakushaKoufuBangou(i))
                    .PrintControl1.SetTableCellText("Table2", i, 0, "")
                    ' This is written last, so it replaces the blank set in column 1 on every row.
                    ' Unlike the standard layout, it does not check ShinkiKeisai first.
                    .PrintControl1.SetTableCellText("Table1", i, 1, PrintData(intGijutuShokuinMeibo).GijutuShokuinMeibo.Hyou2Maru(i))
                Next

            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Fills the detailed roster, where each person takes two consecutive rows of Table1. Its
    ''' header fields are named TextSinseisha, PageNo and TextDate rather than the names used by the
    ''' other roster layouts.
    ''' </summary>
    Private Sub SetRep技術職員名簿詳細()
        Try

            Dim k As Integer
            Dim intGijutuShokuinMeiboShousai As Integer

            With Me
                intGijutuShokuinMeiboShousai = intPageNumber
                .PrintControl1.SetText("TextSinseisha", PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.TextSinseisha)
                .PrintControl1.SetText("PageNo", PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.PageNo)
                .PrintControl1.SetText("TextDate", PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.TextDate)
                For i As Integer = 1 To 30
                    ' k is the first of the person's two rows: i=1 gives rows 2 and 3, and i=30
                    ' gives rows 60 and 61. This method never writes rows 0 and 1.
                    k = (i * 2)
                    ' Columns 0 to 5 are written only on the first row, k. The second row leaves
                    ' those cells as the template has them.
                    .PrintControl1.SetTableCellText("Table1", k, 0, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1Renban(i))
                    .PrintControl1.SetTableCellText("Table1", k, 1, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1No(i))
                    .PrintControl1.SetTableCellText("Table1", k, 2, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1ShinkiKeisai(i))
                    .PrintControl1.SetTableCellText("Table1", k, 3, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1Shimei(i))
                    .PrintControl1.SetTableCellText("Table1", k, 4, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1Seinengappi(i))
                    .PrintControl1.SetTableCellText("Table1", k, 5, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1ManNenrei(i))

                    ' The first set of code and name pairs goes on row k in columns 6 to 10. The
                    ' second set goes on row k+1 in the same columns, so the two sets line up
                    ' vertically.
                    .PrintControl1.SetTableCellText("Table1", k, 6, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1Gyoushu1(i).Code)
                    .PrintControl1.SetTableCellText("Table1", k, 7, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1Gyoushu1(i).Name)
                    .PrintControl1.SetTableCellText("Table1", k, 8, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun1(i).Code)
                    .PrintControl1.SetTableCellText("Table1", k, 9, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun1(i).Name)
                    .PrintControl1.SetTableCellText("Table1", k, 10, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1KoushuuJukou1(i))

                    .PrintControl1.SetTableCellText("Table1", k + 1, 6, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1Gyoushu2(i).Code)
                    .PrintControl1.SetTableCellText("Table1", k + 1, 7, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1Gyoushu2(i).Name)
                    .PrintControl1.SetTableCellText("Table1", k + 1, 8, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun2(i).Code)
                    .PrintControl1.SetTableCellText("Table1", k + 1, 9, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1YuusikakuKubun2(i).Name)
                    .PrintControl1.SetTableCellText("Table1", k + 1, 10, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1KoushuuJukou2(i))

                    ' Column 11 is also split across the two rows:
                    ' Hyou1KanriGijutushaShikakushaKoufuBangou goes on row k, and
                    ' Hyou1GijutushakbnCPDptsLevelLevelupYMD goes on row k+1.
                    .PrintControl1.SetTableCellText("Table1", k, 11, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1KanriGijutushaShikakushaKoufuBangou(i))
                    .PrintControl1.SetTableCellText("Table1", k + 1, 11, PrintData(intGijutuShokuinMeiboShousai).GijutuShokuinMeiboShousai.Hyou1GijutushakbnCPDptsLevelLevelupYMD(i))


                Next

            End With
        Catch ex As Exception
            ' Exceptions go back to the caller, as in the other roster methods.
            Throw ex
        End Try
    End Sub
#End Region

End Class
