''' <summary>
''' Cheque register: the cheques of the receipt (parent type 7, received) and payment (parent type
''' 8, issued) vouchers dated in the period, from the vouchers' cheque fields in tblAccVoucher.
''' Cancelled and held vouchers and vouchers without a cheque number are left out.
''' </summary>
Public Class frmChequeRegister

    ''' <summary>
    ''' The filter type and dates are set before FillCheques runs, because the query parameters read
    ''' them.
    ''' </summary>
    Private Sub frmChequeRegister_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Style As New WindowStyles
        Style.changewindowColor(Me)
        tlpMain.BackColor = Me.BackColor
        lblCaption.BackColor = Color.FromArgb(132, 180, 130)
        lblCaption.Font = New Font(My.Settings.FontName, Convert.ToSingle(14), FontStyle.Italic)
        ' Index 0 lists cheques of both parent types.
        cboType.SelectedIndex = 0
        dtpfrom.Value = DCSApp.FyStartDate
        dtpto.Value = DCSApp.AppDate
        FillCheques()
    End Sub

    Private Sub frmChequeRegister_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the register.
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>Lists the cheques of the period, all, received or issued as cboType says, and their totals.</summary>
    Private Sub FillCheques()
        Dim rs As New sqlControl
        ' The end date gets one extra day and the query uses a strict less-than, so the whole last
        ' day is included. Choose maps index 0, 1 and 2 to parent 0, 7 and 8; for example, index 2
        ' gives 8, which shows only issued cheques. Parent 0 turns the filter off.
        rs.AddParam("@From", dtpfrom.Value.Date) : rs.AddParam("@To", dtpto.Value.Date.AddDays(1)) : rs.AddParam("@Parent", Choose(cboType.SelectedIndex + 1, 0, 7, 8))
        ' Party is the ledger of the voucher's first item, ordered by SlNo.
        rs.Open("SELECT a.InvId, a.VchTypeID, CASE WHEN t.ParentID = 7 THEN 'Received' ELSE 'Issued' END AS Cheque, t.VchType, a.InvNo, a.InvDate, a.ChequeNo, a.ChequeDate," &
                " a.BankName, (SELECT TOP 1 l.LAliasName FROM tblAccVoucherItem i INNER JOIN tblLedger l ON l.LID = i.LID WHERE i.InvID = a.InvId ORDER BY i.SlNo) AS Party," &
                " b.LAliasName AS Account, a.BillAmt AS Amount, a.Status, a.UserNarration AS Narration" &
                " FROM tblAccVoucher a INNER JOIN tblVchType t ON t.VchTypeID = a.VchTypeID LEFT JOIN tblLedger b ON b.LID = a.ACCLedgerID" &
                " WHERE t.ParentID IN (7, 8) AND (@Parent = 0 OR t.ParentID = @Parent) AND ISNULL(a.ChequeNo, '') <> '' AND ISNULL(a.Cancelled, 0) = 0" &
                " AND ISNULL(a.blnHold, 0) = 0 AND a.InvDate >= @From AND a.InvDate < @To ORDER BY a.ChequeDate, a.InvDate, a.InvNo")
        dgvCheques.DataSource = rs.bsData
        ' On a query error, column setup and totals are skipped.
        If rs.Exception <> "" Then Exit Sub
        dgvCheques.Columns("InvId").Visible = False : dgvCheques.Columns("VchTypeID").Visible = False
        dgvCheques.Columns("InvDate").DefaultCellStyle.Format = "dd/MMM/yyyy" : dgvCheques.Columns("ChequeDate").DefaultCellStyle.Format = "dd/MMM/yyyy"
        ' The decimal count comes from DCSApp.Gdecimal; for example, 2 gives the format "N2".
        dgvCheques.Columns("Amount").DefaultCellStyle.Format = "N" & DCSApp.Gdecimal.ToString
        dgvCheques.Columns("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dim Style As New WindowStyles
        Style.GridDefaultsStyleAccounts(dgvCheques)
        Dim received As Double = 0, issued As Double = 0
        For Each r As DataRow In rs.sqlDT.Rows
            ' Any row not marked Received is added to the issued total.
            If r("Cheque") & "" = "Received" Then received += Val(r("Amount") & "") Else issued += Val(r("Amount") & "")
        Next
        lblStatus.Text = rs.RecordCount & " cheques     Received : " & Format(received, DCSApp.GBizAmt) & "     Issued : " & Format(issued, DCSApp.GBizAmt)
    End Sub

    ''' <summary>
    ''' The same reload runs when the type choice is committed.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click, cboType.SelectionChangeCommitted
        FillCheques()
    End Sub

    ''' <summary>Opens the voucher of the cheque.</summary>
    Private Sub dgvCheques_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCheques.CellDoubleClick
        ' Row index -1 is the header row and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The voucher is opened using its InvId and VchTypeID, read from columns hidden in the
        ' grid.
        mdlMain.LoadForm("", True, CLng(Val(dgvCheques("InvId", e.RowIndex).Value & "")), False, CLng(Val(dgvCheques("VchTypeID", e.RowIndex).Value & "")), 0, False, False, Nothing, False, Nothing, "")
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Me.Cursor = Cursors.WaitCursor
        ' The export title repeats the caption and the date range, and the status line carries the
        ' totals.
        exportGridToCSV(dgvCheques, DCSApp.CompanyName, lblCaption.Text & " from " & Format(dtpfrom.Value, "dd/MMM/yyyy") & " to " & Format(dtpto.Value, "dd/MMM/yyyy"), lblStatus.Text)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' The printout uses the same caption and date range as the export.
        frmAccountsDisplay.PrintGrid(dgvCheques, lblCaption.Text & " from " & Format(dtpfrom.Value, "dd/MMM/yyyy") & " to " & Format(dtpto.Value, "dd/MMM/yyyy"))
    End Sub
End Class
