' Fills the print layout held in PrintControl1 for one preview page of the simulation and graph
' reports, reading every value from the PrintData entry selected by intPageNumber. Three table
' methods copy entries 0 to 100 of a row array into a layout table: rows 1 to 50 carry entries 1
' to 50 on the left half and entries 51 to 100 on the right half, and entry 0 sits alone in row
' 51. Four graph methods set the header texts, then decode a chart image from the page's stream
' and draw it at the top-left corner of the layout area named TextGraph, on the Graphics they are
' given. Every method rethrows whatever fails, so the caller decides how a failed page ends.
Imports Musashi.RprtNET
Imports Shinsa16CalcLib
Imports System.Drawing.Printing

Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the header texts and the eight-column simulation table from the
    ''' SimuKoumokubetuKanseikoujidataHyou data of the current page. TableRow must hold indices 0 to
    ''' 100; a shorter array throws partway through, and the cells written before that point remain
    ''' set.
    ''' </summary>
    Private Sub SetRep項目別グラフシミュレーション_完成工事高_表()

        ' Any exception ends the filling where it happens. Cells already set keep their values,
        ' later ones are not written, and the exception reaches the caller.
        Try


            ' Layout row being written. Its initial 0 is never used, because each block assigns it
            ' before writing cells.
            Dim intRowNumber As Integer = 0

            With Me
                ' intPageNumber has to point at the page being rendered before this runs, because
                ' every read below goes through this one PrintData index.
                Dim intIndex As Integer = intPageNumber
                '============================================================================================================(1) 項目別グラフシミュレーション(完成工事高)
                .PrintControl1.SetText("TextDate", PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TextDate) '作成年月日
                .PrintControl1.SetText("TextAppName", PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TextAppName) '作成対象

                ' Header cells are addressed by name inside TableHeader, while the body cells of
                ' Table1 further down are addressed by row and column number.
                .PrintControl1.SetTableCellText("TableHeader", "Kigyoumei", PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.Kigyoumei) '企業名
                .PrintControl1.SetTableCellText("TableHeader", "KyokaBangou", PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.KyokaBangou) '許可番号
                .PrintControl1.SetTableCellText("TableHeader", "Kessannki", PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.Kessannki) '決算期
                .PrintControl1.SetTableCellText("TableHeader", "KoushuName", PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.KoushuName) '工種Name


                ' The same heading text goes into both the left and the right title cell, so each
                ' half of the split table shows it.
                .PrintControl1.SetTableCellText("Table1", "TextHeikinTitleLeft", PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TextHeikinTitle)
                .PrintControl1.SetTableCellText("Table1", "TextHeikinTitleReight", PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TextHeikinTitle)

                ' Left half. Entry k goes to row k, columns 0 to 7. For example, entry 7 lands in
                ' row 7, with its increase rate in column 0 and its optimum flag in column 7.
                For RecordIndex As Integer = 1 To 50
                    intRowNumber = RecordIndex

                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 0, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).ZougenRitu) '増減率
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 1, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).ZougenTi) '増減値
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 2, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).Kankoudaka) '完工高
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 3, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).Heikin) '平均
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 4, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).X1) 'X1
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 5, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).W) 'W
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 6, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).P) 'P
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 7, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).Sai) '最適
                Next

                ' Entry 0 is placed after the fifty rows, in row 51, and in the left columns only.
                ' Nothing in this method writes the right half of row 51.
                intRowNumber = 51
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 0, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(0).ZougenRitu) '増減率
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 1, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(0).ZougenTi) '増減値
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 2, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(0).Kankoudaka) '完工高
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 3, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(0).Heikin) '平均
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 4, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(0).X1) 'X1
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 5, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(0).W) 'W
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 6, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(0).P) 'P
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 7, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(0).Sai) '最適

                ' Right half. Entry k goes to row k − 50, columns 9 to 16: entry 51 goes to row 1
                ' and entry 100 to row 50. Column 8 is skipped, so it keeps whatever the layout
                ' defines.
                For RecordIndex As Integer = 51 To 100
                    intRowNumber = RecordIndex - 50

                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 9, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).ZougenRitu) '増減率
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 10, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).ZougenTi) '増減値
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 11, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).Kankoudaka) '完工高
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 12, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).Heikin) '平均
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 13, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).X1) 'X1
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 14, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).W) 'W
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 15, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).P) 'P
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 16, PrintData(intIndex).SimuKoumokubetuKanseikoujidataHyou.TableRow(RecordIndex).Sai) '最適
                Next

            End With

        Catch ex As Exception
            ' Throw without an operand rethrows the caught exception with its original stack
            ' trace. The Catch adds no handling of its own.
            Throw
        End Try


    End Sub


    ''' <summary>
    ''' Fills the header texts and the six-column engineer-qualification table from the
    ''' SimuGijutushaShikakuSuuHyou data of the current page. It uses the same row split as the
    ''' other tables, but the columns are narrower, and it writes no heading-title cells. TableRow
    ''' must again cover indices 0 to 100.
    ''' </summary>
    Private Sub SetRep項目別グラフシミュレーション_技術者資格_表()

        Try


            ' Assigned before each use, as in the other table methods.
            Dim intRowNumber As Integer = 0

            With Me
                ' Selects the PrintData entry for the page currently being rendered.
                Dim intIndex As Integer = intPageNumber
                '============================================================================================================(2) 項目別グラフシミュレーション(技術者資格数)
                .PrintControl1.SetText("TextDate", PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TextDate) '作成年月日
                .PrintControl1.SetText("TextAppName", PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TextAppName) '作成対象

                .PrintControl1.SetTableCellText("TableHeader", "Kigyoumei", PrintData(intIndex).SimuGijutushaShikakuSuuHyou.Kigyoumei) '企業名
                .PrintControl1.SetTableCellText("TableHeader", "KyokaBangou", PrintData(intIndex).SimuGijutushaShikakuSuuHyou.KyokaBangou) '許可番号
                .PrintControl1.SetTableCellText("TableHeader", "Kessannki", PrintData(intIndex).SimuGijutushaShikakuSuuHyou.Kessannki) '決算期
                .PrintControl1.SetTableCellText("TableHeader", "KoushuName", PrintData(intIndex).SimuGijutushaShikakuSuuHyou.KoushuName) '工種Name

                ' Entry k goes to row k, columns 0 to 5. Columns Z and P sit in columns 3 and 4
                ' here, because this table has no average or X1 columns.
                For RecordIndex As Integer = 1 To 50
                    intRowNumber = RecordIndex

                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 0, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).ZougenRitu) '増減率
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 1, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).ZougenTi) '増減値
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 2, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).GijutushaShikakuSuu) '技術者資格数
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 3, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).Z) 'Z
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 4, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).P) 'P
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 5, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).Sai) '最適
                Next

                ' Entry 0 goes to row 51, left columns only, after the fifty numbered rows.
                intRowNumber = 51

                .PrintControl1.SetTableCellText("Table1", intRowNumber, 0, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(0).ZougenRitu) '増減率
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 1, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(0).ZougenTi) '増減値
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 2, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(0).GijutushaShikakuSuu) '技術者資格数
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 3, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(0).Z) 'Z
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 4, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(0).P) 'P
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 5, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(0).Sai) '最適

                ' Entries 51 to 100 go to rows 1 to 50 in columns 7 to 12; for example, entry 60
                ' lands in row 10. Column 6 is left unwritten between the two halves.
                For RecordIndex As Integer = 51 To 100
                    intRowNumber = RecordIndex - 50

                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 7, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).ZougenRitu) '増減率
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 8, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).ZougenTi) '増減値
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 9, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).GijutushaShikakuSuu) '技術者資格数
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 10, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).Z) 'Z
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 11, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).P) 'P
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 12, PrintData(intIndex).SimuGijutushaShikakuSuuHyou.TableRow(RecordIndex).Sai) '最適
                Next


            End With

        Catch ex As Exception
            ' Rethrows unchanged, so a failure here ends the fill partway, as in the first table.
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Fills the header texts and the eight-column equity simulation table from the
    ''' SimuKoumokubetuJikoShihonHyou data of the current page. It uses the same column positions as
    ''' the first table, 0 to 7 and 9 to 16, but writes no heading-title cells. TableRow must cover
    ''' indices 0 to 100.
    ''' </summary>
    Private Sub SetRep項目別グラフシミュレーション_自己資本額_表()

        Try


            ' Assigned before each use.
            Dim intRowNumber As Integer = 0

            With Me
                ' Page index used for every PrintData read in this method.
                Dim intIndex As Integer = intPageNumber
                '============================================================================================================(3) 項目別グラフシミュレーション(自己資本額)
                .PrintControl1.SetText("TextDate", PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TextDate) '作成年月日
                .PrintControl1.SetText("TextAppName", PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TextAppName) '作成対象

                .PrintControl1.SetTableCellText("TableHeader", "Kigyoumei", PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.Kigyoumei) '企業名
                .PrintControl1.SetTableCellText("TableHeader", "KyokaBangou", PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.KyokaBangou) '許可番号
                .PrintControl1.SetTableCellText("TableHeader", "Kessannki", PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.Kessannki) '決算期
                .PrintControl1.SetTableCellText("TableHeader", "KoushuName", PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.KoushuName) '工種Name

                ' Entry k goes to row k. The X2 and X2-1 values occupy columns 3 and 4, and Y
                ' occupies column 5.
                For RecordIndex As Integer = 1 To 50
                    intRowNumber = RecordIndex

                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 0, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).ZougenRitu) '増減率
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 1, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).ZougenTi) '増減値
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 2, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).JikoShihinGaku) '自己資本額
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 3, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).X2) 'X2
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 4, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).X21) 'X2-1
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 5, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).Y) 'Y
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 6, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).P) 'P
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 7, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).Sai) '最適

                Next

                ' Entry 0 is written to row 51 on the left half only.
                intRowNumber = 51

                .PrintControl1.SetTableCellText("Table1", intRowNumber, 0, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(0).ZougenRitu) '増減率
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 1, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(0).ZougenTi) '増減値
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 2, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(0).JikoShihinGaku) '自己資本額
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 3, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(0).X2) 'X2
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 4, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(0).X21) 'X2-1
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 5, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(0).Y) 'Y
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 6, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(0).P) 'P
                .PrintControl1.SetTableCellText("Table1", intRowNumber, 7, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(0).Sai) '最適

                ' Entry k goes to row k − 50 in columns 9 to 16: entry 51 goes to row 1 and entry
                ' 100 to row 50. Column 8 is skipped.
                For RecordIndex As Integer = 51 To 100
                    intRowNumber = RecordIndex - 50

                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 9, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).ZougenRitu) '増減率
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 10, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).ZougenTi) '増減値
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 11, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).JikoShihinGaku) '自己資本額
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 12, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).X2) 'X2
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 13, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).X21) 'X2-1
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 14, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).Y) 'Y
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 15, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).P) 'P
                    .PrintControl1.SetTableCellText("Table1", intRowNumber, 16, PrintData(intIndex).SimuKoumokubetuJikoShihonHyou.TableRow(RecordIndex).Sai) '最適

                Next


            End With

        Catch ex As Exception
            ' Rethrows unchanged to the caller.
            Throw
        End Try


    End Sub
    ''' <summary>
    ''' Sets the header texts and the title for the item-by-item simulation graph page, then draws
    ''' its chart image onto the Graphics passed in. The layout must define a TextGraph area, and
    ''' the page data must carry a readable image stream.
    ''' </summary>
    Private Sub SetRep項目別グラフシミュレーショングラフ(ByVal g As System.Drawing.Graphics)

        Try


            ' Receives the TextGraph area's bounds as computed for this Graphics. Only its Left
            ' and Top are used further down.
            Dim rect As New System.Drawing.RectangleF
            ' Holds the decoded chart only long enough to draw it, and is disposed right after.
            Dim img As System.Drawing.Image

            With Me

                ' Page index used for every PrintData read below.
                Dim intIndex As Integer = intPageNumber

                '項目別グラフシミュレーションのテキスト
                .PrintControl1.SetText("TextDate", PrintData(intIndex).SimuKoumokubetuGraph.TextDate)
                .PrintControl1.SetText("TextAppName", PrintData(intIndex).SimuKoumokubetuGraph.TextAppName)
                ' TextTitle is set only by the graph methods, not by the table methods.
                .PrintControl1.SetText("TextTitle", PrintData(intIndex).SimuKoumokubetuGraph.TextTitle)
                .PrintControl1.SetTableCellText("TableHeader", "Kigyoumei", PrintData(intIndex).SimuKoumokubetuGraph.Kigyoumei) '企業名
                .PrintControl1.SetTableCellText("TableHeader", "KyokaBangou", PrintData(intIndex).SimuKoumokubetuGraph.KyokaBangou) '許可番号
                .PrintControl1.SetTableCellText("TableHeader", "Kessannki", PrintData(intIndex).SimuKoumokubetuGraph.Kessannki) '決算期
                .PrintControl1.SetTableCellText("TableHeader", "KoushuName", PrintData(intIndex).SimuKoumokubetuGraph.KoushuName) '工種Name

                ' The area is measured against the Graphics being drawn on, so its position
                ' follows the surface passed in.
                rect = .PrintControl1.GetRectangle(g, "TextGraph")

                ' Decodes the chart from the stored stream. Image.FromStream throws
                ' ArgumentException if the stream holds no valid image data, and the Catch below
                ' passes that exception on.
                img = Image.FromStream(PrintData(intIndex).SimuKoumokubetuGraph.ChartImage)

                ' This DrawImage overload takes only a position, so the chart is drawn at its own
                ' size from the area's top-left corner. The area's width and height neither scale
                ' nor clip it.
                g.DrawImage(img, rect.Left, rect.Top)
                ' Releases the decoded image once it has been drawn, so each rendered page frees
                ' its own GDI+ image.
                img.Dispose()

            End With

        Catch ex As Exception
            Throw
        End Try



    End Sub

    ''' <summary>
    ''' Draws the score-positioning graph page. It follows the same steps as the item-by-item graph,
    ''' but sets no KoushuName cell in the header.
    ''' </summary>
    Private Sub SetRep評点ポジショニンググラフ(ByVal g As System.Drawing.Graphics)

        Try


            ' Only the corner of this rectangle is used for drawing.
            Dim rect As New System.Drawing.RectangleF
            Dim img As System.Drawing.Image

            With Me

                ' Page index used for every PrintData read below.
                Dim intIndex As Integer = intPageNumber

                '評点ポジショニンググラフのテキスト
                .PrintControl1.SetText("TextDate", PrintData(intIndex).HyoutenPositioningGraph.TextDate)
                .PrintControl1.SetText("TextAppName", PrintData(intIndex).HyoutenPositioningGraph.TextAppName)
                .PrintControl1.SetText("TextTitle", PrintData(intIndex).HyoutenPositioningGraph.TextTitle)
                .PrintControl1.SetTableCellText("TableHeader", "Kigyoumei", PrintData(intIndex).HyoutenPositioningGraph.Kigyoumei) '企業名
                .PrintControl1.SetTableCellText("TableHeader", "KyokaBangou", PrintData(intIndex).HyoutenPositioningGraph.KyokaBangou) '許可番号
                .PrintControl1.SetTableCellText("TableHeader", "Kessannki", PrintData(intIndex).HyoutenPositioningGraph.Kessannki) '決算期


                ' The layout must contain an area named TextGraph for this page.
                rect = .PrintControl1.GetRectangle(g, "TextGraph")

                ' Throws if ChartImage does not hold valid image data.
                img = Image.FromStream(PrintData(intIndex).HyoutenPositioningGraph.ChartImage)

                ' Draws at the image's own size from the area's top-left corner.
                g.DrawImage(img, rect.Left, rect.Top)
                ' Frees the image after drawing.
                img.Dispose()


            End With

        Catch ex As Exception
            Throw
        End Try


    End Sub


    ''' <summary>
    ''' Draws the yearly score-trend page. It sets the header texts and the construction-type cell,
    ''' fills up to five summary rows in Table1 from HyouData, and then draws the chart image.
    ''' </summary>
    Private Sub SetRep年次評点推移グラフ(ByVal g As System.Drawing.Graphics)

        Try


            ' Only the top-left corner of this rectangle is used.
            Dim rect As New System.Drawing.RectangleF
            Dim img As System.Drawing.Image


            With Me

                Dim intIndex As Integer = intPageNumber

                ' The header texts go into free text fields, while the construction-type name goes
                ' into a Table1 cell.
                .PrintControl1.SetText("TextDate", PrintData(intIndex).NenjiHyoutenSuiiGraph.TextDate)
                .PrintControl1.SetText("TextAppName", PrintData(intIndex).NenjiHyoutenSuiiGraph.TextAppName)
                .PrintControl1.SetText("TextTitle", PrintData(intIndex).NenjiHyoutenSuiiGraph.TextTitle)
                .PrintControl1.SetTableCellText("Table1", "KoushuName", PrintData(intIndex).NenjiHyoutenSuiiGraph.TextKoushuName)

                ' Index 0 of HyouData is never read. For example, with UBound 8, entries 1 to 5
                ' are written, and the loop leaves at I = 6. With UBound 0 the loop body does not
                ' run, and the numbered cells keep whatever they already hold.
                For I As Integer = 1 To UBound(PrintData(intIndex).NenjiHyoutenSuiiGraph.HyouData)
                    If I > 5 Then Exit For

                    ' Cell names are built by appending the row number, such as No3 or
                    ' TourokuMei3. The layout therefore needs cells with suffixes 1 to 5 for every
                    ' column written here.
                    .PrintControl1.SetTableCellText("Table1", "No" & I, CStr(I))
                    .PrintControl1.SetTableCellText("Table1", "TourokuMei" & I, PrintData(intIndex).NenjiHyoutenSuiiGraph.HyouData(I).TextTourokumei)
                    .PrintControl1.SetTableCellText("Table1", "Kessanki" & I, PrintData(intIndex).NenjiHyoutenSuiiGraph.HyouData(I).TextKessanki)

                    ' The score columns are written as the preformatted text values held in
                    ' HyouData. No formatting is applied here.
                    .PrintControl1.SetTableCellText("Table1", "P" & I, PrintData(intIndex).NenjiHyoutenSuiiGraph.HyouData(I).TextP)
                    .PrintControl1.SetTableCellText("Table1", "X1" & I, PrintData(intIndex).NenjiHyoutenSuiiGraph.HyouData(I).TextX1)
                    .PrintControl1.SetTableCellText("Table1", "X2" & I, PrintData(intIndex).NenjiHyoutenSuiiGraph.HyouData(I).TextX2)
                    .PrintControl1.SetTableCellText("Table1", "Y" & I, PrintData(intIndex).NenjiHyoutenSuiiGraph.HyouData(I).TextY)
                    .PrintControl1.SetTableCellText("Table1", "Z" & I, PrintData(intIndex).NenjiHyoutenSuiiGraph.HyouData(I).TextZ)
                    .PrintControl1.SetTableCellText("Table1", "W" & I, PrintData(intIndex).NenjiHyoutenSuiiGraph.HyouData(I).TextW)

                Next


                ' Measured on the same Graphics that the chart is drawn onto.
                rect = .PrintControl1.GetRectangle(g, "TextGraph")

                ' Throws if the stored stream is not a readable image.
                img = Image.FromStream(PrintData(intIndex).NenjiHyoutenSuiiGraph.ChartImage)

                ' Draws at the image's own size from the area's top-left corner.
                g.DrawImage(img, rect.Left, rect.Top)
                ' Frees the decoded image.
                img.Dispose()

            End With

        Catch ex As Exception
            Throw
        End Try



    End Sub

    ''' <summary>
    ''' Draws the business-condition trend page. It sets the header texts and up to five
    ''' fiscal-period cells, then draws the chart image at the TextGraph area.
    ''' </summary>
    Private Sub SetRep経営状況推移グラフ(ByVal g As System.Drawing.Graphics)

        Try


            ' Only the top-left corner of this rectangle is used.
            Dim rect As New System.Drawing.RectangleF
            Dim img As System.Drawing.Image

            With Me

                ' Page index used for every PrintData read below.
                Dim intIndex As Integer = intPageNumber

                .PrintControl1.SetText("TextDate", PrintData(intIndex).KeieiJyoukyouSuiiGraph.TextDate)
                .PrintControl1.SetText("TextAppName", PrintData(intIndex).KeieiJyoukyouSuiiGraph.TextAppName)
                .PrintControl1.SetText("TextTitle", PrintData(intIndex).KeieiJyoukyouSuiiGraph.TextTitle)

                ' Index 0 of Kessannki is skipped, and at most five periods are shown. With UBound
                ' 3, only Kessanki1 to Kessanki3 are written.
                For I As Integer = 1 To UBound(PrintData(intIndex).KeieiJyoukyouSuiiGraph.Kessannki)
                    If I > 5 Then Exit For

                    ' The target cell name is the text Kessanki plus the loop number.
                    .PrintControl1.SetTableCellText("Table1", "Kessanki" & I, PrintData(intIndex).KeieiJyoukyouSuiiGraph.Kessannki(I))

                Next


                ' The layout must provide a TextGraph area on this page.
                rect = .PrintControl1.GetRectangle(g, "TextGraph")

                ' Decodes the chart from the stored stream, then draws it at its own size at the
                ' area's corner.
                img = Image.FromStream(PrintData(intIndex).KeieiJyoukyouSuiiGraph.ChartImage)
                g.DrawImage(img, rect.Left, rect.Top)
                ' Frees the image after drawing.
                img.Dispose()

            End With

        Catch ex As Exception
            ' Rethrows unchanged, so the caller sees the original failure.
            Throw
        End Try


    End Sub

End Class
