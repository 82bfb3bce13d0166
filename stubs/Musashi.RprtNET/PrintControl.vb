' Stand-in for Musashi.RprtNET.PrintControl, a report renderer (with its .rpr layout files) that can't
' be had here. A renderer is not rebuilt: this control keeps the texts and table cells that the code
' sets and prints them as a plain list on the page, under the layout's name.
Namespace Musashi.RprtNET

    Public Class PrintControl

        Private _layout As String = ""
        Private ReadOnly _items As New List(Of KeyValuePair(Of String, String))
        Private _drawn As Graphics

        ''' <summary>Remembers the layout's name and clears the page; the .rpr file itself isn't read.</summary>
        Public Sub OpenFile(ByVal fileName As String)
            _layout = If(fileName, "").Replace("\"c, "/"c)
            _layout = _layout.Substring(_layout.LastIndexOf("/"c) + 1)
            _items.Clear()
            _drawn = Nothing
        End Sub

        Public Sub SetText(ByVal objectName As String, ByVal text As String)
            Put(objectName, text)
        End Sub

        Public Sub SetTableCellText(ByVal tableName As String, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
            Put(tableName & "(" & row & "," & col & ")", text)
        End Sub

        Public Sub SetTableCellText(ByVal tableName As String, ByVal cellName As String, ByVal text As String)
            Put(tableName & "." & cellName, text)
        End Sub

        ' A name set again keeps its place and takes the new text.
        Private Sub Put(ByVal name As String, ByVal text As String)
            name = If(name, "")
            Dim i As Integer = _items.FindIndex(Function(p) p.Key = name)
            Dim item As New KeyValuePair(Of String, String)(name, If(text, ""))
            If i < 0 Then _items.Add(item) Else _items(i) = item
            _drawn = Nothing
        End Sub

        ''' <summary>A rectangle on the page for a named object: the lower half of the printable area.</summary>
        Public Function GetRectangle(ByVal g As Graphics, ByVal objectName As String) As RectangleF
            Dim area As RectangleF = PageArea(g)
            Return New RectangleF(area.Left + area.Width * 0.1F, area.Top + area.Height * 0.55F, area.Width * 0.8F, area.Height * 0.35F)
        End Function

        ''' <summary>Draws the layout's name and every text set, once per page however often it is called.</summary>
        Public Sub PrintPage(ByVal g As Graphics)
            If g Is Nothing OrElse g Is _drawn Then Return
            _drawn = g
            Using font As New Font(FontFamily.GenericSansSerif, 7.0F), bold As New Font(FontFamily.GenericSansSerif, 9.0F, FontStyle.Bold)
                Dim area As RectangleF = PageArea(g)
                Dim lineHeight As Single = font.GetHeight(g)
                g.DrawString(_layout, bold, Brushes.Black, area.Left + 10, area.Top + 10)
                Dim top As Single = area.Top + 14 + bold.GetHeight(g)
                Dim rows As Integer = Math.Max(1, CInt(Math.Floor((area.Bottom - top) / lineHeight)))
                Dim columns As Integer = Math.Max(3, (_items.Count + rows - 1) \ rows)
                Dim columnWidth As Single = area.Width / columns
                ' Drawn at a point (Mono's printer Graphics draws nothing into a rectangle), cut to the column's
                ' width: a half-width letter takes about half the line's height, a full-width one the whole.
                Dim halves As Integer = CInt((columnWidth - 10) * 2 / lineHeight)
                For i As Integer = 0 To _items.Count - 1
                    Dim x As Single = area.Left + 10 + columnWidth * (i \ rows)
                    Dim y As Single = top + lineHeight * (i Mod rows)
                    Dim text As String = (_items(i).Key & ": " & _items(i).Value).Replace(vbCrLf, " ")
                    Dim n As Integer = 0, used As Integer = 0
                    Do While n < text.Length
                        used += If(AscW(text(n)) < 256, 1, 2)
                        If used > halves Then Exit Do
                        n += 1
                    Loop
                    g.DrawString(text.Substring(0, n), font, Brushes.Black, x, y)
                Next
            End Using
        End Sub

        ' Mono's printer Graphics shows no visible area and draws in points: A4's short side (827, 1/100 inch) both
        ' ways is taken then, drawn at 0.7 to lie on the page (595 pt wide) in either orientation.
        Private Shared Function PageArea(ByVal g As Graphics) As RectangleF
            Dim area As RectangleF = If(g Is Nothing, RectangleF.Empty, g.VisibleClipBounds)
            If area.Width > 0 AndAlso area.Height > 0 Then Return area
            If g IsNot Nothing Then g.Transform = New Drawing2D.Matrix(0.7F, 0, 0, 0.7F, 0, 0)
            Return New RectangleF(0, 0, 827, 827)
        End Function

    End Class

End Namespace
