''' <summary>
''' Print scheme 3 (FlexiPrint): prints the voucher the calling window filled into gobjprint
''' (FillPrintDetails) on a Windows printer through a PrintDocument: company and party heading,
''' one line per item, totals and the amount in words after the last item, a page count at the
''' foot. The scheme's settings row (tblReportXML.ReportData, "key=value//" pairs as the print
''' designer keeps them) may name the printer (ActivePrinter), FontName and FontSize.
''' </summary>
Public Class frmWindowsPrintDesigner
    ''' <summary>
    ''' This field is set from SetformType and is not read again in this class.
    ''' </summary>
    Private MprintSchemeID As Long
    Private mPrintSchemeName As String
    ''' <summary>
    ''' An empty value leaves the PrintDocument on its own default printer; the stored
    ''' "&lt;SystemDefaultPrinter&gt;" value is mapped to it.
    ''' </summary>
    Private mPrinter As String = ""
    Private mFontName As String = "Arial"
    Private mFontSize As Single = 9
    ''' <summary>
    ''' This is the page index handed to DrawPage during printing; btnprint_Click resets it to 0
    ''' before each print job.
    ''' </summary>
    Private mPageNo As Integer

    ''' <summary>
    ''' A failure to apply the window colours is ignored so the form still opens.
    ''' </summary>
    Private Sub frmWindowsPrintDesigner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim mycolor As New WindowStyles
            mycolor.changewindowColor(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmWindowsPrintDesigner_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F6 Then btnprint_Click(sender, Nothing)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The settings are read before the preview and the print because DrawPage uses mFontName and
    ''' mFontSize, which only this loop changes from Arial 9.
    ''' </summary>
    Public Sub SetformType(ByVal ParentVchtypeID As Long, ByVal PrintSchemeID As Long, ByVal vchtypeID As Long, ByVal PrintSchemeName As String, ByVal Blnshowpreview As Boolean, ByVal blnDirectPRint As Boolean)
        Try
            MprintSchemeID = PrintSchemeID
            mPrintSchemeName = PrintSchemeName
            Me.Text = "Windows Print - " & PrintSchemeName & " (" & gobjprint.PageHeader & ")"
            Dim RS As New sqlControl()
            RS.AddParam("@ReportID", PrintSchemeID)
            RS.Open("Select ReportData from tblReportXML where ReportID=@ReportID")
            If Not RS.eof AndAlso Not IsDBNull(RS.Item("ReportData")) Then
                ' ReportData is split on "//" and each piece on "=". A piece like "FontSize=10"
                ' sets 10, while a piece with no "=" or with two of them, such as "a=b=c", is
                ' skipped.
                For Each Setting As String In Split(RS.Item("ReportData"), "//")
                    Dim KeyValue() As String = Split(Setting, "=")
                    If UBound(KeyValue) <> 1 Then Continue For
                    Select Case KeyValue(0)
                        Case "ActivePrinter" : mPrinter = IIf(KeyValue(1) = "<SystemDefaultPrinter>", "", KeyValue(1))
                        Case "FontName" : If KeyValue(1) <> "" Then mFontName = KeyValue(1)
                        ' A size of zero or one that Val cannot read keeps the current size.
                        Case "FontSize" : If Val(KeyValue(1)) > 0 Then mFontSize = Val(KeyValue(1))
                    End Select
                Next
            End If
            If Blnshowpreview Then ShowPreview()
            If blnDirectPRint Then btnprint_Click(Me, EventArgs.Empty)
        Catch ex As Exception
            MsgBox(ex.Message, , "Windows Print SetformType")
        End Try
    End Sub

    ''' <summary>
    ''' The page index starts again at 0 so a second print from the same window begins with page 1.
    ''' </summary>
    Sub btnprint_Click(sender As System.Object, e As System.EventArgs) Handles btnprint.Click
        Try
            mPageNo = 0
            If mPrinter <> "" Then pdBill.PrinterSettings.PrinterName = mPrinter
            pdBill.DocumentName = gobjprint.PageHeader & " " & gobjprint.invno
            pdBill.Print()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Windows Print")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' DrawPage decides from the page index whether more pages follow; the index is advanced only
    ''' after the page is drawn.
    ''' </summary>
    Private Sub pdBill_PrintPage(sender As Object, e As PrintPageEventArgs) Handles pdBill.PrintPage
        e.HasMorePages = DrawPage(e.Graphics, mPageNo, e.PageBounds.Width, e.PageBounds.Height)
        mPageNo += 1
    End Sub

    ''' <summary>Draws every page on an A4 sheet (1 pixel = 1/100 inch) one under the other.</summary>
    Private Sub ShowPreview()
        ' 827 x 1169 hundredths of an inch are the A4 sheet. Pages are drawn until DrawPage
        ' returns False, then stacked with a 10-pixel grey gap, so two pages need a sheet 847 wide
        ' and 2 * 1179 + 10 = 2368 high.
        Const W As Integer = 827, H As Integer = 1169
        Dim pages As New List(Of Bitmap)
        Dim more As Boolean = True
        Do While more
            Dim bmp As New Bitmap(W, H)
            bmp.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                more = DrawPage(g, pages.Count, W, H)
            End Using
            pages.Add(bmp)
        Loop
        Dim sheet As New Bitmap(W + 20, pages.Count * (H + 10) + 10)
        Using g As Graphics = Graphics.FromImage(sheet)
            g.Clear(Color.DarkGray)
            For n As Integer = 0 To pages.Count - 1
                g.DrawImage(pages(n), 10, 10 + n * (H + 10), W, H)
                pages(n).Dispose()
            Next
        End Using
        picPreview.Image = sheet
    End Sub

    ''' <summary>The value of a per-line field, "" where the caller left the array unfilled.</summary>
    Private Shared Function Cell(ByVal Values() As String, ByVal Index As Integer) As String
        ' Index runs from 1 for item lines, so an array shorter than the item count yields blanks
        ' instead of an exception.
        If Values Is Nothing OrElse Index > UBound(Values) Then Return ""
        Return Values(Index) & ""
    End Function

    ''' <summary>Lines are filled from index 1; rows past the last named line are unused.</summary>
    Private Shared Function ItemCount() As Integer
        If gobjprint.ItemName Is Nothing Then Return 0
        ' The count is the smaller of NoOfItems and the array bound, then trimmed back past
        ' trailing empty names; e.g. NoOfItems 10 with names only up to index 7 gives 7.
        Dim n As Integer = CInt(Math.Min(gobjprint.NoOfItems, UBound(gobjprint.ItemName)))
        Do While n > 0 AndAlso Cell(gobjprint.ItemName, n) = ""
            n -= 1
        Loop
        Return n
    End Function

    ''' <summary>
    ''' Draws page PageIndex (0 first) of a page W x H in 1/100 inch; True while pages follow. Each
    ''' page gets as many lines as fit; the totals go after the last line, on a page of their own
    ''' when they do not fit under it.
    ''' </summary>
    Private Function DrawPage(ByVal g As Graphics, ByVal PageIndex As Integer, ByVal W As Single, ByVal H As Single) As Boolean
        ' The margin is 40 hundredths of an inch on every side; the line height lh from the normal
        ' font drives all vertical steps.
        Const M As Single = 40
        Using f As New Font(mFontName, mFontSize), fb As New Font(mFontName, mFontSize, FontStyle.Bold), fh As New Font(mFontName, mFontSize + 5, FontStyle.Bold)
            Dim lh As Single = f.GetHeight(g)
            Dim right As Single = W - M
            Dim y As Single = M
            ' Put draws one clipped line in a cell from x1 to x2 without wrapping, ending long
            ' text with an ellipsis.
            Dim Put = Sub(text As String, font As Font, x1 As Single, x2 As Single, align As StringAlignment, yy As Single)
                          Using sf As New StringFormat With {.Alignment = align, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
                              g.DrawString(text & "", font, Brushes.Black, New RectangleF(x1, yy, x2 - x1, font.GetHeight(g)), sf)
                          End Using
                      End Sub
            ' Block wraps text across the full width and returns the y below it; blank text draws
            ' nothing and returns yy unchanged.
            Dim Block = Function(text As String, font As Font, yy As Single, align As StringAlignment) As Single
                            If Trim(text & "") = "" Then Return yy
                            Using sf As New StringFormat With {.Alignment = align}
                                Dim sz As SizeF = g.MeasureString(text, font, CInt(right - M), sf)
                                g.DrawString(text, font, Brushes.Black, New RectangleF(M, yy, right - M, sz.Height + 1), sf)
                                Return yy + sz.Height
                            End Using
                        End Function

            ' Heading, the same on every page.
            y = Block(DCSApp.CompanyName, fh, y, StringAlignment.Center)
            y = Block(DCSApp.Address, f, y, StringAlignment.Center)
            ' The page header is centred and the copy label right-aligned on the same line.
            Put(gobjprint.PageHeader, fb, M, right, StringAlignment.Center, y)
            Put(gobjprint.PrintCopy, f, M, right, StringAlignment.Far, y)
            y += lh * 1.5F
            Put("No: " & gobjprint.invno, fb, M, W / 2, StringAlignment.Near, y)
            Put("Date: " & gobjprint.InvDate & " " & gobjprint.InvTime, f, W / 2, right, StringAlignment.Far, y)
            y += lh
            Put("Party: " & gobjprint.PartyName, f, M, W * 0.65F, StringAlignment.Near, y)
            If Trim(gobjprint.PartyGSTIN & "") <> "" Then Put("GSTIN: " & gobjprint.PartyGSTIN, f, W * 0.65F, right, StringAlignment.Far, y)
            y += lh
            y = Block(Trim(gobjprint.PartyAddress & " " & gobjprint.PhoneNo), f, y, StringAlignment.Near)
            y += lh / 2
            g.DrawLine(Pens.Black, M, y, right, y)
            ' Columns: number, particulars, quantity, rate, tax %, amount.
            Dim cols() As Single = {M, M + 45, right - 380, right - 290, right - 200, right - 130, right}
            Dim Row = Sub(values() As String, font As Font, yy As Single)
                          Put(values(0), font, cols(0), cols(1), StringAlignment.Near, yy)
                          Put(values(1), font, cols(1), cols(2), StringAlignment.Near, yy)
                          For c As Integer = 2 To 5
                              Put(values(c), font, cols(c), cols(c + 1), StringAlignment.Far, yy)
                          Next
                      End Sub
            Row({"No", "Particulars", "Qty", "Rate", "Tax %", "Amount"}, fb, y + 2)
            y += lh + 4
            g.DrawLine(Pens.Black, M, y, right, y)
            y += 2

            ' Totals block: label and value pairs, then the amount in words, tax split and narration.
            Dim totals As New List(Of String())
            For Each pair() As String In New String()() {New String() {"Gross Amount", gobjprint.GrossAmount}, New String() {"Tax", gobjprint.taxamount},
                                                         New String() {"Discount", gobjprint.Discount}, New String() {"Cash Discount", gobjprint.CashDiscount},
                                                         New String() {"Other Expense", gobjprint.OtherExpense}, New String() {"Round Off", gobjprint.RoundOff}}
                ' Totals that are zero or blank (Val gives 0) are left out of the list and of the
                ' height reserved for it.
                If Val(pair(1) & "") <> 0 Then totals.Add(pair)
            Next
            Dim footer As String = Trim(gobjprint.Inwords & "")
            If Trim(gobjprint.TaxSplit & "") <> "" Then footer &= vbNewLine & gobjprint.TaxSplit
            If Trim(gobjprint.Narration & "") <> "" Then footer &= vbNewLine & gobjprint.Narration
            ' Beyond one line per total, three more lines are reserved for the Total row, the Bill
            ' Amount line and its extra half-line gap, plus the wrapped height of the words, tax
            ' split and narration.
            Dim footerHeight As Single = lh * (totals.Count + 3) + g.MeasureString(footer, f, CInt(right - M)).Height

            ' Pages: each holds the lines that fit; the last must leave room for the totals.
            Dim n As Integer = ItemCount()
            ' Item rows fit between the current y and the bottom margin, keeping two lines for the
            ' page number, with at least one row per page.
            Dim rows As Integer = Math.Max(1, CInt(Math.Floor((H - M - lh * 2 - y) / lh)))
            Dim footRows As Integer = CInt(Math.Ceiling(footerHeight / lh))
            Dim starts As New List(Of Integer)
            Dim i As Integer = 1
            Do
                starts.Add(i)
                If i > n OrElse n - i + 1 <= rows - footRows Then Exit Do
                i += rows
            Loop
            ' An index past the last page redraws the last page.
            Dim p As Integer = Math.Min(PageIndex, starts.Count - 1)

            ' For a totals-only page the start exceeds n and this loop draws no line.
            For i = starts(p) To Math.Min(n, starts(p) + rows - 1)
                Row({Cell(gobjprint.SlNo, i), Cell(gobjprint.ItemName, i), Cell(gobjprint.Qty, i), Cell(gobjprint.Rate, i), Cell(gobjprint.TaxPer, i), Cell(gobjprint.NetVal, i)}, f, y)
                y += lh
            Next
            ' Only the last page gets the totals; every other page ends with "Continued ...".
            If p = starts.Count - 1 Then
                g.DrawLine(Pens.Black, M, y, right, y)
                y += 2
                Row({"", "Total", gobjprint.QtyTotal, "", "", gobjprint.NetValAmt}, fb, y)
                y += lh
                For Each pair() As String In totals
                    Put(pair(0), f, right - 330, right - 130, StringAlignment.Near, y)
                    Put(pair(1), f, right - 130, right, StringAlignment.Far, y)
                    y += lh
                Next
                Put("Bill Amount", fb, right - 330, right - 130, StringAlignment.Near, y)
                Put(gobjprint.BillAmount, fb, right - 130, right, StringAlignment.Far, y)
                y += lh * 1.5F
                Block(footer, f, y, StringAlignment.Near)
            Else
                Put("Continued ...", f, M, right, StringAlignment.Far, y)
            End If
            Put("Page " & (p + 1) & " of " & starts.Count, f, M, right, StringAlignment.Center, H - M - lh)
            ' True tells the caller that at least one more page follows this one.
            Return PageIndex < starts.Count - 1
        End Using
    End Function

End Class
