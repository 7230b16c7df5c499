''' <summary>
''' Barcode labels (print scheme 1 and the Barcode Manager). loadwindow lists a voucher's lines
''' with one label per unit; the search box adds batches by barcode (batch code) or by item name
''' or code. Print sends the labels through a PrintDocument, one row of labels per page. The label
''' size comes from the scheme's tblReportXML row: PaperWidth x PaperHeight (mm), LeftMargin and
''' TopMargin (mm), NoOfItems (labels across), ActivePrinter in ReportData.
''' </summary>
Public Class frmBarCode
    Private mLabelWidth As Single = 50
    Private mLabelHeight As Single = 25
    Private mLeftMargin As Single = 2
    Private mTopMargin As Single = 1
    Private mColumns As Integer = 2
    Private mPrinter As String = ""
    Private mLabels As New List(Of DataGridViewRow)
    Private mNextLabel As Integer

    ' Code 128 symbols 0-106 as bar/space widths in modules.
    Private Shared ReadOnly Patterns() As String = (
        "212222 222122 222221 121223 121322 131222 122213 122312 132212 221213 221312 231212 112232 122132 122231 113222 " &
        "123122 123221 223211 221132 221231 213212 223112 312131 311222 321122 321221 312212 322112 322211 212123 212321 " &
        "232121 111323 131123 131321 112313 132113 132311 211313 231113 231311 112133 112331 132131 113123 113321 133121 " &
        "313121 211331 231131 213113 213311 213131 311123 311321 331121 312113 312311 332111 314111 221411 431111 111224 " &
        "111422 121124 121421 141122 141221 112214 112412 122114 122411 142112 142211 241211 221114 413111 241112 134111 " &
        "111242 121142 121241 114212 124112 124211 411212 421112 421211 212141 214121 412121 111143 111341 131141 114113 " &
        "114311 411113 411311 113141 114131 311141 411131 211412 211214 211232 2331112").Split(" "c)

    Private Sub frmBarCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim mylang As New mylanguage
            mylang.SetLanguageinForm(Me)
            Dim mycolor As New WindowStyles
            mycolor.changewindowColor(Me)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the window for the print scheme PrintSchemeName of voucher type VchTypeID (the first
    ''' barcode scheme when the name is empty) and, for a saved voucher (InvID above 0), lists its
    ''' lines.
    ''' </summary>
    Public Sub loadwindow(ByVal VchTypeID As Long, ByVal InvID As Long, ByVal InvNo As String, ByVal PrintSchemeName As String)
        Try
            Me.Text = "Barcode" & IIf(InvID > 0, " - " & InvNo, "")
            dgvBarcode.Rows.Clear()
            Dim rs As New sqlControl
            rs.AddParam("@VchTypeID", VchTypeID)
            rs.AddParam("@ReportName", PrintSchemeName & "")
            rs.Open("SELECT TOP 1 ReportData, PaperWidth, PaperHeight, LeftMargin, TopMargin, NoOfItems FROM tblReportXML WHERE VchtypeID = @VchTypeID AND (ReportName = @ReportName OR (@ReportName = '' AND isBarcode = 1))")
            If Not rs.eof Then
                If Val(rs("PaperWidth") & "") > 0 Then mLabelWidth = Val(rs("PaperWidth") & "")
                If Val(rs("PaperHeight") & "") > 0 Then mLabelHeight = Val(rs("PaperHeight") & "")
                If (rs("LeftMargin") & "") <> "" Then mLeftMargin = Val(rs("LeftMargin") & "")
                If (rs("TopMargin") & "") <> "" Then mTopMargin = Val(rs("TopMargin") & "")
                If Val(rs("NoOfItems") & "") > 0 Then mColumns = CInt(Val(rs("NoOfItems") & ""))
                For Each Setting As String In Split(rs("ReportData") & "", "//")
                    If Setting.StartsWith("ActivePrinter=") Then mPrinter = Replace(Mid(Setting, 15), "<SystemDefaultPrinter>", "")
                Next
            End If
            If InvID <= 0 Then Exit Sub

            rs = New sqlControl
            rs.AddParam("@VchTypeID", VchTypeID)
            rs.Open("SELECT ParentID FROM tblVchType WHERE VchTypeID = @VchTypeID")
            Dim DetailTable As String = "tblSalesItem"
            If Not rs.eof Then
                Select Case Val(rs("ParentID") & "")
                    Case 2, 4 : DetailTable = "tblPurchaseItem"
                    Case 5, 6, 16, 17, 41, 1005 : DetailTable = "tblStockJournalItem"
                    Case 14, 15, 90 : DetailTable = "tblOrderItem"
                    Case 20 : DetailTable = "tblRepackingItem"
                End Select
            End If
            rs = New sqlControl
            rs.AddParam("@InvID", InvID)
            rs.Open("SELECT d.ItemStockID, m.ItemCode, m.ItemName, d.BatchCode, d.MRP, ISNULL(s.Srate1, d.Rate) AS SRate, ISNULL(d.Qty, 0) + ISNULL(d.Free, 0) AS Labels " &
                    "FROM " & DetailTable & " d INNER JOIN tblItemMaster m ON d.ItemId = m.ItemID LEFT OUTER JOIN tblItemStock s ON d.ItemStockID = s.ItemStockID " &
                    "WHERE d.invid = @InvID ORDER BY d.SlNo")
            AddRows(rs)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>Adds the batches found for the search text: the batch whose code is the barcode, or those of items whose name or code holds it.</summary>
    Public Sub txtSearchBarcode_TButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchBarcode.TButtonClick
        Try
            If Trim(txtSearchBarcode.Text) = "" Then Exit Sub
            Dim rs As New sqlControl
            rs.AddParam("@Search", Trim(txtSearchBarcode.Text))
            rs.Open("SELECT TOP 100 s.ItemStockID, m.ItemCode, m.ItemName, s.BatchCode, s.MRP, s.Srate1 AS SRate, 1 AS Labels " &
                    "FROM tblItemStock s INNER JOIN tblItemMaster m ON s.ItemID = m.ItemID WHERE " &
                    IIf(rdbSearchBarcode.Checked, "s.BatchCode = @Search", "(m.ItemName LIKE '%' + @Search + '%' OR m.ItemCode LIKE '%' + @Search + '%')") &
                    " ORDER BY m.ItemName, s.BatchCode")
            lblHelp.Text = IIf(rs.eof, "No batch found for " & txtSearchBarcode.Text, "")
            AddRows(rs)
            txtSearchBarcode.SelectAll()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtSearchBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            txtSearchBarcode_TButtonClick(sender, e)
        End If
    End Sub

    ''' <summary>One grid line per batch: a batch already listed gets the new labels added to its count.</summary>
    Private Sub AddRows(ByVal rs As sqlControl)
        Do While Not rs.eof
            Dim labels As Integer = CInt(Math.Ceiling(Math.Max(0, Val(rs("Labels") & ""))))
            Dim found As DataGridViewRow = dgvBarcode.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) Val(r.Cells(colItemStockID.Index).Value & "") = Val(rs("ItemStockID") & "") AndAlso r.Cells(colBarcode.Index).Value & "" = rs("BatchCode") & "")
            If found Is Nothing Then
                dgvBarcode.Rows.Add(rs("ItemStockID"), rs("ItemCode") & "", rs("ItemName") & "", rs("BatchCode") & "", Format(Val(rs("MRP") & ""), DCSApp.GBizAmt), Format(Val(rs("SRate") & ""), DCSApp.GBizAmt), labels)
            Else
                found.Cells(colLabels.Index).Value = Val(found.Cells(colLabels.Index).Value & "") + labels
            End If
            rs.MoveNext()
        Loop
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            mLabels.Clear()
            For Each r As DataGridViewRow In dgvBarcode.Rows
                For n As Integer = 1 To CInt(Val(r.Cells(colLabels.Index).Value & ""))
                    mLabels.Add(r)
                Next
            Next
            If mLabels.Count = 0 Then
                MsgBox("No labels to print", MsgBoxStyle.Information)
                Exit Sub
            End If
            mNextLabel = 0
            If mPrinter <> "" Then pdLabels.PrinterSettings.PrinterName = mPrinter
            ' One row of labels per page, sizes in 1/100 inch.
            pdLabels.DefaultPageSettings.PaperSize = New PaperSize("Label", CInt((mLeftMargin + mColumns * mLabelWidth) / 0.254), CInt((mTopMargin + mLabelHeight) / 0.254))
            pdLabels.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            pdLabels.Print()
            lblHelp.Text = mLabels.Count & " labels printed"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub pdLabels_PrintPage(sender As Object, e As PrintPageEventArgs) Handles pdLabels.PrintPage
        ' In points (mm / 25.4 * 72): Mono's printer page places text in points whatever its page unit, so the bars are drawn in points too.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim w As Single = mLabelWidth / 25.4F * 72, h As Single = mLabelHeight / 25.4F * 72
        For c As Integer = 0 To mColumns - 1
            If mNextLabel >= mLabels.Count Then Exit For
            DrawLabel(e.Graphics, mLabels(mNextLabel), (mLeftMargin / 25.4F * 72) + c * w, mTopMargin / 25.4F * 72, w, h)
            mNextLabel += 1
        Next
        e.HasMorePages = mNextLabel < mLabels.Count
    End Sub

    ''' <summary>Company name, item name, the bars, the barcode text, then MRP and rate, in a label w x h (points) at x, y.</summary>
    Private Sub DrawLabel(ByVal g As Graphics, ByVal r As DataGridViewRow, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single)
        Dim code As String = r.Cells(colBarcode.Index).Value & ""
        Using small As New Font("Arial", 6, FontStyle.Bold), normal As New Font("Arial", 7), sf As New StringFormat With {.Alignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
            Dim lh As Single = h / 6
            g.DrawString(DCSApp.CompanyName & "", small, Brushes.Black, New RectangleF(x, y, w, lh), sf)
            g.DrawString(r.Cells(colItemName.Index).Value & "", normal, Brushes.Black, New RectangleF(x, y + lh, w, lh), sf)
            Dim encoded As String = New Code128().Encode(code)
            If encoded <> "" Then
                Dim widths As String = String.Concat(encoded.Select(Function(ch) Patterns(If(AscW(ch) <= 126, AscW(ch) - 32, AscW(ch) - 105))))
                Dim module1 As Single = w * 0.9F / widths.Sum(Function(ch) AscW(ch) - 48)
                Dim bx As Single = x + w * 0.05F
                For i As Integer = 0 To widths.Length - 1
                    Dim bw As Single = (AscW(widths(i)) - 48) * module1
                    If i Mod 2 = 0 Then g.FillRectangle(Brushes.Black, bx, y + lh * 2, bw, lh * 2)
                    bx += bw
                Next
            End If
            g.DrawString(code, small, Brushes.Black, New RectangleF(x, y + lh * 4, w, lh), sf)
            g.DrawString("MRP: " & r.Cells(colMRP.Index).Value & "   Rate: " & r.Cells(colRate.Index).Value, small, Brushes.Black, New RectangleF(x, y + lh * 5, w, lh), sf)
        End Using
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        dgvBarcode.Rows.Clear()
        lblHelp.Text = ""
        txtSearchBarcode.Focus()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
