' Part of the Microsoft.Reporting.WinForms stand-in: lays an RDLC report out on pages. Reads RDL
' 2005-2016 (page header, body and footer; Textbox, Line, Rectangle, Tablix and Table with header,
' detail and footer rows; styles, borders, Format, CanGrow, Hidden), fills expressions such as
' =Fields!X.Value, =Parameters!X.Value, =Sum(Fields!X.Value, "DS"), =Globals!PageNumber, "a" & b,
' Format(..), IIf(..), moves items below a growing table down and breaks the body into pages.
' Charts, matrices, images, subreports and grouping are not drawn.

Namespace Microsoft.Reporting.WinForms
    Friend Class PageItem
        Public Kind As Char              ' T text, F fill, L line (X,Y to X+W,Y+H)
        Public X, Y, W, H As Single      ' points
        Public Text As String
        Public Font As String = "Arial"
        Public Size As Single = 10
        Public Bold, Italic, Underline As Boolean
        Public Color As Color = Color.Black
        Public Align As String = "Left"
        Public VAlign As String = "Top"

        Public Function Moved(ByVal dx As Single, ByVal dy As Single) As PageItem
            Dim p As PageItem = DirectCast(MemberwiseClone(), PageItem)
            p.X += dx : p.Y += dy
            Return p
        End Function

        ''' <summary>Text set in a Code 128 barcode font.</summary>
        Public ReadOnly Property Barcode As Boolean
            Get
                Return Kind = "T"c AndAlso Font.Contains("128")
            End Get
        End Property
    End Class

    Friend Class RenderedPage
        Public Width, Height As Single
        Public ReadOnly Items As New List(Of PageItem)
    End Class

    ''' <summary>A part of a section that moves as one (an item, a table row); items relative to Top.</summary>
    Friend Class Block
        Public Top, Height As Single
        Public ReadOnly Items As New List(Of PageItem)
    End Class

    Friend Class RdlcLayout
        Public ReadOnly Pages As New List(Of RenderedPage)
        Public ReadOnly Warnings As New List(Of String)
        Private ReadOnly params As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly sets As New Dictionary(Of String, List(Of Object))(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly fieldMap As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly itemValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Private Class Ctx
            Public DataSet As String
            Public Row As Object
            Public PageNo, TotalPages As Integer
            Public Function WithRow(ByVal r As Object) As Ctx
                Dim c As Ctx = DirectCast(MemberwiseClone(), Ctx)
                c.Row = r
                Return c
            End Function
        End Class

        Public Sub New(ByVal doc As XDocument, ByVal sources As IList(Of ReportDataSource), ByVal given As Dictionary(Of String, String))
            Dim root As XElement = doc.Root
            Dim dataSets = Desc(root, "DataSet").ToList
            For i As Integer = 0 To dataSets.Count - 1
                Dim ds = dataSets(i)
                Dim map As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each f In Desc(ds, "Field")
                    map(f.@Name) = If(Text(f, "DataField"), f.@Name)
                Next
                fieldMap(ds.@Name) = map
                Dim src As ReportDataSource = If(sources.FirstOrDefault(Function(s) String.Equals(s.Name, ds.@Name, StringComparison.OrdinalIgnoreCase)),
                                                 If(i < sources.Count, sources(i), sources.FirstOrDefault))
                sets(ds.@Name) = RowsOf(src?.Value)
            Next
            If sets.Count = 0 AndAlso sources.Count > 0 Then sets("") = RowsOf(sources(0).Value)
            Dim noRow As New Ctx With {.DataSet = sets.Keys.FirstOrDefault}
            For Each p In Desc(root, "ReportParameter")
                Dim v = Desc(p, "Value").FirstOrDefault
                params(p.@Name) = If(v Is Nothing, Nothing, Eval(v.Value, noRow))
            Next
            For Each kv In given
                params(kv.Key) = kv.Value
            Next

            Dim sec As XElement = If(Desc(root, "ReportSection").FirstOrDefault, root)
            Dim page As XElement = If(Child(sec, "Page"), sec)
            Dim pw As Single = Size(page, "PageWidth", 612), ph As Single = Size(page, "PageHeight", 792)
            Dim left As Single = Size(page, "LeftMargin"), top As Single = Size(page, "TopMargin"), bottom As Single = Size(page, "BottomMargin")
            Dim header As XElement = Child(page, "PageHeader"), footer As XElement = Child(page, "PageFooter")
            Dim hh As Single = Size(header, "Height"), fh As Single = Size(footer, "Height")
            Dim avail As Single = Math.Max(36, ph - top - bottom - hh - fh)

            ' Body: blocks in body coordinates, then page by page.
            Dim blocks = SectionBlocks(Child(Child(sec, "Body"), "ReportItems"), noRow).OrderBy(Function(b) b.Top).ToList
            Dim placed As New List(Of KeyValuePair(Of Integer, Block))
            Dim pageStart As Single = 0, extra As Single = 0, pageNo As Integer = 0
            For Each b In blocks
                Dim y As Single = b.Top + extra
                While y >= pageStart + avail
                    pageStart += avail : pageNo += 1
                End While
                If y + b.Height > pageStart + avail AndAlso y > pageStart AndAlso b.Height <= avail Then
                    pageStart += avail : pageNo += 1
                    extra += pageStart - y
                    y = pageStart
                End If
                Dim nb As New Block With {.Top = y - pageStart, .Height = b.Height}
                nb.Items.AddRange(b.Items)
                placed.Add(New KeyValuePair(Of Integer, Block)(pageNo, nb))
            Next
            For n As Integer = 0 To pageNo
                Pages.Add(New RenderedPage With {.Width = pw, .Height = ph})
            Next
            For Each kv In placed
                Pages(kv.Key).Items.AddRange(kv.Value.Items.Select(Function(it) it.Moved(left, top + hh + kv.Value.Top)))
            Next
            For n As Integer = 0 To Pages.Count - 1
                Dim c As New Ctx With {.DataSet = noRow.DataSet, .PageNo = n + 1, .TotalPages = Pages.Count}
                If ShowsOn(header, n) Then
                    For Each b In SectionBlocks(Child(header, "ReportItems"), c)
                        Pages(n).Items.AddRange(b.Items.Select(Function(it) it.Moved(left, top + b.Top)))
                    Next
                End If
                If ShowsOn(footer, n) Then
                    For Each b In SectionBlocks(Child(footer, "ReportItems"), c)
                        Pages(n).Items.AddRange(b.Items.Select(Function(it) it.Moved(left, ph - bottom - fh + b.Top)))
                    Next
                End If
            Next
        End Sub

        Private Function ShowsOn(ByVal section As XElement, ByVal n As Integer) As Boolean
            If section Is Nothing Then Return False
            If n = 0 AndAlso Not IsTrue(Text(section, "PrintOnFirstPage")) Then Return False
            If n = Pages.Count - 1 AndAlso Not IsTrue(Text(section, "PrintOnLastPage")) Then Return False
            Return True
        End Function

        ''' <summary>The items of a section; items below one that grew move down by its growth.</summary>
        Private Function SectionBlocks(ByVal items As XElement, ByVal c As Ctx) As List(Of Block)
            Dim result As New List(Of Block)
            If items Is Nothing Then Return result
            Dim grown As New List(Of KeyValuePair(Of Single, Single))   ' original bottom, growth
            For Each it In items.Elements.OrderBy(Function(e) Size(e, "Top"))
                Dim top As Single = Size(it, "Top"), bottom As Single = top + Size(it, "Height")
                Dim shift As Single = grown.Where(Function(g) g.Key <= top + 0.5F).Sum(Function(g) g.Value)
                Dim bl = ItemBlocks(it, 0, 0, c)
                If bl.Count = 0 Then Continue For
                Dim growth As Single = bl.Max(Function(b) b.Top + b.Height) - bottom
                If growth > 0 Then grown.Add(New KeyValuePair(Of Single, Single)(bottom, growth))
                For Each b In bl
                    b.Top += shift
                Next
                result.AddRange(bl)
            Next
            Return result
        End Function

        Private Function ItemBlocks(ByVal it As XElement, ByVal ox As Single, ByVal oy As Single, ByVal c As Ctx) As List(Of Block)
            Dim list As New List(Of Block)
            Dim x As Single = ox + Size(it, "Left"), y As Single = oy + Size(it, "Top"), w As Single = Size(it, "Width"), h As Single = Size(it, "Height")
            If IsTrue(Eval(Text(Child(it, "Visibility"), "Hidden"), c)) Then Return list
            Select Case it.Name.LocalName
                Case "Textbox"
                    Dim b As New Block With {.Top = y}
                    b.Height = BoxItems(it, it, x, 0, w, h, c, b.Items)
                    list.Add(b)
                Case "Line"
                    Dim b As New Block With {.Top = Math.Min(y, y + h), .Height = Math.Abs(h)}
                    b.Items.Add(New PageItem With {.Kind = "L"c, .X = x, .Y = If(h < 0, -h, 0), .W = w, .H = h, .Size = BorderWidth(Child(it, "Style"), ""), .Color = ColorOf(BorderValue(Child(it, "Style"), "Color", ""), Color.Black)})
                    list.Add(b)
                Case "Rectangle"
                    Dim b As New Block With {.Top = y, .Height = h}
                    Frame(Child(it, "Style"), x, 0, w, h, c, b.Items)
                    list.Add(b)
                    For Each inner In If(Child(it, "ReportItems")?.Elements, Enumerable.Empty(Of XElement))
                        list.AddRange(ItemBlocks(inner, x, y, c))
                    Next
                Case "Tablix", "Table"
                    list.AddRange(TableBlocks(it, x, y, c))
                Case Else
                    Warnings.Add("The report item " & it.Name.LocalName & " '" & it.@Name & "' is not drawn.")
            End Select
            Return list
        End Function

        ''' <summary>Rows of a Tablix (or RDL 2005 Table): static rows once, detail rows once per data row.</summary>
        Private Function TableBlocks(ByVal t As XElement, ByVal x As Single, ByVal y As Single, ByVal c As Ctx) As List(Of Block)
            Dim ds As String = If(Text(t, "DataSetName"), c.DataSet)
            Dim tc As Ctx = c.WithRow(Nothing)
            tc.DataSet = ds
            Dim rows As List(Of Object) = If(ds IsNot Nothing AndAlso sets.ContainsKey(ds), sets(ds), New List(Of Object))
            Dim widths As List(Of Single) = Desc(t, If(t.Name.LocalName = "Tablix", "TablixColumn", "TableColumn")).Select(Function(e) Size(e, "Width")).ToList
            Dim layout As New List(Of KeyValuePair(Of XElement, Boolean))   ' row, is detail
            If t.Name.LocalName = "Tablix" Then
                Dim tRows = Desc(Child(t, "TablixBody"), "TablixRow").ToList
                Dim leaves = Desc(Child(t, "TablixRowHierarchy"), "TablixMember").Where(Function(m) Child(m, "TablixMembers") Is Nothing).ToList
                For i As Integer = 0 To tRows.Count - 1
                    Dim detail As Boolean = i < leaves.Count AndAlso leaves(i).AncestorsAndSelf.Any(Function(m) m.Name.LocalName = "TablixMember" AndAlso Child(m, "Group") IsNot Nothing)
                    layout.Add(New KeyValuePair(Of XElement, Boolean)(tRows(i), detail))
                Next
            Else
                For Each part In {"Header", "Details", "Footer"}
                    For Each r In Desc(Child(t, part), "TableRow")
                        layout.Add(New KeyValuePair(Of XElement, Boolean)(r, part = "Details"))
                    Next
                Next
            End If
            Dim list As New List(Of Block)
            Dim top As Single = y
            For Each kv In layout
                For Each r In If(kv.Value, rows, New List(Of Object) From {Nothing})
                    Dim rc As Ctx = If(kv.Value, tc.WithRow(r), tc)
                    Dim b As New Block With {.Top = top, .Height = Size(kv.Key, "Height")}
                    ' The first pass finds the height of the row's tallest cell, the second draws every cell to it.
                    For pass As Integer = 1 To 2
                    b.Items.Clear()
                    Dim col As Integer = 0
                    For Each cell In kv.Key.Elements.First(Function(e) e.Name.LocalName.EndsWith("Cells")).Elements
                        Dim holder As XElement = If(Child(cell, "CellContents"), Child(cell, "ReportItems"))
                        Dim span As Integer = Math.Max(1, CInt(Val(If(Text(cell, "ColSpan"), Text(holder, "ColSpan")) & "")))
                        Dim cx As Single = x + widths.Take(col).Sum(), cw As Single = widths.Skip(col).Take(span).Sum()
                        Dim content As XElement = holder?.Elements.FirstOrDefault(Function(e) Not e.Name.LocalName.EndsWith("Span"))
                        If content IsNot Nothing AndAlso content.Name.LocalName = "Textbox" Then
                            b.Height = Math.Max(b.Height, BoxItems(content, content, cx, 0, cw, b.Height, rc, b.Items))
                        ElseIf content IsNot Nothing Then
                            Frame(Child(content, "Style"), cx, 0, cw, b.Height, rc, b.Items)
                        End If
                        ' A Tablix keeps an empty cell in place of each one a span covers; a Table leaves them out.
                        col += If(t.Name.LocalName = "Tablix", 1, span)
                    Next
                    Next
                    list.Add(b)
                    top += b.Height
                Next
            Next
            Return list
        End Function

        ''' <summary>Background, text and borders of a textbox; returns its height (grown if CanGrow).</summary>
        Private Function BoxItems(ByVal tb As XElement, ByVal styleOwner As XElement, ByVal x As Single, ByVal y As Single, ByVal w As Single,
                                  ByVal h As Single, ByVal c As Ctx, ByVal items As List(Of PageItem)) As Single
            Dim boxStyle As XElement = Child(styleOwner, "Style")
            Dim runs = Desc(tb, "TextRun").ToList
            Dim paraStyle As XElement = Child(Desc(tb, "Paragraph").FirstOrDefault, "Style")
            Dim runStyle As XElement = Child(runs.FirstOrDefault, "Style")
            Dim styles() As XElement = {runStyle, paraStyle, boxStyle}
            Dim value As Object = Nothing
            Dim txt As String
            If runs.Count = 0 Then
                value = Eval(Text(tb, "Value"), c)
                txt = Show(value, Sty(styles, "Format", c))
            Else
                txt = String.Join(vbLf, Desc(tb, "Paragraph").Select(Function(para) String.Concat(Desc(para, "TextRun").Select(
                    Function(r)
                        value = Eval(Text(r, "Value"), c)
                        Return Show(value, Sty({Child(r, "Style"), boxStyle}, "Format", c))
                    End Function))))
            End If
            If tb.@Name IsNot Nothing Then itemValues(tb.@Name) = If(runs.Count > 1, txt, value)
            Dim p As New PageItem With {.Kind = "T"c, .X = x, .Y = y, .W = w, .H = h, .Text = txt,
                .Font = If(Sty(styles, "FontFamily", c), "Arial"), .Size = Points(Sty(styles, "FontSize", c), 10),
                .Bold = Sty(styles, "FontWeight", c) Like "*Bold*" OrElse Sty(styles, "FontWeight", c) = "Heavy" OrElse Val(Sty(styles, "FontWeight", c) & "") >= 600,
                .Italic = Sty(styles, "FontStyle", c) = "Italic", .Underline = Sty(styles, "TextDecoration", c) = "Underline",
                .Color = ColorOf(Sty(styles, "Color", c), Color.Black), .VAlign = If(Sty(styles, "VerticalAlign", c), "Top")}
            Dim align As String = If(Sty(styles, "TextAlign", c), "General")
            ' Under General alignment a date lands on the left here, because IsNumeric is false
            ' for a date. The report engine right-aligns both numbers and dates under General.
            p.Align = If(align = "General", If(TypeOf value Is String OrElse Not IsNumeric(value), "Left", "Right"), align)
            Dim padL As Single = Points(Sty(styles, "PaddingLeft", c), 0), padR As Single = Points(Sty(styles, "PaddingRight", c), 0)
            Dim padT As Single = Points(Sty(styles, "PaddingTop", c), 0), padB As Single = Points(Sty(styles, "PaddingBottom", c), 0)
            p.X += padL : p.Y += padT : p.W -= padL + padR
            ' CanShrink is never read, so a box is never drawn shorter than its set height. The
            ' report engine shrinks a box marked CanShrink when its text needs less room.
            If IsTrue(Text(tb, "CanGrow")) AndAlso txt <> "" AndAlso Not p.Barcode Then h = Math.Max(h, PdfPainter.TextHeight(p) + padT + padB)
            p.H = h - padT - padB
            Frame(boxStyle, x, y, w, h, c, items, styles)
            If txt <> "" Then items.Insert(items.Count - BorderCount(boxStyle), p)
            Return h
        End Function

        ''' <summary>Background fill and the four borders of a box.</summary>
        Private Sub Frame(ByVal style As XElement, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal c As Ctx,
                          ByVal items As List(Of PageItem), Optional ByVal styles() As XElement = Nothing)
            Dim back As Color = ColorOf(Sty(If(styles, {style}), "BackgroundColor", c), Color.Empty)
            If back <> Color.Empty Then items.Add(New PageItem With {.Kind = "F"c, .X = x, .Y = y, .W = w, .H = h, .Color = back})
            For Each side In {"Top", "Bottom", "Left", "Right"}
                If Not HasBorder(style, side) Then Continue For
                Dim ln As New PageItem With {.Kind = "L"c, .X = x, .Y = y, .W = w, .H = h, .Size = BorderWidth(style, side),
                    .Color = ColorOf(BorderValue(style, "Color", side), Color.Black)}
                If side = "Top" Then ln.H = 0
                If side = "Bottom" Then ln.Y = y + h : ln.H = 0
                If side = "Left" Then ln.W = 0
                If side = "Right" Then ln.X = x + w : ln.W = 0
                items.Add(ln)
            Next
        End Sub

        Private Function BorderCount(ByVal style As XElement) As Integer
            Return {"Top", "Bottom", "Left", "Right"}.Count(Function(s) HasBorder(style, s))
        End Function

        Private Function HasBorder(ByVal style As XElement, ByVal side As String) As Boolean
            Dim s As String = BorderValue(style, "Style", side)
            Return s IsNot Nothing AndAlso s <> "None"
        End Function

        Private Function BorderWidth(ByVal style As XElement, ByVal side As String) As Single
            Return Points(BorderValue(style, "Width", side), 1)
        End Function

        ''' <summary>Style, Color or Width of one side: RDL 2008+ (TopBorder, Border) or 2005 (BorderStyle/Top, /Default).</summary>
        Private Function BorderValue(ByVal style As XElement, ByVal prop As String, ByVal side As String) As String
            Return If(Text(Child(style, side & "Border"), prop), If(Text(Child(style, "Border"), prop),
                   If(Text(Child(style, "Border" & prop), side), Text(Child(style, "Border" & prop), "Default"))))
        End Function

        ''' <summary>The first value of a style property found in the given Style elements.</summary>
        Private Function Sty(ByVal styles() As XElement, ByVal name As String, ByVal c As Ctx) As String
            For Each s In styles
                Dim v As String = Text(s, name)
                If v IsNot Nothing Then
                    Dim r As Object = Eval(v, c)
                    Return If(r Is Nothing, Nothing, r.ToString)
                End If
            Next
            Return Nothing
        End Function

        Private Shared Function Show(ByVal v As Object, ByVal fmt As String) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If fmt <> "" AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(fmt, Globalization.CultureInfo.CurrentCulture)
            Return v.ToString
        End Function

        ' ---- data ----

        Private Shared Function RowsOf(ByVal value As Object) As List(Of Object)
            If TypeOf value Is DataSet Then value = DirectCast(value, DataSet).Tables(0)
            If TypeOf value Is DataTable Then value = DirectCast(value, DataTable).DefaultView
            If TypeOf value Is BindingSource Then value = DirectCast(value, BindingSource).List
            If TypeOf value Is IEnumerable AndAlso Not TypeOf value Is String Then Return DirectCast(value, IEnumerable).Cast(Of Object).ToList
            Return New List(Of Object)
        End Function

        Private Function Field(ByVal name As String, ByVal c As Ctx) As Object
            Dim rows As List(Of Object) = Nothing
            Dim row As Object = c.Row
            If row Is Nothing AndAlso c.DataSet IsNot Nothing AndAlso sets.TryGetValue(c.DataSet, rows) Then row = rows.FirstOrDefault
            If row Is Nothing Then Return Nothing
            Dim map As Dictionary(Of String, String) = Nothing
            Dim col As String = name
            If c.DataSet IsNot Nothing AndAlso fieldMap.TryGetValue(c.DataSet, map) AndAlso map.ContainsKey(name) Then col = map(name)
            Dim v As Object
            If TypeOf row Is DataRowView Then
                Dim drv As DataRowView = DirectCast(row, DataRowView)
                v = If(drv.Row.Table.Columns.Contains(col), drv(col), Nothing)
            ElseIf TypeOf row Is DataRow Then
                Dim dr As DataRow = DirectCast(row, DataRow)
                v = If(dr.Table.Columns.Contains(col), dr(col), Nothing)
            Else
                v = ComponentModel.TypeDescriptor.GetProperties(row).Find(col, True)?.GetValue(row)
            End If
            Return If(IsDBNull(v), Nothing, v)
        End Function

        ' ---- expressions ----

        Private Function Eval(ByVal expr As String, ByVal c As Ctx) As Object
            If expr Is Nothing OrElse Not expr.StartsWith("=") Then Return expr
            Try
                Return New Expr(Me, expr.Substring(1), c).Run()
            Catch ex As Exception
                Warnings.Add("The expression " & expr & " could not be read: " & ex.Message)
                Return "#Error"
            End Try
        End Function

        ''' <summary>Reads and evaluates one expression; aggregates evaluate their argument once per row.</summary>
        Private Class Expr
            Private Shared ReadOnly Tokenizer As New Regex("""(?:[^""]|"""")*""|\d+(?:\.\d+)?|[A-Za-z_]\w*(?:!\w+)?(?:\.\w+)*|<>|<=|>=|\S")
            Private ReadOnly owner As RdlcLayout
            Private ReadOnly toks As List(Of String)
            Private pos As Integer
            Private ctx As Ctx

            Public Sub New(ByVal o As RdlcLayout, ByVal text As String, ByVal c As Ctx)
                owner = o : ctx = c
                toks = Tokenizer.Matches(text).Cast(Of Match).Select(Function(m) m.Value).ToList
            End Sub

            ''' <summary>
            ''' Only comparison, &amp;, +, -, * and / are read here. And, Or, Not, Mod and ^ are
            ''' left unread, so Run throws and Eval turns the whole expression into #Error. The
            ''' report engine evaluates these as Visual Basic operators.
            ''' </summary>
            Public Function Run() As Object
                Dim v As Object = Compare()
                If pos < toks.Count Then Throw New FormatException("unexpected '" & toks(pos) & "'")
                Return v
            End Function

            Private Function Peek() As String
                Return If(pos < toks.Count, toks(pos), "")
            End Function

            Private Function Compare() As Object
                Dim a As Object = Concat()
                While {"=", "<>", "<", ">", "<=", ">="}.Contains(Peek())
                    Dim op As String = toks(pos) : pos += 1
                    Dim b As Object = Concat()
                    Dim d As Integer
                    If IsNumeric(a) AndAlso IsNumeric(b) Then d = CDbl(a).CompareTo(CDbl(b)) Else d = String.Compare(a & "", b & "", True)
                    a = (op = "=" AndAlso d = 0) OrElse (op = "<>" AndAlso d <> 0) OrElse (op.StartsWith("<") AndAlso d < 0) OrElse
                        (op.StartsWith(">") AndAlso d > 0) OrElse (op.Length = 2 AndAlso op.EndsWith("=") AndAlso d = 0)
                End While
                Return a
            End Function

            Private Function Concat() As Object
                Dim a As Object = Additive()
                While Peek() = "&"
                    pos += 1
                    a = CStr(If(a, "")) & CStr(If(Additive(), ""))
                End While
                Return a
            End Function

            Private Function Additive() As Object
                Dim a As Object = Term()
                While Peek() = "+" OrElse Peek() = "-"
                    Dim op As String = toks(pos) : pos += 1
                    Dim b As Object = Term()
                    If op = "+" AndAlso Not (IsNumeric(a) AndAlso IsNumeric(b)) Then a = CStr(If(a, "")) & CStr(If(b, "")) Else a = If(op = "+", Num(a) + Num(b), Num(a) - Num(b))
                End While
                Return a
            End Function

            Private Function Term() As Object
                Dim a As Object = Unary()
                While Peek() = "*" OrElse Peek() = "/"
                    Dim op As String = toks(pos) : pos += 1
                    Dim b As Object = Unary()
                    a = If(op = "*", Num(a) * Num(b), Num(a) / Num(b))
                End While
                Return a
            End Function

            Private Function Unary() As Object
                If Peek() = "-" Then pos += 1 : Return -Num(Unary())
                If Peek() = "+" Then pos += 1
                Return Primary()
            End Function

            Private Shared Function Num(ByVal v As Object) As Double
                Return If(IsNumeric(v), CDbl(v), 0)
            End Function

            Private Function Primary() As Object
                Dim t As String = Peek()
                If t = "" Then Throw New FormatException("missing value")
                pos += 1
                If t = "(" Then
                    Dim v As Object = Compare()
                    Expect(")")
                    Return v
                End If
                If t.StartsWith("""") Then Return t.Substring(1, t.Length - 2).Replace("""""", """")
                If Char.IsDigit(t(0)) Then Return Double.Parse(t, Globalization.CultureInfo.InvariantCulture)
                Dim parts() As String = t.Split("!"c)
                If parts.Length = 2 Then
                    ' Only the part before the first dot is kept, so Fields!X.IsMissing gives the
                    ' field's plain value here and Parameters!X.Label gives the parameter's value.
                    ' The report engine gives a Boolean for IsMissing and the display text for
                    ' Label.
                    Dim name As String = parts(1).Split("."c)(0)
                    Select Case parts(0).ToUpper
                        Case "FIELDS" : Return owner.Field(name, ctx)
                        Case "PARAMETERS" : Return If(owner.params.ContainsKey(name), owner.params(name), Nothing)
                        Case "REPORTITEMS" : Return If(owner.itemValues.ContainsKey(name), owner.itemValues(name), Nothing)
                        Case "GLOBALS"
                            Select Case name.ToUpper
                                Case "PAGENUMBER", "OVERALLPAGENUMBER" : Return ctx.PageNo
                                Case "TOTALPAGES", "OVERALLTOTALPAGES" : Return ctx.TotalPages
                                ' Each evaluation reads the clock anew in this stub. The report
                                ' engine's Globals!ExecutionTime is the single moment the report
                                ' run began, the same on every page.
                                Case "EXECUTIONTIME" : Return Now
                                ' An unknown Globals member gives Nothing here, while the report
                                ' engine rejects it as an invalid expression.
                                Case Else : Return Nothing
                            End Select
                        ' Any member name, User!Language included, gives the Windows user name in
                        ' this stub. The report engine returns the language for Language and the
                        ' user ID only for UserID.
                        Case "USER" : Return Environment.UserName
                    End Select
                    Throw New FormatException("unknown collection " & parts(0))
                End If
                Select Case t.ToUpper
                    Case "TRUE" : Return True
                    Case "FALSE" : Return False
                    Case "NOTHING" : Return Nothing
                    Case "NOW" : If Peek() = "(" Then pos += 2
                        Return Now
                    Case "TODAY" : If Peek() = "(" Then pos += 2
                        Return Today
                End Select
                Expect("(")
                Select Case t.ToUpper
                    Case "SUM", "AVG", "MIN", "MAX", "COUNT", "COUNTROWS", "FIRST", "LAST", "COUNTDISTINCT"
                        Return Aggregate(t.ToUpper)
                End Select
                Dim args As New List(Of Object)
                While Peek() <> ")"
                    args.Add(Compare())
                    If Peek() = "," Then pos += 1
                End While
                Expect(")")
                Dim a0 As Object = args.FirstOrDefault
                Select Case t.ToUpper
                    Case "FORMAT" : Return Show(a0, If(args.Count > 1, CStr(args(1)), ""))
                    Case "FORMATNUMBER" : Return Num(a0).ToString("N" & If(args.Count > 1, CInt(args(1)), 2))
                    Case "FORMATCURRENCY" : Return Num(a0).ToString("C" & If(args.Count > 1, CInt(args(1)), 2))
                    ' The second argument is ignored here, and the result is always the short
                    ' date. Visual Basic FormatDateTime honours the named format given, and its
                    ' default general format also shows a time part that is not midnight.
                    Case "FORMATDATETIME" : Return If(IsDate(a0), CDate(a0).ToShortDateString, a0)
                    Case "CSTR", "TOSTRING" : Return CStr(If(a0, ""))
                    Case "CDBL", "VAL" : Return Num(a0)
                    Case "CDEC" : Return CDec(Num(a0))
                    Case "CINT" : Return CInt(Num(a0))
                    Case "TRIM" : Return Trim(a0 & "")
                    Case "UCASE" : Return UCase(a0 & "")
                    Case "LCASE" : Return LCase(a0 & "")
                    Case "LEN" : Return Len(a0 & "")
                    Case "LEFT" : Return Left(a0 & "", CInt(args(1)))
                    Case "RIGHT" : Return Right(a0 & "", CInt(args(1)))
                    Case "ISNOTHING" : Return a0 Is Nothing
                    Case "IIF" : Return If(IsTrue(a0), args(1), args(2))
                    ' Any scope argument is parsed but ignored. The number is the row's position
                    ' in the whole data set, not within a named group or data region as in the
                    ' report engine.
                    Case "ROWNUMBER" : Return RowNumber()
                End Select
                Throw New FormatException("unknown function " & t)
            End Function

            Private Sub Expect(ByVal t As String)
                If Peek() <> t Then Throw New FormatException("'" & t & "' expected")
                pos += 1
            End Sub

            Private Function RowNumber() As Object
                Dim rows As List(Of Object) = Nothing
                If ctx.Row Is Nothing OrElse Not owner.sets.TryGetValue(If(ctx.DataSet, ""), rows) Then Return 0
                Return rows.IndexOf(ctx.Row) + 1
            End Function

            ''' <summary>Sum(expr[, "scope"]) and the like over the rows of the data set.</summary>
            Private Function Aggregate(ByVal fn As String) As Object
                Dim start As Integer = pos
                Dim depth As Integer = 0
                Dim scopeAt As Integer = -1
                While pos < toks.Count AndAlso Not (depth = 0 AndAlso toks(pos) = ")")
                    If toks(pos) = "(" Then depth += 1
                    If toks(pos) = ")" Then depth -= 1
                    If depth = 0 AndAlso toks(pos) = "," Then scopeAt = pos
                    pos += 1
                End While
                Dim finish As Integer = If(scopeAt >= 0, scopeAt, pos)
                Dim dsName As String = ctx.DataSet
                If scopeAt >= 0 Then
                    Dim scope As String = toks(scopeAt + 1).Trim(""""c)
                    ' A scope that names no known data set silently falls back to the current one
                    ' in this stub. The report engine reports an invalid aggregate scope as an
                    ' error.
                    If owner.sets.ContainsKey(scope) Then dsName = scope
                End If
                Expect(")")
                Dim after As Integer = pos
                Dim rows As List(Of Object) = Nothing
                If dsName Is Nothing OrElse Not owner.sets.TryGetValue(dsName, rows) Then rows = New List(Of Object)
                Dim values As New List(Of Object)
                Dim saved As Ctx = ctx
                For Each r In rows
                    ctx = saved.WithRow(r)
                    ctx.DataSet = dsName
                    If finish > start Then
                        Dim sub1 As New Expr(owner, "", ctx)
                        sub1.toks.AddRange(toks.Skip(start).Take(finish - start))
                        values.Add(sub1.Run())
                    End If
                Next
                ctx = saved
                pos = after
                Dim nums = values.Where(Function(v) IsNumeric(v)).Select(Function(v) CDec(v)).ToList
                Select Case fn
                    Case "SUM" : Return nums.Sum()
                    Case "AVG" : Return If(nums.Count = 0, 0D, nums.Average())
                    ' Only numeric values are kept here, so Min and Max over dates or text give
                    ' Nothing. The report engine compares those types too.
                    Case "MIN" : Return If(nums.Count = 0, Nothing, CObj(nums.Min()))
                    Case "MAX" : Return If(nums.Count = 0, Nothing, CObj(nums.Max()))
                    Case "COUNT" : Return values.Where(Function(v) v IsNot Nothing).Count
                    Case "COUNTDISTINCT" : Return values.Where(Function(v) v IsNot Nothing).Distinct.Count
                    Case "COUNTROWS" : Return rows.Count
                    Case "FIRST" : Return values.FirstOrDefault
                    Case Else : Return values.LastOrDefault
                End Select
            End Function
        End Class

        ' ---- XML and units ----

        Friend Shared Function Child(ByVal e As XElement, ByVal name As String) As XElement
            If e Is Nothing Then Return Nothing
            Return e.Elements.FirstOrDefault(Function(x) x.Name.LocalName = name)
        End Function

        Private Shared Function Desc(ByVal e As XElement, ByVal name As String) As IEnumerable(Of XElement)
            If e Is Nothing Then Return Enumerable.Empty(Of XElement)
            Return e.Descendants.Where(Function(x) x.Name.LocalName = name)
        End Function

        Private Shared Function Text(ByVal e As XElement, ByVal name As String) As String
            Return Child(e, name)?.Value
        End Function

        Private Shared Function IsTrue(ByVal v As Object) As Boolean
            If v Is Nothing Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            Return String.Equals(v.ToString.Trim, "true", StringComparison.OrdinalIgnoreCase)
        End Function

        Private Shared Function Size(ByVal e As XElement, ByVal name As String, Optional ByVal dflt As Single = 0) As Single
            Return Points(Text(e, name), dflt)
        End Function

        ''' <summary>An RDL size ("1.5in", "2cm", "10mm", "12pt", "1pc") in points.</summary>
        Friend Shared Function Points(ByVal s As String, ByVal dflt As Single) As Single
            If String.IsNullOrWhiteSpace(s) Then Return dflt
            Dim m As Match = Regex.Match(s.Trim, "^(-?[\d.]+)\s*(in|cm|mm|pt|pc|px)?$")
            If Not m.Success Then Return dflt
            Dim n As Single = Single.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
            Select Case m.Groups(2).Value
                Case "in" : Return n * 72
                Case "cm" : Return n * 72 / 2.54F
                Case "mm" : Return n * 72 / 25.4F
                Case "pc" : Return n * 12
                Case "px" : Return n * 0.75F
                Case Else : Return n
            End Select
        End Function

        Private Shared Function ColorOf(ByVal s As String, ByVal dflt As Color) As Color
            If String.IsNullOrWhiteSpace(s) OrElse s = "Transparent" OrElse s = "#Error" Then Return dflt
            Try
                If s.StartsWith("#") Then
                    Dim n As Integer = Convert.ToInt32(s.Substring(1), 16)
                    Return If(s.Length = 7, Color.FromArgb(255, Color.FromArgb(n)), Color.FromArgb(n))
                End If
                Dim c As Color = Color.FromName(s.Replace("Grey", "Gray"))
                Return If(c.IsKnownColor, c, dflt)
            Catch ex As Exception
                Return dflt
            End Try
        End Function
    End Class
End Namespace
