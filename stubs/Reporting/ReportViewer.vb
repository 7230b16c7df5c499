' Stand-in for Microsoft.Reporting.WinForms.ReportViewer, the report viewer control: a toolbar
' (pages, zoom, print, export to PDF/Word/Excel) over the current page of its LocalReport, drawn by
' the plain renderer of this library.

Namespace Microsoft.Reporting.WinForms
    Public Class ReportViewer
        Inherits UserControl

        Private pages As New List(Of RenderedPage)
        Private current As Integer
        Private zoom As Single = 1
        Private ReadOnly bar As New ToolStrip
        Private ReadOnly pageLabel As New ToolStripLabel
        Private ReadOnly area As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.DarkGray}
        Private ReadOnly sheet As New PagePanel With {.BackColor = Color.White, .Location = New Point(10, 10)}

        Public ReadOnly Property LocalReport As New LocalReport
        ''' <summary>
        ''' ProcessingMode is only stored here, so setting Remote changes nothing, whereas
        ''' Microsoft's viewer then renders its ServerReport.
        ''' </summary>
        Public Property ProcessingMode As ProcessingMode = ProcessingMode.Local
        Public Property PrinterSettings As New PrinterSettings

        Public Sub New()
            bar.Items.Add("<", Nothing, Sub() ShowPage(current - 1))
            bar.Items.Add(pageLabel)
            bar.Items.Add(">", Nothing, Sub() ShowPage(current + 1))
            bar.Items.Add(New ToolStripSeparator)
            bar.Items.Add("Zoom -", Nothing, Sub() SetZoom(zoom / 1.25F))
            bar.Items.Add("Zoom +", Nothing, Sub() SetZoom(zoom * 1.25F))
            bar.Items.Add(New ToolStripSeparator)
            bar.Items.Add("Print...", Nothing, Sub() PrintDialog())
            Dim exportMenu As New ToolStripDropDownButton("Export")
            exportMenu.DropDownItems.Add("PDF", Nothing, Sub() Export("PDF", "PDF (*.pdf)|*.pdf"))
            exportMenu.DropDownItems.Add("Word", Nothing, Sub() Export("WORD", "Word (*.doc)|*.doc"))
            exportMenu.DropDownItems.Add("Excel", Nothing, Sub() Export("EXCEL", "Excel (*.xls)|*.xls"))
            bar.Items.Add(exportMenu)
            area.Controls.Add(sheet)
            Controls.Add(area)
            Controls.Add(bar)
            AddHandler sheet.Paint, AddressOf PaintSheet
        End Sub

        ''' <summary>Renders the report again from its definition, data sources and parameters; an error
        ''' shows in the toolbar instead of the pages.</summary>
        Public Sub RefreshReport()
            Try
                pages = LocalReport.Layout().Pages
                ShowPage(0)
            Catch ex As Exception
                pages = New List(Of RenderedPage)
                sheet.Size = New Size(0, 0)
                ' The error goes to the toolbar's page label and the sheet shrinks to nothing;
                ' Microsoft's viewer shows the message in its report area.
                pageLabel.Text = "An error occurred during local report processing: " & ex.Message
            End Try
        End Sub

        ''' <summary>Asks for a printer, then prints the report; Cancel prints nothing.</summary>
        Public Function PrintDialog() As DialogResult
            Return PrintDialog(PrinterSettings)
        End Function

        Public Function PrintDialog(ByVal settings As PrinterSettings) As DialogResult
            Using d As New PrintDialog With {.PrinterSettings = settings, .UseEXDialog = True}
                Dim r As DialogResult = d.ShowDialog(Me)
                If r = DialogResult.OK Then LocalReport.Print(d.PrinterSettings)
                Return r
            End Using
        End Function

        Private Sub Export(ByVal format As String, ByVal filter As String)
            Using d As New SaveFileDialog With {.Filter = filter}
                If d.ShowDialog(Me) = DialogResult.OK Then IO.File.WriteAllBytes(d.FileName, LocalReport.Render(format))
            End Using
        End Sub

        Private Sub SetZoom(ByVal z As Single)
            zoom = Math.Max(0.25F, Math.Min(4, z))
            ShowPage(current)
        End Sub

        Private Sub ShowPage(ByVal n As Integer)
            If pages.Count = 0 Then Exit Sub
            current = Math.Max(0, Math.Min(pages.Count - 1, n))
            pageLabel.Text = (current + 1) & " of " & pages.Count
            ' Disposed here, on the screen thread: left to the finalizer, libgdiplus would free it on another thread while
            ' this one draws.
            Dim dpi As Single
            Using g = sheet.CreateGraphics()
                dpi = g.DpiX
            End Using
            sheet.Size = New Size(CInt(pages(current).Width * zoom * dpi / 72), CInt(pages(current).Height * zoom * dpi / 72))
            sheet.Invalidate()
        End Sub

        Private Sub PaintSheet(ByVal sender As Object, ByVal e As PaintEventArgs)
            If current >= pages.Count Then Exit Sub
            GdiPainter.Draw(e.Graphics, pages(current), e.Graphics.DpiX / 72 * zoom, e.Graphics.DpiX / 72 * zoom, True)
        End Sub

        Private Class PagePanel
            Inherits Panel
            Public Sub New()
                DoubleBuffered = True
            End Sub
        End Class
    End Class
End Namespace
