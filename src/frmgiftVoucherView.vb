''' <summary>
''' The gift vouchers issued in the period (tblGiftVoucher, with the offer and gift of tblOffer and
''' tblOfferGift), with their status: ACTIVE, REDEEMED, UPDATED or BILLCANCELLED as the sales windows
''' set it, and EXPIRED for an active voucher whose validity ended before the application date.
''' </summary>
Public Class frmgiftVoucherView

    Private Sub frmgiftVoucherView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Style As New WindowStyles
        Style.changewindowColor(Me)
        tlpMain.BackColor = Me.BackColor
        lblCaption.BackColor = Color.FromArgb(132, 180, 130)
        lblCaption.Font = New Font(My.Settings.FontName, Convert.ToSingle(14), FontStyle.Italic)
        ' The default period runs from the start of the financial year to the application date.
        dtpfrom.Value = DCSApp.FyStartDate
        dtpto.Value = DCSApp.AppDate
        FillGiftVouchers()
    End Sub

    Private Sub frmgiftVoucherView_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>Lists the vouchers issued from dtpfrom to dtpto and counts them by status.</summary>
    Private Sub FillGiftVouchers()
        Dim rs As New sqlControl
        ' @To is the day after the last date picked, and the query uses VchDate < @To, so vouchers
        ' timed any hour on that last day are still included.
        rs.AddParam("@From", dtpfrom.Value.Date) : rs.AddParam("@To", dtpto.Value.Date.AddDays(1)) : rs.AddParam("@Today", DCSApp.AppDate.Date)
        ' LEFT JOINs keep a voucher even when its offer, customer or sale is missing. TOP 1 keeps
        ' several gifts from multiplying a row. EXPIRED is computed here, not stored: a voucher
        ' ending on the application date itself still counts as ACTIVE.
        rs.Open("SELECT g.GIftVoucherID, g.SaleRefID, g.SaleVchTypeID, g.GiftVoucherNo AS VoucherNo, g.VchDate AS Issued, o.OfferName AS Offer," &
                " (SELECT TOP 1 f.GiftVoucherName FROM tblOfferGift f WHERE f.ID = g.OfferGiftID) AS Gift, l.LAliasName AS Customer, g.mobileNo AS MobileNo," &
                " s.InvNo AS SaleInvNo, g.GiftVchAmount AS Amount, g.GiftVchStartDate AS ValidFrom, g.GiftVchEndDate AS ValidTo," &
                " CASE WHEN ISNULL(g.STATUS, '') = 'ACTIVE' AND g.GiftVchEndDate < @Today THEN 'EXPIRED' ELSE ISNULL(g.STATUS, '') END AS Status," &
                " r.InvNo AS RedeemedInvNo, g.GiftVchConditionsText AS Conditions" &
                " FROM tblGiftVoucher g LEFT JOIN tblOffer o ON o.ID = g.OfferID LEFT JOIN tblLedger l ON l.LID = g.LedgerID" &
                " LEFT JOIN tblSales s ON s.InvId = g.SaleRefID LEFT JOIN tblSales r ON r.InvId = g.RedeemSalesID" &
                " WHERE g.VchDate >= @From AND g.VchDate < @To ORDER BY g.GiftVoucherNo")
        ' When the query fails, the expected columns do not exist, so the formatting below is
        ' skipped.
        dgvGift.DataSource = rs.bsData
        If rs.Exception <> "" Then Exit Sub
        ' The IDs stay in the grid, hidden, because the double-click handler reads them.
        For Each c As String In {"GIftVoucherID", "SaleRefID", "SaleVchTypeID"} : dgvGift.Columns(c).Visible = False : Next
        For Each c As String In {"Issued", "ValidFrom", "ValidTo"} : dgvGift.Columns(c).DefaultCellStyle.Format = "dd/MMM/yyyy" : Next
        dgvGift.Columns("Amount").DefaultCellStyle.Format = "N" & DCSApp.Gdecimal.ToString
        dgvGift.Columns("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dim Style As New WindowStyles
        Style.GridDefaultsStyleAccounts(dgvGift)
        Dim counts As New SortedDictionary(Of String, Integer)
        For Each r As DataRow In rs.sqlDT.Rows
            ' Counts are keyed by the status as shown, so EXPIRED is counted apart from ACTIVE and
            ' an empty status gets its own "" key. The sorted keys give an order such as "4
            ' vouchers     ACTIVE : 3     EXPIRED : 1".
            counts(r("Status") & "") = If(counts.ContainsKey(r("Status") & ""), counts(r("Status") & ""), 0) + 1
        Next
        lblStatus.Text = rs.RecordCount & " vouchers     " & String.Join("     ", counts.Select(Function(c) c.Key & " : " & c.Value))
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        FillGiftVouchers()
    End Sub

    ''' <summary>Opens the sale that issued the voucher.</summary>
    Private Sub dgvGift_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGift.CellDoubleClick
        ' A header row reports RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        ' Empty ID cells read as 0.
        mdlMain.LoadForm("", True, CLng(Val(dgvGift("SaleRefID", e.RowIndex).Value & "")), False, CLng(Val(dgvGift("SaleVchTypeID", e.RowIndex).Value & "")), 0, False, False, Nothing, False, Nothing, "")
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Me.Cursor = Cursors.WaitCursor
        ' The title uses the dates now in the pickers, which may differ from those of the last
        ' fill if Refresh was not pressed.
        exportGridToCSV(dgvGift, DCSApp.CompanyName, lblCaption.Text & " from " & Format(dtpfrom.Value, "dd/MMM/yyyy") & " to " & Format(dtpto.Value, "dd/MMM/yyyy"), lblStatus.Text)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        frmAccountsDisplay.PrintGrid(dgvGift, lblCaption.Text & " from " & Format(dtpfrom.Value, "dd/MMM/yyyy") & " to " & Format(dtpto.Value, "dd/MMM/yyyy"))
    End Sub
End Class
