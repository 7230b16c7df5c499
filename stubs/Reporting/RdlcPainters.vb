' Part of the Microsoft.Reporting.WinForms stand-in: draws laid-out report pages on a Graphics
' (screen, printer) or into a PDF (PDFsharp, with fonts from the DejaVu files of this machine),
' draws text set in a Code 128 barcode font as bars, and writes the pages' text as RTF (Word) or
' as an XML spreadsheet (Excel).

Namespace Microsoft.Reporting.WinForms
    Friend MustInherit Class Painter
        Protected MustOverride Sub Fill(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal c As Color)
        Protected MustOverride Sub Line(ByVal it As PageItem)
        Protected MustOverride Sub Text(ByVal it As PageItem)

        Public Sub Paint(ByVal page As RenderedPage)
            For Each it In page.Items
                Select Case it.Kind
                    Case "F"c : Fill(it.X, it.Y, it.W, it.H, it.Color)
                    Case "L"c : Line(it)
                    ' Text flagged as barcode is drawn here as filled bars built from the Code 128
                    ' symbol widths. It falls back to plain text only when Bars finds no valid
                    ' start-to-stop run. Microsoft's renderers draw such text with the glyphs of
                    ' the barcode font itself.
                    Case Else : If Not (it.Barcode AndAlso Bars(it)) Then Text(it)
                End Select
            Next
        End Sub

        ''' <summary>The item's text broken into lines at spaces to fit its width (measure: width in points).</summary>
        Protected Shared Function Wrap(ByVal it As PageItem, ByVal measure As Func(Of String, Double)) As List(Of String)
            Dim result As New List(Of String)
            For Each para In it.Text.Split(ChrW(10))
                Dim cur As String = ""
                For Each word In para.Split(" "c)
                    Dim tryLine As String = If(cur = "", word, cur & " " & word)
                    If cur <> "" AndAlso measure(tryLine) > it.W Then
                        result.Add(cur)
                        cur = word
                    Else
                        cur = tryLine
                    End If
                Next
                result.Add(cur)
            Next
            Return result
        End Function

        ' Code 128 symbols 0-106 as bar/space widths in modules.
        Private Shared ReadOnly Patterns() As String = (
            "212222 222122 222221 121223 121322 131222 122213 122312 132212 221213 221312 231212 112232 122132 122231 113222 " &
            "123122 123221 223211 221132 221231 213212 223112 312131 311222 321122 321221 312212 322112 322211 212123 212321 " &
            "232121 111323 131123 131321 112313 132113 132311 211313 231113 231311 112133 112331 132131 113123 113321 133121 " &
            "313121 211331 231131 213113 213311 213131 311123 311321 331121 312113 312311 332111 314111 221411 431111 111224 " &
            "111422 121124 121421 141122 141221 112214 112412 122114 122411 142112 142211 241211 221114 413111 241112 134111 " &
            "111242 121142 121241 114212 124112 124211 411212 421112 421211 212141 214121 412121 111143 111341 131141 114113 " &
            "114311 411113 411311 113141 114131 311141 411131 211412 211214 211232 2331112").Split(" "c)

        ''' <summary>Draws the text of a Code 128 font (Chr(32..126) = 0-94, Chr(200..211) = 95-106) as bars.</summary>
        Private Function Bars(ByVal it As PageItem) As Boolean
            Dim codes = it.Text.Select(Function(ch) If(AscW(ch) >= 32 AndAlso AscW(ch) <= 126, AscW(ch) - 32, If(AscW(ch) >= 200 AndAlso AscW(ch) <= 211, AscW(ch) - 105, If(AscW(ch) = 194, 0, -1)))).ToList
            If codes.Count < 3 OrElse codes.Contains(-1) OrElse codes(0) < 103 OrElse codes(0) > 105 OrElse codes.Last <> 106 Then Return False
            Dim widths As String = String.Concat(codes.Select(Function(v) Patterns(v)))
            Dim total As Integer = widths.Sum(Function(ch) AscW(ch) - 48)
            Dim quiet As Single = it.W * 0.05F
            Dim m As Single = (it.W - 2 * quiet) / total
            Dim x As Single = it.X + quiet
            For i As Integer = 0 To widths.Length - 1
                Dim w As Single = (AscW(widths(i)) - 48) * m
                If i Mod 2 = 0 Then Fill(x, it.Y, w, it.H, it.Color)
                x += w
            Next
            Return True
        End Function
    End Class

    Friend Class GdiPainter
        Inherits Painter
        Private ReadOnly g As Graphics
        Private ReadOnly k, kt As Single
        Private ReadOnly clip As Boolean

        Private Sub New(ByVal graphics As Graphics, ByVal unitsPerPoint As Single, ByVal textUnitsPerPoint As Single, ByVal clipText As Boolean)
            g = graphics : k = unitsPerPoint : kt = textUnitsPerPoint : clip = clipText
        End Sub

        ''' <summary>Draws a page; unitsPerPoint: Graphics units per point for shapes (DpiX / 72 * zoom in pixels),
        ''' textUnitsPerPoint: the same for text (font size in pixels); clipText: keep text inside its box.</summary>
        Public Shared Sub Draw(ByVal graphics As Graphics, ByVal page As RenderedPage, ByVal unitsPerPoint As Single, ByVal textUnitsPerPoint As Single, ByVal clipText As Boolean)
            Call New GdiPainter(graphics, unitsPerPoint, textUnitsPerPoint, clipText).Paint(page)
        End Sub

        Protected Overrides Sub Fill(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal c As Color)
            Using b As New SolidBrush(c)
                g.FillRectangle(b, x * k, y * k, w * k, h * k)
            End Using
        End Sub

        Protected Overrides Sub Line(ByVal it As PageItem)
            Using p As New Pen(it.Color, it.Size * k)
                g.DrawLine(p, it.X * k, it.Y * k, (it.X + it.W) * k, (it.Y + it.H) * k)
            End Using
        End Sub

        ''' <summary>Lines at their positions (no layout rectangle: libgdiplus' printer surface drops text drawn into one).</summary>
        Protected Overrides Sub Text(ByVal it As PageItem)
            Dim style As FontStyle = If(it.Bold, FontStyle.Bold, 0) Or If(it.Italic, FontStyle.Italic, 0) Or If(it.Underline, FontStyle.Underline, 0)
            Dim sf As StringFormat = StringFormat.GenericTypographic
            Using f As New Font(it.Font, it.Size * kt, style, GraphicsUnit.Pixel), b As New SolidBrush(it.Color)
                Dim lines As List(Of String) = Wrap(it, Function(s) g.MeasureString(s, f, PointF.Empty, sf).Width / kt)
                Dim lh As Single = f.Size * 1.17F / kt
                Dim y As Single = it.Y + If(it.VAlign = "Middle", (it.H - lh * lines.Count) / 2, If(it.VAlign = "Bottom", it.H - lh * lines.Count, 0))
                Dim state = g.Save()
                If clip Then g.IntersectClip(New RectangleF(it.X * kt, it.Y * kt, it.W * kt, it.H * kt))
                For Each ln In lines
                    If y + lh > it.Y + it.H + 1 AndAlso y > it.Y Then Exit For
                    Dim w As Single = g.MeasureString(ln, f, PointF.Empty, sf).Width / kt
                    Dim x As Single = If(it.Align = "Right", it.X + it.W - w, If(it.Align = "Center", it.X + (it.W - w) / 2, it.X))
                    g.DrawString(ln, f, b, x * kt, y * kt, sf)
                    y += lh
                Next
                g.Restore(state)
            End Using
        End Sub
    End Class

    Friend Class PdfPainter
        Inherits Painter
        Private ReadOnly gfx As XGraphics
        Private Shared ReadOnly FontLock As New Object

        Private Sub New(ByVal g As XGraphics)
            gfx = g
        End Sub

        Private Shared measure As XGraphics

        Private Shared Sub UseFonts()
            SyncLock FontLock
                If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New DejaVuFonts
            End SyncLock
        End Sub

        ''' <summary>Height of the item's text wrapped to its width, as it is drawn in the PDF.</summary>
        Public Shared Function TextHeight(ByVal it As PageItem) As Single
            UseFonts()
            SyncLock FontLock
                If measure Is Nothing Then measure = XGraphics.CreateMeasureContext(New XSize(2000, 2000), XGraphicsUnit.Point, XPageDirection.Downwards)
                Dim f As XFont = FontOf(it)
                Return CSng(Wrap(it, Function(t) measure.MeasureString(t, f).Width).Count * f.GetHeight())
            End SyncLock
        End Function

        Public Shared Function Save(ByVal pages As List(Of RenderedPage)) As Byte()
            UseFonts()
            Using doc As New PdfDocument, ms As New MemoryStream
                For Each pg In pages
                    Dim page As PdfPage = doc.AddPage()
                    page.Width = XUnit.FromPoint(pg.Width)
                    page.Height = XUnit.FromPoint(pg.Height)
                    Using g As XGraphics = XGraphics.FromPdfPage(page)
                        Call New PdfPainter(g).Paint(pg)
                    End Using
                Next
                doc.Save(ms, False)
                Return ms.ToArray
            End Using
        End Function

        Private Shared Function XC(ByVal c As Color) As XColor
            Return XColor.FromArgb(c.A, c.R, c.G, c.B)
        End Function

        Protected Overrides Sub Fill(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal c As Color)
            gfx.DrawRectangle(New XSolidBrush(XC(c)), x, y, w, h)
        End Sub

        Protected Overrides Sub Line(ByVal it As PageItem)
            gfx.DrawLine(New XPen(XC(it.Color), it.Size), it.X, it.Y, it.X + it.W, it.Y + it.H)
        End Sub

        ''' <summary>Word-wrapped lines inside the box, aligned, clipped to the box.</summary>
        Protected Overrides Sub Text(ByVal it As PageItem)
            Dim f As XFont = FontOf(it)
            Dim lines As List(Of String) = Wrap(it, Function(t) gfx.MeasureString(t, f).Width)
            Dim lh As Double = f.GetHeight()
            Dim y As Double = it.Y
            If it.VAlign = "Middle" Then y += (it.H - lh * lines.Count) / 2
            If it.VAlign = "Bottom" Then y += it.H - lh * lines.Count
            Dim state As XGraphicsState = gfx.Save()
            gfx.IntersectClip(New XRect(it.X, it.Y, it.W, it.H))
            Dim brush As New XSolidBrush(XC(it.Color))
            For Each ln In lines
                Dim w As Double = gfx.MeasureString(ln, f).Width
                Dim x As Double = If(it.Align = "Right", it.X + it.W - w, If(it.Align = "Center", it.X + (it.W - w) / 2, it.X))
                gfx.DrawString(ln, f, brush, x, y, XStringFormats.TopLeft)
                y += lh
            Next
            gfx.Restore(state)
        End Sub

        Private Shared Function FontOf(ByVal it As PageItem) As XFont
            Dim style As XFontStyleEx = If(it.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular) Or If(it.Italic, XFontStyleEx.Italic, XFontStyleEx.Regular) Or
                If(it.Underline, XFontStyleEx.Underline, XFontStyleEx.Regular)
            Return New XFont(it.Font, it.Size, style)
        End Function

    End Class

    ''' <summary>Any font family as DejaVu Sans, Serif or Sans Mono from this machine's font folders.</summary>
    Friend Class DejaVuFonts
        Implements IFontResolver

        Public Function ResolveTypeface(ByVal familyName As String, ByVal isBold As Boolean, ByVal isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Dim fam As String = familyName.ToLower
            Dim kind As String = If(fam.Contains("mono") OrElse fam.Contains("courier") OrElse fam.Contains("consol"), "SansMono",
                                 If(fam.Contains("times") OrElse fam.Contains("serif") OrElse fam.Contains("georgia") OrElse fam.Contains("cambria"), "Serif", "Sans"))
            Dim slant As String = If(kind = "Serif", "Italic", "Oblique")
            Dim face As String = "DejaVu" & kind & If(isBold AndAlso isItalic, "-Bold" & slant, If(isBold, "-Bold", If(isItalic, "-" & slant, "")))
            ' Every family name ends up as one of the DejaVu faces, or as plain DejaVu Sans when
            ' that face's file is absent. PDF text therefore never uses the font the report names,
            ' unlike Microsoft's PDF export, which draws with the report's own fonts.
            Return New FontResolverInfo(If(FindFile(face) IsNot Nothing, face, "DejaVuSans"))
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Dim file As String = FindFile(faceName)
            If file Is Nothing Then Throw New FileNotFoundException("Font " & faceName & ".ttf not found: install the DejaVu fonts (Debian package fonts-dejavu-core).")
            Return Global.System.IO.File.ReadAllBytes(file)
        End Function

        Private Shared ReadOnly Found As New Dictionary(Of String, String)

        Private Shared Function FindFile(ByVal face As String) As String
            SyncLock Found
                If Not Found.ContainsKey(face) Then
                    Dim dirs = {"/usr/share/fonts", "/usr/local/share/fonts", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".fonts"),
                                Environment.GetFolderPath(Environment.SpecialFolder.Fonts)}
                    Found(face) = dirs.Where(Function(d) d <> "" AndAlso Directory.Exists(d)).
                        SelectMany(Function(d) Directory.EnumerateFiles(d, face & ".ttf", SearchOption.AllDirectories)).FirstOrDefault
                End If
                Return Found(face)
            End SyncLock
        End Function
    End Class

    ''' <summary>The pages' text, one line per row of text boxes (by their top), for Word and Excel.</summary>
    Friend Class TextExport
        Private Shared Function Rows(ByVal pages As List(Of RenderedPage)) As List(Of List(Of List(Of String)))
            ' Rows keep only text items that are not barcodes, so fills, lines and barcodes are
            ' left out. Boxes whose tops divided by 3 round to the same key share a row, left to
            ' right: tops 99 and 100 both give 33, while 100 and 101 split into 33 and 34.
            Return pages.Select(Function(p) p.Items.Where(Function(i) i.Kind = "T"c AndAlso Not i.Barcode).GroupBy(Function(i) Math.Round(i.Y / 3)).
                OrderBy(Function(g) g.Key).Select(Function(g) g.OrderBy(Function(i) i.X).Select(Function(i) i.Text.Replace(vbLf, " ")).ToList).ToList).ToList
        End Function

        Public Shared Function Rtf(ByVal pages As List(Of RenderedPage)) As Byte()
            ' Word export here is RTF holding only the text boxes' text: one paragraph per row,
            ' tabs between boxes and a page break per page. Microsoft's WORD format is a Word
            ' document that keeps the report's layout, formatting and images.
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\fs20 ")
            For Each page In Rows(pages)
                For Each row In page
                    For Each ch In String.Join(vbTab, row)
                        Select Case ch
                            Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                            Case ControlChars.Tab : sb.Append("\tab ")
                            Case Else : If AscW(ch) < 128 Then sb.Append(ch) Else sb.Append("\u" & AscW(ch).ToString & "?")
                        End Select
                    Next
                    sb.AppendLine("\par")
                Next
                sb.Append("\page ")
            Next
            Return Encoding.ASCII.GetBytes(sb.Append("}").ToString)
        End Function

        Public Shared Function SpreadsheetXml(ByVal pages As List(Of RenderedPage)) As Byte()
            ' Excel export here is an XML Spreadsheet with one worksheet, one row per text row and
            ' one cell per box. A cell is typed Number whenever its text parses as an
            ' invariant-culture number. Microsoft's EXCEL format is a binary workbook that keeps
            ' the report's layout.
            Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim table As New XElement(ss + "Table")
            For Each row In Rows(pages).SelectMany(Function(p) p)
                table.Add(New XElement(ss + "Row", row.Select(Function(t) New XElement(ss + "Cell",
                    New XElement(ss + "Data", New XAttribute(ss + "Type", If(Double.TryParse(t, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing), "Number", "String")), t)))))
            Next
            Dim doc As New XDocument(New XProcessingInstruction("mso-application", "progid=""Excel.Sheet"""),
                New XElement(ss + "Workbook", New XAttribute(XNamespace.Xmlns + "ss", ss),
                    New XElement(ss + "Worksheet", New XAttribute(ss + "Name", "Report"), table)))
            Using ms As New MemoryStream
                doc.Save(ms)
                Return ms.ToArray
            End Using
        End Function
    End Class
End Namespace
