' Handles the tax report form's export button, its date and cost-centre filter events, and
' drill-down from the detail grid into accounting displays. The date pickers, the refresh button
' and the detailed toggle all call RefreshAccountingVoucher with MStrDisplayType, the report type
' shared across the form's handlers and also read by the export. InitialiseGridforDrilling lays
' out dgvDetails with hidden DrillDownID, DrillDownType and Nature columns, and the double-click
' handler reads those columns by name to choose what to open. GetStockValue totals stock value
' from stock history up to a date, narrowed by the cost-centre SQL fragment mstrCCIDsql.
Imports System.Data.SqlClient
Imports Google.Apis.Services
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Upload
Imports System.Math
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports grids to CSV according to the current report type. For the four return reports,
    ''' every section grid is exported with blank caption and heading, and only dgvTax gets the
    ''' caption and filter heading. Every other type exports dgvTax alone with identical arguments,
    ''' so the remaining branches give the same result.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Dim MyFilterString As String
        Dim MyFilterHead As String
        ' The heading carries the period in short-date form and the checked cost centres and
        ' voucher types, so the file records which filters produced it.
        MyFilterHead = "From " & dtpfrom.Value.ToShortDateString & " To " & dtpto.Value.ToShortDateString & _
        " CostCentre : " & LstCostCentre.GetCheckedItemString & _
        " VchType : " & LstVchtype.GetCheckedItemString
        ' Uppercasing and removing spaces lets a display type such as "Tax Split Summary" become
        ' "TAXSPLITSUMMARY", which equals "TaxSplitSummary".ToUpper in the comparisons below.
        MyFilterString = MStrDisplayType.ToUpper.Replace(" ", "")
        If MyFilterString = "VATREPORT" Or MyFilterString = "GSTR1REPORT" _
            Or MyFilterString = "GSTR2REPORT" Or MyFilterString = "GSTR3BREPORT" Then
            ' The section grids are written first and dgvTax last, each through exportGridToCSV in
            ' this fixed order.
            exportGridToCSV(dgvDetails, "", "", "")
            exportGridToCSV(dvgb2b, "", "", "")
            exportGridToCSV(dvgB2CL, "", "", "")
            exportGridToCSV(dvgB2CS, "", "", "")
            exportGridToCSV(dvgb2bur, "", "", "")
            exportGridToCSV(dvgimps, "", "", "")
            exportGridToCSV(dvgimpg, "", "", "")
            exportGridToCSV(dvgHSN, "", "", "")
            exportGridToCSV(dvgCDNR, "", "", "")
            exportGridToCSV(dvgCDNUR, "", "", "")
            exportGridToCSV(dvgEXP, "", "", "")
            exportGridToCSV(dgvTax, lblCaption.Text, MyFilterHead, "")
        ElseIf MyFilterString = "TaxSplitSummaryHSN".ToUpper Then
            exportGridToCSV(dgvTax, lblCaption.Text, MyFilterHead, "")
        ElseIf MyFilterString = "TaxSplitSummary".ToUpper Or MyFilterString = "TaxSplitDetail".ToUpper Then
            exportGridToCSV(dgvTax, lblCaption.Text, MyFilterHead, "")
        Else
            exportGridToCSV(dgvTax, lblCaption.Text, MyFilterHead, "")
        End If
    End Sub


    ''' <summary>
    ''' Returns stock value as the sum of inward quantity times BaseWACrate minus the sum of outward
    ''' quantity times BaseWACrate. With blnisOpening true it covers vouchers strictly before
    ''' fromDate, otherwise it covers vouchers up to and including fromDate. Because the return
    ''' value is set to 0 before the query, a failure shows a warning and the function still returns
    ''' 0.
    ''' </summary>
    Public Function GetStockValue(ByVal fromDate As Date, ByVal blnisOpening As Boolean) As Double
        Dim sqlCon As sqlControl
        Dim StrSQL As String
        Try
            GetStockValue = 0
            sqlCon = New sqlControl

            If blnisOpening = True Then
                ' Dates are formatted as dd/MMM/yyyy and joined directly into the SQL text.
                ' mstrCCIDsql is appended after the date conditions, so it must begin with its own
                ' connector such as an AND clause.
                StrSQL = "select sum(TotalPieceQtyIn * BaseWACrate)" & _
                        " - Sum(TotalPieceQtyOut * BaseWACrate) " & _
                        "  as TotalStockValue from [MyStockHistory] where vchdate < '" & Format(fromDate, "dd/MMM/yyyy") & "'" & _
                        " and vchdate <> '" & Format(fromDate, "dd/MMM/yyyy") & "' " & mstrCCIDsql
            Else
                ' Unlike the opening query, this one uses <=, so movements on fromDate itself
                ' count toward the closing value.
                StrSQL = "select sum(TotalPieceQtyIn * BaseWACrate)" & _
                        " - Sum(TotalPieceQtyOut * BaseWACrate) " & _
                        " as TotalStockValue from [MyStockHistory] where " & _
                        " vchdate <= '" & Format(fromDate, "dd/MMM/yyyy") & "'  " & mstrCCIDsql
            End If

            sqlCon.Open(StrSQL)
            ' No rows returns 0; otherwise the single aggregate column is converted with Val.
            If sqlCon.RecordCount = 0 Then
                Return 0
            Else
                Return Val(sqlCon("TotalStockValue"))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' No Handles clause is present, so it runs only if wired elsewhere. It exits while no report
    ''' type has been chosen, and On Error Resume Next ignores any error raised during the refresh.
    ''' </summary>
    Private Sub tgsDetailed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If MStrDisplayType Is Nothing = True Then Exit Sub
        RefreshAccountingVoucher(MStrDisplayType)
    End Sub

    Private Sub dtpfrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpfrom.LostFocus
        On Error Resume Next
        ' The refresh runs only when the form's ActiveControl still has this picker's name; the
        ' name comparison ignores case.
        If Me.ActiveControl.Name.ToUpper <> dtpfrom.Name.ToUpper Then Exit Sub
        RefreshAccountingVoucher(MStrDisplayType)
    End Sub

    ''' <summary>
    ''' No refresh is triggered on value change; a new From date takes effect through the LostFocus
    ''' handler or the refresh button.
    ''' </summary>
    Private Sub dtpfrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpfrom.ValueChanged

    End Sub

    Private Sub dtpto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpto.LostFocus
        On Error Resume Next
        ' Same rule as the From picker: refresh only if ActiveControl still reports this picker.
        If Me.ActiveControl.Name.ToUpper <> dtpto.Name.ToUpper Then Exit Sub
        RefreshAccountingVoucher(MStrDisplayType)
    End Sub
    Private Sub dtpto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpto.ValueChanged

    End Sub
    ''' <summary>
    ''' Changing the cost-centre selection does not requery; the refresh button applies it.
    ''' </summary>
    Private Sub LstCostCentre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstCostCentre.SelectedIndexChanged

    End Sub
    Private Sub dgvDetails_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetails.CellContentClick

    End Sub
    ''' <summary>
    ''' Opens a drill-down for the double-clicked row using the hidden columns created by
    ''' InitialiseGridforDrilling. If the first settings cell reads "VAT Report", the cursor is
    ''' reset and nothing opens. Any other Nature value falls through the Select without action.
    ''' Double-clicking the header gives RowIndex -1, the cell lookup throws, and the catch shows a
    ''' tray notification instead of an error dialog.
    ''' </summary>
    Private Sub dgvDetails_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetails.CellDoubleClick
        Try
            If dgvSettings.Item(0, 0).Value = "VAT Report" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim strType As String = dgvDetails.Item("Nature", e.RowIndex).Value
            Dim lngDrillid As Integer = Val(dgvDetails.Item("DrillDownID", e.RowIndex).Value)
            Dim lngSubdrillid As Integer = Val(dgvDetails.Item("DrillDownType", e.RowIndex).Value)
            Dim mIntSubDrillID As Integer = 0

            ' Nature is compared in uppercase, so a row value of "OpenTrans" or "opentrans" both
            ' match the first case.
            Select Case strType.ToUpper
                Case ("Opentrans".ToUpper)
                    ' Only this branch passes the DrillDownType value; the ledger and group
                    ' branches use only DrillDownID.
                    mdlMain.LoadForm("NOIdea", True, lngDrillid, False, lngSubdrillid, 0, False, False, Nothing, False, Nothing, "")
                Case ("LEDGER")
                    Dim mfrm As New frmAccountsDisplay
                    mfrm.MdiParent = My.Forms.frmMDIParent
                    ' The child is parented, docked and shown before FillLedger runs, and it is
                    ' filled with this form's current date range so both views cover the same
                    ' period.
                    mdlMain.DockChildForm(mfrm, "full")
                    mfrm.Show()
                    mfrm.Focus()
                    mfrm.FillLedger(lngDrillid, dtpfrom.Value, dtpto.Value)
                Case ("ACCOUNTGROUP")
                    Dim mfrm As New frmAccountsDisplay
                    mfrm.MdiParent = My.Forms.frmMDIParent
                    mdlMain.DockChildForm(mfrm, "full")
                    mfrm.Show()
                    mfrm.Visible = True
                    mfrm.Focus()
                    ' Same sequence as the ledger branch, filling by account group instead.
                    mfrm.FillAccountgroup(lngDrillid, dtpfrom.Value, dtpto.Value)
            End Select
        Catch ex As Exception
            ' The notification stays up for 5000 milliseconds.
            mdlMain.NotifyIcon("Accounts Drill Down", "Sorry We are unable to Dill down this area", 5000)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds dgvDetails as a ledger-style grid and sets the caption to the current date range.
    ''' The column names are what other code looks up: the double-click handler reads "Nature",
    ''' "DrillDownID" and "DrillDownType". Debit and Credit are named "DebitSub" and "CreditSub", so
    ''' lookups by name must use those names rather than the header text.
    ''' </summary>
    Public Sub InitialiseGridforDrilling()
        Dim mcolDate As DataGridViewTextBoxColumn
        Dim mcolParticulars As DataGridViewTextBoxColumn
        Dim mcolVchtype As DataGridViewTextBoxColumn
        Dim mcolVchno As DataGridViewTextBoxColumn
        Dim mcolNarration As DataGridViewTextBoxColumn
        Dim mcolDebit As DataGridViewTextBoxColumn
        Dim mcolCredit As DataGridViewTextBoxColumn
        Dim mcolBalance As DataGridViewTextBoxColumn
        Dim mcolDrilldownID As DataGridViewTextBoxColumn
        Dim mcolDrilldowntype As DataGridViewTextBoxColumn
        Dim mcolNature As DataGridViewTextBoxColumn

        ' Clearing first means each call starts from an empty column set rather than appending a
        ' second copy.
        dgvDetails.Columns.Clear()

        lblCaption.Text = "Ledger between " & Format(dtpfrom.Value, "dd/MMM/yyyy") & " " & _
        " and " & Format(dtpto.Value, "dd/MMM/yyyy")

        mcolDate = New DataGridViewTextBoxColumn
        mcolDate.HeaderText = "Date"
        mcolDate.Name = "Date"
        mcolDate.ReadOnly = True
        mcolDate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolDate.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolDate.SortMode = DataGridViewColumnSortMode.NotSortable
        ' Date and Particulars are read-only, unsortable and shaded, so rows keep the order in
        ' which they were filled.
        mcolDate.DefaultCellStyle.BackColor = Color.LightSkyBlue
        dgvDetails.Columns.Add(mcolDate)

        mcolParticulars = New DataGridViewTextBoxColumn
        mcolParticulars.HeaderText = "Particulars"
        mcolParticulars.Name = "Particulars"
        mcolParticulars.ReadOnly = True
        mcolParticulars.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolParticulars.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolParticulars.SortMode = DataGridViewColumnSortMode.NotSortable
        mcolParticulars.DefaultCellStyle.BackColor = Color.LightSkyBlue
        dgvDetails.Columns.Add(mcolParticulars)

        mcolVchtype = New DataGridViewTextBoxColumn
        mcolVchtype.HeaderText = "Vchtype"
        mcolVchtype.Name = "Vchtype"
        mcolVchtype.ReadOnly = True
        mcolVchtype.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        mcolVchtype.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(mcolVchtype)

        mcolVchno = New DataGridViewTextBoxColumn
        mcolVchno.HeaderText = "VchNo"
        mcolVchno.Name = "VchNo"
        mcolVchno.ReadOnly = True
        mcolVchno.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        mcolVchno.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(mcolVchno)

        mcolNarration = New DataGridViewTextBoxColumn
        mcolNarration.HeaderText = "Narration"
        mcolNarration.Name = "Narration"
        mcolNarration.ReadOnly = True
        mcolNarration.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        mcolNarration.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(mcolNarration)

        mcolDebit = New DataGridViewTextBoxColumn
        mcolDebit.HeaderText = "Debit"
        mcolDebit.Name = "DebitSub"
        mcolDebit.ReadOnly = True
        mcolDebit.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        mcolDebit.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(mcolDebit)

        mcolCredit = New DataGridViewTextBoxColumn
        mcolCredit.HeaderText = "Credit"
        mcolCredit.Name = "CreditSub"
        mcolCredit.ReadOnly = True
        mcolCredit.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        mcolCredit.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(mcolCredit)

        mcolBalance = New DataGridViewTextBoxColumn
        mcolBalance.HeaderText = "Balance"
        mcolBalance.Name = "Balance"
        mcolBalance.ReadOnly = True
        mcolBalance.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        mcolBalance.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(mcolBalance)

        ' This and the next two columns are hidden; they carry the drill-down keys and are not
        ' shown to the user.
        mcolDrilldownID = New DataGridViewTextBoxColumn
        mcolDrilldownID.HeaderText = "DrillDownID"
        mcolDrilldownID.Name = "DrillDownID"
        mcolDrilldownID.ReadOnly = True
        mcolDrilldownID.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolDrilldownID.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolDrilldownID.Visible = False
        dgvDetails.Columns.Add(mcolDrilldownID)

        mcolDrilldowntype = New DataGridViewTextBoxColumn
        mcolDrilldowntype.HeaderText = "DrillDownType"
        mcolDrilldowntype.Name = "DrillDownType"
        mcolDrilldowntype.ReadOnly = True
        mcolDrilldowntype.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolDrilldowntype.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolDrilldowntype.Visible = False
        dgvDetails.Columns.Add(mcolDrilldowntype)

        mcolNature = New DataGridViewTextBoxColumn
        mcolNature.HeaderText = "Nature"
        mcolNature.Name = "Nature"
        mcolNature.ReadOnly = True
        mcolNature.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolDrilldowntype.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        mcolNature.Visible = False
        dgvDetails.Columns.Add(mcolNature)
    End Sub

    ''' <summary>
    ''' Checks or unchecks every cost centre to match the checkbox. It does not refresh the report,
    ''' so the new selection applies on the next refresh or export.
    ''' </summary>
    Private Sub ChkCostCentre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCostCentre.CheckedChanged
        Try
            If ChkCostCentre.Checked = True Then
                ' An empty list skips the loop, since the upper bound becomes -1.
                For i = 0 To LstCostCentre.Items.Count - 1
                    LstCostCentre.SetItemChecked(i, True)
                Next
            Else
                For i = 0 To LstCostCentre.Items.Count - 1
                    LstCostCentre.SetItemChecked(i, False)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the report for the current display type using the dates and filters currently set on
    ''' the form.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshAccountingVoucher(MStrDisplayType)
    End Sub

End Class
