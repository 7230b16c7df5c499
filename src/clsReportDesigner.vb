''' <summary>
''' Turns a layout of the report designer (frmReportDesigner) into an RDLC report. The text boxes of
''' the page header and footer show their text: a report parameter where it is a tag such as
''' &lt;InvNo&gt; or a parameter's name, an expression where it starts with "=", else the text itself,
''' growing downward (CanGrow) so a longer text, such as the amount in words, shows whole;
''' the header and footer image items show their stored picture. The item columns of the body
''' become a table with a caption row and a row per record of the data set. Page size, margins,
''' borders, item height and caption font come from the layout's row in tblReportXML.
''' </summary>
Public Class clsReportDesigner
    ''' <summary>
    ''' The folder of this path is created when the path names one. The file is then created, or
    ''' overwritten, with the RDLC.
    ''' </summary>
    Public Property FilePath As String
    ''' <summary>
    ''' This name goes on the report's DataSet and on the item table's DataSetName, which is how the
    ''' table binds its rows.
    ''' </summary>
    Public Property DataSetName As String
    ''' <summary>
    ''' DataSetPath, TableName, TableAdapter and DataSourceID are only copied into the
    ''' rd:DataSetInfo and rd:DataSourceID designer elements.
    ''' </summary>
    Public Property DataSetPath As String
    Public Property DataSourceName As String
    Public Property TableName As String
    Public Property TableAdapter As String
    Public Property DataSourceID As String
    Public Property ReportID As String
    ''' <summary>
    ''' These four feed DefaultOf, which gives the default value of the parameters named
    ''' ReportCriteria, ReportName, CompanyName and CompanyAddress.
    ''' </summary>
    Public Property ReportCriteriaString As String
    Public Property ReportName As String
    Public Property CompanyName As String
    Public Property CompanyAddress As String

    ''' <summary>
    ''' R is the namespace that every report element is created in; RD holds the designer-only
    ''' elements and the xmlns:rd prefix.
    ''' </summary>
    Private Shared ReadOnly R As XNamespace = "http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition"
    Private Shared ReadOnly RD As XNamespace = "http://schemas.microsoft.com/SQLServer/reporting/reportdesigner"
    ''' <summary>
    ''' settings stays Nothing when the layout has no tblReportXML row. Every Setting call then
    ''' returns its default.
    ''' </summary>
    Private settings As DataRow
    ''' <summary>
    ''' paramNames collects the names from Params and also every tag that ValueOf finds. Duplicates
    ''' are allowed here and removed by Distinct when the parameters are written. Nothing clears it,
    ''' so a second call on the same instance keeps the earlier names.
    ''' </summary>
    Private ReadOnly paramNames As New List(Of String)
    ''' <summary>
    ''' The key is the image name with the layout prefix stripped, compared without case, such as
    ''' "HImage1".
    ''' </summary>
    Private ReadOnly pictures As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' fieldNames maps each query column to its report field name, compared without case.
    ''' </summary>
    Private ReadOnly fieldNames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Writes the report for the layout's controls and the query's columns to FilePath and returns that path.</summary>
    Public Function CreateReport(ByVal Data As sqlControl, ByVal LayoutName As String, ByVal Controls As List(Of clsReportControls), ByVal Params As List(Of ReportParameter), ByVal VchTypeID As Long) As String
        ' The settings and pictures must be loaded first, because Section and ItemTable read them.
        LoadSettings(LayoutName, VchTypeID)
        If Params IsNot Nothing Then paramNames.AddRange(Params.Select(Function(p) p.Name))
        Dim boxes = Controls.Where(Function(c) TypeOf c.Control Is ReportTextBoxDCS OrElse TypeOf c.Control Is ReportItemTextBoxDCS).ToList
        Dim columns As New List(Of KeyValuePair(Of String, String))
        If Data IsNot Nothing Then
            ' Each query column becomes a field typed with the full .NET type name of the column.
            For Each col As DataColumn In Data.sqlDT.Columns
                columns.Add(New KeyValuePair(Of String, String)(col.ColumnName, col.DataType.FullName))
            Next
        End If
        ' An item box whose column the query lacks gets a String field. Its =Fields! expression
        ' then still names a declared field. For example, box "txtFieldsQty" adds "Qty".
        For Each c In boxes.Where(Function(b) TypeOf b.Control Is ReportItemTextBoxDCS)
            Dim col As String = Field(c.Control)
            If Not columns.Any(Function(k) String.Equals(k.Key, col, StringComparison.OrdinalIgnoreCase)) Then columns.Add(New KeyValuePair(Of String, String)(col, "System.String"))
        Next
        For Each k In columns
            ' For example, column "Net Amt" gets the field name "Net_Amt".
            fieldNames(k.Key) = FieldName(k.Key)
        Next

        ' The sections are built before the report element on purpose: ValueOf adds tag parameters
        ' to paramNames while the sections are built. The ReportParameters list read later then
        ' already holds those tags.
        Dim header As XElement = Section("PageHeader", clsReportControls.Sections.PageHeader, Controls, boxes)
        Dim footer As XElement = Section("PageFooter", clsReportControls.Sections.PageFooter, Controls, boxes)
        Dim body As XElement = Section("Body", clsReportControls.Sections.Body, Controls, boxes)
        ' Only the item boxes of the body make the table. Item boxes in the header or footer are
        ' not drawn, but they still count toward that section's height.
        Dim table As XElement = ItemTable(boxes.Where(Function(b) b.Section = clsReportControls.Sections.Body AndAlso TypeOf b.Control Is ReportItemTextBoxDCS).Select(Function(b) b.Control).ToList)
        ' Section always gives the body a ReportItems element, so Element here is never Nothing.
        If table IsNot Nothing Then body.Element(R + "ReportItems").Add(table)

        Dim pageStyle As New XElement(R + "Style")
        For Each side In {"Top", "Bottom", "Left", "Right"}
            ' The setting is written as the RDL border style, such as "Solid". "None" or a blank
            ' value adds no border on that side.
            Dim s As String = Setting(side & "Border", "None")
            If s <> "None" Then pageStyle.Add(New XElement(R + (side & "Border"), New XElement(R + "Style", s)))
        Next
        ' With the defaults this gives 8 - 0.5 - 0.5 = 7 inches, the width left between the
        ' margins.
        Dim width As Double = Val(Setting("PaperWidth", "8")) - Val(Setting("LeftMargin", "0.5")) - Val(Setting("RightMargin", "0.5"))
        Dim doc As New XElement(R + "Report", New XAttribute(XNamespace.Xmlns + "rd", RD.NamespaceName),
            New XElement(R + "DataSources", New XElement(R + "DataSource", New XAttribute("Name", DataSourceName),
                New XElement(R + "ConnectionProperties", New XElement(R + "DataProvider", "System.Data.DataSet"), New XElement(R + "ConnectString", "/* Local Connection */")),
                New XElement(RD + "DataSourceID", DataSourceID))),
            New XElement(R + "DataSets", New XElement(R + "DataSet", New XAttribute("Name", DataSetName),
                New XElement(R + "Query", New XElement(R + "DataSourceName", DataSourceName), New XElement(R + "CommandText", "/* Local Query */")),
                New XElement(R + "Fields", columns.Select(Function(k) New XElement(R + "Field", New XAttribute("Name", fieldNames(k.Key)),
                    New XElement(R + "DataField", k.Key), New XElement(RD + "TypeName", k.Value)))),
                New XElement(RD + "DataSetInfo", New XElement(RD + "DataSetName", DataSourceName), New XElement(RD + "SchemaPath", DataSetPath),
                    New XElement(RD + "TableName", TableName), New XElement(RD + "TableAdapterName", TableAdapter)))),
            body,
            New XElement(R + "ReportParameters", paramNames.Distinct(StringComparer.OrdinalIgnoreCase).Select(Function(n) New XElement(R + "ReportParameter", New XAttribute("Name", n),
                New XElement(R + "DataType", "String"), New XElement(R + "Nullable", "true"),
                New XElement(R + "DefaultValue", New XElement(R + "Values", New XElement(R + "Value", DefaultOf(n)))),
                New XElement(R + "AllowBlank", "true"), New XElement(R + "Prompt", n)))),
            New XElement(R + "Width", Inch(width)),
            New XElement(R + "Page", header, footer,
                New XElement(R + "PageHeight", Inch(Val(Setting("PaperHeight", "11")))), New XElement(R + "PageWidth", Inch(Val(Setting("PaperWidth", "8")))),
                New XElement(R + "LeftMargin", Inch(Val(Setting("LeftMargin", "0.5")))), New XElement(R + "RightMargin", Inch(Val(Setting("RightMargin", "0.5")))),
                New XElement(R + "TopMargin", Inch(Val(Setting("TopMargin", "0.5")))), New XElement(R + "BottomMargin", Inch(Val(Setting("BottomMargin", "0.5")))),
                pageStyle),
            New XElement(R + "EmbeddedImages", pictures.Select(Function(p) New XElement(R + "EmbeddedImage", New XAttribute("Name", p.Key),
                New XElement(R + "MIMEType", "image/png"), New XElement(R + "ImageData", Convert.ToBase64String(p.Value))))),
            New XElement(RD + "ReportUnitType", "Inch"),
            New XElement(RD + "ReportID", ReportID))
        ' Pictures not placed on the page and empty item lists are left out.
        doc.Descendants(R + "ReportItems").Where(Function(e) Not e.HasElements).Remove()
        ' An embedded picture is kept only when some Image item's Value names it. Image items are
        ' only made for pictures that exist, so the two lists end up matching.
        doc.Element(R + "EmbeddedImages").Elements.Where(Function(e) Not doc.Descendants(R + "Image").Any(Function(i) i.Element(R + "Value").Value = e.@Name)).Remove()
        ' When no picture is used, the EmbeddedImages element is removed entirely.
        If Not doc.Element(R + "EmbeddedImages").HasElements Then doc.Element(R + "EmbeddedImages").Remove()

        Dim folder As String = IO.Path.GetDirectoryName(FilePath)
        ' GetDirectoryName returns "" for a bare file name. The directory is not created then, and
        ' the file is written relative to the current directory.
        If folder <> "" Then IO.Directory.CreateDirectory(folder)
        ' Line breaks inside texts are written as character references, so the file may be read back line by line and joined.
        Using w As XmlWriter = XmlWriter.Create(FilePath, New XmlWriterSettings With {.NewLineHandling = NewLineHandling.Entitize, .Encoding = New Text.UTF8Encoding(False)})
            ' The XML is written as UTF-8 without a byte order mark.
            doc.Save(w)
        End Using
        Return FilePath
    End Function

    ''' <summary>The layout's settings row and its stored pictures.</summary>
    Private Sub LoadSettings(ByVal LayoutName As String, ByVal VchTypeID As Long)
        Dim sq As New sqlControl
        sq.AddParam("@ReportName", LayoutName)
        sq.AddParam("@VchtypeID", VchTypeID)
        sq.Open("Select * From tblReportXML Where ReportName=@ReportName And VchtypeID=@VchtypeID")
        ' When there is no row, settings stays Nothing and no pictures are loaded, so the report
        ' is built with default sizes and no images. Only the first matching row is used.
        If sq.eof Then Exit Sub
        settings = sq.sqlDT.Rows(0)
        ' For example, layout "Invoice" with VchTypeID 5 gives the prefix "Invoice5_". The image
        ' "Invoice5_HImage1" is then stored as "HImage1".
        Dim key As String = LayoutName & VchTypeID & "_"
        sq.AddParam("@TemplateID", settings("ReportID"))
        sq.Open("Select ImageName, ImageData From tblImageData Where TemplateID=@TemplateID And SourceWindow='ReportDesigner'")
        While Not sq.eof
            ' Rows with null data or with another prefix are skipped. A later row with the same
            ' stripped name replaces an earlier one.
            If Not IsDBNull(sq("ImageData")) AndAlso (sq("ImageName") & "").StartsWith(key, StringComparison.OrdinalIgnoreCase) Then pictures((sq("ImageName") & "").Substring(key.Length)) = CType(sq("ImageData"), Byte())
            sq.MoveNext()
        End While
    End Sub

    Private Function Setting(ByVal Name As String, ByVal Dflt As String) As String
        ' A missing column or a blank value gives the default. A non-blank value comes back
        ' untrimmed.
        If settings Is Nothing OrElse Not settings.Table.Columns.Contains(Name) Then Return Dflt
        Dim v As String = settings(Name) & ""
        Return If(v.Trim = "", Dflt, v)
    End Function

    Private Function Flag(ByVal Name As String) As Boolean
        Dim v As String = Setting(Name, "False")
        ' "True" in any case, or any non-zero number, counts as set. "False", "0", "Yes" and a
        ' missing setting count as not set, because Val("Yes") is 0.
        Return v.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse Val(v) <> 0
    End Function

    Private Function DefaultOf(ByVal Name As String) As String
        Select Case Name.ToUpper
            Case "COMPANYNAME" : Return CompanyName
            Case "COMPANYADDRESS" : Return CompanyAddress
            Case "REPORTNAME" : Return ReportName
            Case "REPORTCRITERIA" : Return ReportCriteriaString
        End Select
        ' Any other parameter gets the expression =Nothing, which gives no value, as its default.
        Return "=Nothing"
    End Function

    ''' <summary>A section with the positioned text boxes and pictures placed in it.</summary>
    Private Function Section(ByVal Name As String, ByVal Sec As clsReportControls.Sections, ByVal Controls As List(Of clsReportControls), ByVal boxes As List(Of clsReportControls)) As XElement
        ' Only plain text boxes are drawn in a section; the body's item boxes go into the table
        ' instead.
        Dim mine = boxes.Where(Function(b) b.Section = Sec AndAlso TypeOf b.Control Is ReportTextBoxDCS).Select(Function(b) b.Control).ToList
        ' The height is the largest SectionHeight of the section's controls, raised to the lowest
        ' box bottom. For example, a height of 100 with a box ending at 120 gives 120 px, which is
        ' 90pt. An empty section is 0.
        Dim height As Double = Controls.Where(Function(c) c.Section = Sec).Select(Function(c) CDbl(c.SectionHeight)).DefaultIfEmpty(0).Max
        height = Math.Max(height, boxes.Where(Function(b) b.Section = Sec).Select(Function(b) CDbl(b.Control.Bottom)).DefaultIfEmpty(0).Max)
        Dim items As New XElement(R + "ReportItems")
        For Each c In mine.OrderBy(Function(x) x.Top)
            Dim pos = {New XElement(R + "Top", Pt(c.Top)), New XElement(R + "Left", Pt(c.Left)), New XElement(R + "Height", Pt(c.Height)), New XElement(R + "Width", Pt(c.Width))}
            ' A name such as "txtHeaderHImage1" yields "HImage1", the key used in pictures. Either
            ' prefix may carry an H or an F image.
            Dim pic As Match = Regex.Match(c.Name, "^txt(?:Header|Footer)([HF]Image\d+)$")
            If pic.Success Then
                ' A picture box with no stored picture is left out altogether rather than drawn as
                ' a text box.
                If pictures.ContainsKey(pic.Groups(1).Value) Then items.Add(New XElement(R + "Image", New XAttribute("Name", c.Name), New XElement(R + "Source", "Embedded"),
                    New XElement(R + "Value", pic.Groups(1).Value), New XElement(R + "Sizing", "FitProportional"), pos))
            Else
                ' The TextAlign name (Left, Right or Center) is used as the RDL TextAlign. The
                ' cast needs the box to be a TextBox.
                Dim align As String = CType(c, TextBox).TextAlign.ToString
                ' Every header and footer box is made with CanGrow true.
                items.Add(Box(c.Name, {Paragraph(ValueOf(c.Text), c.Font, c.ForeColor, CType(c, ReportTextBoxDCS).IsBarcode, align)}, True, Nothing, pos))
            End If
        Next
        Dim e As New XElement(R + Name, New XElement(R + "Height", Pt(height)))
        If Name = "Body" Then
            e.AddFirst(items)
        Else
            ' The page header and footer are set to print on the first and the last page as well.
            e.Add(New XElement(R + "PrintOnFirstPage", "true"), New XElement(R + "PrintOnLastPage", "true"), items)
        End If
        e.Add(New XElement(R + "Style"))
        Return e
    End Function

    ''' <summary>
    ''' The item rows: the columns are the item boxes of the top row from left to right; a box below
    ''' them goes into the column it starts in and prints on a line of its own in that cell.
    ''' </summary>
    Private Function ItemTable(ByVal items As List(Of Control)) As XElement
        ' With no item boxes no table is made, and CreateReport adds nothing to the body.
        If items.Count = 0 Then Return Nothing
        ' The boxes at the smallest Top form the columns, ordered by Left.
        Dim top0 As Integer = items.Min(Function(c) c.Top)
        Dim cols = items.Where(Function(c) c.Top = top0).OrderBy(Function(c) c.Left).ToList
        Dim cells = cols.Select(Function(c) New List(Of Control) From {c}).ToList
        For Each c In items.Except(cols).OrderBy(Function(x) x.Top).ThenBy(Function(x) x.Left)
            ' Each lower box joins the last column whose Left is at or before its own Left. For
            ' example, with columns at 10, 100 and 200, a box at Left 150 joins the second column.
            ' A box at Left 5 finds no such column (-1), and Max turns that into the first column.
            ' Ordering by Top keeps the lines of a cell in their vertical order.
            cells(Math.Max(0, cols.FindLastIndex(Function(x) x.Left <= c.Left))).Add(c)
        Next
        ' ItemHeight is in inches. The default 0.17 × 72 gives 12.24pt, and the caption row and
        ' the detail row both use this height.
        Dim rowHeight As Double = Val(Setting("ItemHeight", "0.17")) * 72
        ' A caption size of 0 or less keeps each box's own font size.
        Dim captionSize As Double = Val(Setting("ItemCaptionSize", "10"))
        Dim border As New List(Of XElement)
        For Each side In {"Left", "Right", "Top", "Bottom"}
            ' Flags such as blnItemLeftBorder add a solid border on that side. The same border
            ' list is used for every caption cell and every detail cell.
            If Flag("blnItem" & side & "Border") Then border.Add(New XElement(R + (side & "Border"), New XElement(R + "Style", "Solid")))
        Next
        Dim captionRow As New XElement(R + "TablixCells"), detailRow As New XElement(R + "TablixCells")
        For Each cell In cells
            ' The first box of a cell sets the alignment of the whole cell.
            Dim align As String = CType(cell(0), TextBox).TextAlign.ToString
            ' The caption cell shows each box's design text as its own paragraph, in the caption
            ' size and optionally bold. The cell is named after the field of its first box.
            captionRow.Add(New XElement(R + "TablixCell", New XElement(R + "CellContents", Box("cap_" & fieldNames(Field(cell(0))), cell.Select(
                Function(c) Paragraph(c.Text, New Font(c.Font.FontFamily, CSng(If(captionSize > 0, captionSize, c.Font.SizeInPoints)), If(Flag("ItemCaptionBold"), FontStyle.Bold, FontStyle.Regular)), c.ForeColor, False, align)), True, border, Nothing))))
            ' The detail cell gives each box a paragraph such as "=Fields!Qty.Value", in the box's
            ' own font.
            detailRow.Add(New XElement(R + "TablixCell", New XElement(R + "CellContents", Box("fld_" & fieldNames(Field(cell(0))), cell.Select(
                Function(c) Paragraph("=Fields!" & fieldNames(Field(c)) & ".Value", c.Font, c.ForeColor, False, align)), True, border, Nothing))))
        Next
        ' The first row member is the static caption row, kept with the rows after it. The second
        ' is a Details group with no group expression, which repeats once per data row. The table
        ' sits at the top row's Top and the first column's Left. Its width is the sum of the
        ' top-row widths, so a lower box never widens its column.
        Return New XElement(R + "Tablix", New XAttribute("Name", "tblItems"),
            New XElement(R + "TablixBody",
                New XElement(R + "TablixColumns", cols.Select(Function(c) New XElement(R + "TablixColumn", New XElement(R + "Width", Pt(c.Width))))),
                New XElement(R + "TablixRows", New XElement(R + "TablixRow", New XElement(R + "Height", Points(rowHeight)), captionRow),
                    New XElement(R + "TablixRow", New XElement(R + "Height", Points(rowHeight)), detailRow))),
            New XElement(R + "TablixColumnHierarchy", New XElement(R + "TablixMembers", cols.Select(Function(c) New XElement(R + "TablixMember")))),
            New XElement(R + "TablixRowHierarchy", New XElement(R + "TablixMembers",
                New XElement(R + "TablixMember", New XElement(R + "KeepWithGroup", "After")),
                New XElement(R + "TablixMember", New XElement(R + "Group", New XAttribute("Name", "Details"))))),
            New XElement(R + "DataSetName", DataSetName),
            New XElement(R + "Top", Pt(top0)), New XElement(R + "Left", Pt(cols(0).Left)),
            New XElement(R + "Height", Points(2 * rowHeight)), New XElement(R + "Width", Pt(cols.Sum(Function(c) c.Width))),
            New XElement(R + "Style"))
    End Function

    ''' <summary>
    ''' Border may be Nothing, and the position is Nothing for table cells. XElement ignores Nothing
    ''' content, so these elements are then simply left out.
    ''' </summary>
    Private Function Box(ByVal Name As String, ByVal Paragraphs As IEnumerable(Of XElement), ByVal CanGrow As Boolean, ByVal Border As IEnumerable(Of XElement), ByVal Position As IEnumerable(Of XElement)) As XElement
        Return New XElement(R + "Textbox", New XAttribute("Name", Name),
            New XElement(R + "CanGrow", CanGrow.ToString.ToLower), New XElement(R + "KeepTogether", "true"),
            New XElement(R + "Paragraphs", Paragraphs), Position,
            New XElement(R + "Style", Border, New XElement(R + "PaddingLeft", "2pt"), New XElement(R + "PaddingRight", "2pt")))
    End Function

    Private Function Paragraph(ByVal Value As String, ByVal Font As Font, ByVal Color As Color, ByVal Barcode As Boolean, ByVal Align As String) As XElement
        Dim family As String = Font.Name
        ' A barcode box whose font name lacks "128" is switched to the "Code 128" family; a family
        ' that already contains "128" is kept.
        If Barcode AndAlso Not family.Contains("128") Then family = "Code 128"
        Dim style As New XElement(R + "Style", New XElement(R + "FontFamily", family),
            New XElement(R + "FontSize", Points(Font.SizeInPoints)),
            New XElement(R + "Color", String.Format("#{0:X2}{1:X2}{2:X2}", Color.R, Color.G, Color.B)))
        If Font.Bold Then style.Add(New XElement(R + "FontWeight", "Bold"))
        If Font.Italic Then style.Add(New XElement(R + "FontStyle", "Italic"))
        If Font.Underline Then style.Add(New XElement(R + "TextDecoration", "Underline"))
        Return New XElement(R + "Paragraph", New XElement(R + "TextRuns", New XElement(R + "TextRun", New XElement(R + "Value", Value), style)),
            New XElement(R + "Style", New XElement(R + "TextAlign", Align)))
    End Function

    ''' <summary>What a header or footer text shows: an expression as it is, a parameter for a parameter's name or for each &lt;tag&gt;, else the text.</summary>
    Private Function ValueOf(ByVal Text As String) As String
        ' Text that starts with "=" is passed through unchanged as an RDL expression.
        If Text.StartsWith("=") Then Return Text
        ' A text whose whole trimmed value equals a parameter's name shows that parameter, such as
        ' "CompanyName".
        Dim known As String = paramNames.FirstOrDefault(Function(n) String.Equals(n, Text.Trim, StringComparison.OrdinalIgnoreCase))
        If known IsNot Nothing Then Return "=Parameters!" & known & ".Value"
        ' Splitting on a capturing pattern puts the tag names at the odd indexes. For example,
        ' "Bill No: <InvNo>" becomes ["Bill No: ", "InvNo", ""], and that gives ="Bill No: " &
        ' Parameters!InvNo.Value.
        Dim parts() As String = Regex.Split(Text, "<(\w+)>")
        ' Text without tags is shown as it is.
        If parts.Length = 1 Then Return Text
        Dim expr As New List(Of String)
        For i As Integer = 0 To parts.Length - 1
            If i Mod 2 = 1 Then
                ' Each tag becomes a report parameter, because it is added to paramNames before
                ' the parameters are written.
                paramNames.Add(parts(i))
                expr.Add("Parameters!" & parts(i) & ".Value")
            ElseIf parts(i) <> "" Then
                ' Literal parts are wrapped in quotes, with any inner quote doubled. Empty parts,
                ' such as the one after a trailing tag, are skipped.
                expr.Add("""" & parts(i).Replace("""", """""") & """")
            End If
        Next
        Return "=" & String.Join(" & ", expr)
    End Function

    ''' <summary>The query column of an item box, named "txtFields" and the column.</summary>
    Private Shared Function Field(ByVal c As Control) As String
        ' For example, "txtFieldsQty" gives "Qty", and a name without the prefix is used whole.
        Return If(c.Name.StartsWith("txtFields"), c.Name.Substring(9), c.Name)
    End Function

    ''' <summary>A report field name for a column: letters, digits and underscores, not starting with a digit.</summary>
    Private Shared Function FieldName(ByVal Column As String) As String
        ' Each non-word character becomes an underscore. A name that is empty or starts with a
        ' digit gets an "F" prefix, so "2ndQty" becomes "F2ndQty".
        Dim n As String = Regex.Replace(Column, "\W", "_")
        Return If(n = "" OrElse Char.IsDigit(n(0)), "F" & n, n)
    End Function

    ''' <summary>A length in pixels of the designer (96 to the inch) in points.</summary>
    Private Shared Function Pt(ByVal Pixels As Double) As String
        ' 96 pixels are 72 points, so the factor is 0.75; for example, 100 px gives "75pt".
        Return Points(Pixels * 0.75)
    End Function

    Private Shared Function Points(ByVal Value As Double) As String
        ' The invariant culture keeps "." as the decimal point on any machine. Up to two decimals
        ' are kept, so 7.5 gives "7.5pt" and 90 gives "90pt".
        Return Value.ToString("0.##", CultureInfo.InvariantCulture) & "pt"
    End Function

    Private Shared Function Inch(ByVal Inches As Double) As String
        ' For example, 7 gives "7in" and 8.5 gives "8.5in".
        Return Inches.ToString("0.###", CultureInfo.InvariantCulture) & "in"
    End Function
End Class
