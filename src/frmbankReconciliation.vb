' Reconciles a bank ledger's vouchers against a downloaded bank statement and stores a reconcile
' date per voucher. On load the form fills the criteria and ledger combos, builds the shortcut
' tree and reads the gateway registration status. Choosing a ledger sets lblIFSCCode.Tag to its
' account number, and btnShow needs that value before it runs the external gateway. btnShow then
' calls FillLedger to rebuild dgvDetails from tblVoucher, fills the statement grid from the
' statement table, and calls Matching to colour pairs that agree. btnSave reads the edited
' ReconcileDate cells back into tblVoucher, matching rows by the hidden DrillDownID and
' DrillDownType values that FillLedger stored.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient

Public Class frmbankReconciliation
    ''' <summary>
    ''' Registration status, upper-cased on load. Any value other than "NOTCONNECTED" lets btnShow
    ''' call the gateway and lets cboLedger_SelectedIndexChanged show the statement panel.
    ''' </summary>
    Dim MstrICICIStatus As String = "NOTCONNECTED"

    ''' <summary>
    ''' Sets up the form once: combo items, ledger list, position, language, default dates,
    ''' placeholder grid columns and the shortcut tree, and then reads the gateway status.
    ''' </summary>
    Private Sub frmbankReconciliation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' FillLedger chooses its filter and sort by comparing cbolistcriteria.Text with these
            ' captions, so each caption must stay character-for-character equal to its Case label
            ' there.
            Call cbolistcriteria.AddItem("<ALL Sort by Voucher Date>", 1, "", -1)
            Call cbolistcriteria.AddItem("<RECONCILED Sort by Voucher Date>", 2, "", -1)
            Call cbolistcriteria.AddItem("<NOT RECONCILED Sort by Voucher Date>", 3, "", -1)
            Call cbolistcriteria.AddItem("<ALL Sort by Reconciled Date>", 4, "", -1)
            Call cbolistcriteria.AddItem("<RECONCILED Sort by Reconciled Date>", 5, "", -1)
            Call cbolistcriteria.AddItem("<NOT RECONCILED Sort by Reconciled Date>", 6, "", -1)
            cbolistcriteria.SelectedIndex = 0

            ' Lists ledgers in account group 16 or flagged blnBank=1. The selected item's ItemData
            ' is the LID that FillLedger and cboLedger_SelectedIndexChanged put into their
            ' queries.
            Call loadcontrol(cboLedger, "Select distinct LID,LAliasName from tblLedger where AccountGroupID in(16) or blnBank=1 order by LaliasName", False, False, True, False)

            Dim sngLeft, sngTop As Single
            ' Centres the form in the MDI parent's client area and raises it 30 pixels above
            ' centre.
            sngLeft = (frmMDIParent.ClientSize.Width - Me.Width) / 2
            sngTop = (frmMDIParent.ClientSize.Height - Me.Height) / 2 - 30
            Me.SetBounds(sngLeft, sngTop, Me.Width, Me.Height)

            Me.MdiParent = frmMDIParent
            Me.Icon = frmMDIParent.Icon
            Dim wind As New WindowStyles
            wind.changewindowColor(Me)

            Dim objLanguage As New mylanguage
            Try
                objLanguage.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try


            ' The default range runs from 30 days before the application date up to the
            ' application date.
            dtpfrom.Value = DCSApp.AppDate.AddDays(-30)
            dtpto.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            trvMain.BackColor = My.Settings.MyContrastColor

            ' These columns only exist until the first Show. FillLedger clears them and adds its
            ' own set (Date, DebitSub, CreditSub, DrillDownID and more), and Matching and btnSave
            ' work only with those names.
            dgvDetails.Columns.Clear()
            Dim Col As DataGridViewTextBoxColumn
            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "Voucher Date"
            Col.Name = "Voucher Date"
            Col.ReadOnly = True
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
            Col.DefaultCellStyle.BackColor = Color.LightSkyBlue
            dgvDetails.Columns.Add(Col)

            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "Reconcile Date"
            Col.Name = "ReconcileDate"
            Col.ReadOnly = False
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
            Col.DefaultCellStyle.BackColor = Color.LightSkyBlue
            dgvDetails.Columns.Add(Col)


            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "Particulars"
            Col.Name = "Particulars"
            Col.ReadOnly = False
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
            Col.DefaultCellStyle.BackColor = Color.LightSkyBlue
            dgvDetails.Columns.Add(Col)

            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "vchtype"
            Col.Name = "vchtype"
            Col.ReadOnly = True
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvDetails.Columns.Add(Col)

            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "vchno"
            Col.Name = "vchno"
            Col.ReadOnly = True
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvDetails.Columns.Add(Col)

            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "Debit"
            Col.Name = "Debit"
            Col.ReadOnly = True
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvDetails.Columns.Add(Col)

            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "Credit"
            Col.Name = "Credit"
            Col.ReadOnly = True
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvDetails.Columns.Add(Col)

            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "Balance"
            Col.Name = "Balance"
            Col.ReadOnly = True
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvDetails.Columns.Add(Col)


            ' Hidden key columns. FillLedger replaces them with DrillDownID and DrillDownType.
            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "VchtypeID"
            Col.Name = "VchtypeID"
            Col.ReadOnly = True
            Col.Visible = False
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.SortMode = DataGridViewColumnSortMode.NotSortable

            dgvDetails.Columns.Add(Col)

            Col = New DataGridViewTextBoxColumn
            Col.HeaderText = "refID"
            Col.Name = "refID"
            Col.ReadOnly = True
            Col.Visible = False
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Col.SortMode = DataGridViewColumnSortMode.NotSortable

            dgvDetails.Columns.Add(Col)

            trvMain.Nodes.Clear()
            Dim trvParent As TreeNode
            Dim trvMaster, trvTransaction As TreeNode
            ' The tree has a root with two children: ChequeRegister, and Transactions, which holds
            ' the permitted voucher-type menus.
            trvParent = trvMain.Nodes.Add("Click To create New")
            trvMaster = trvParent.Nodes.Add("ChequeRegister")


            trvTransaction = trvParent.Nodes.Add("Transactions")
            ' Only menu IDs 1, 2, 3, 4, 7, 8, 9 and 10 become nodes. The node key is the numeric
            ' ID as text, and trvMain_Click reads it back with Val(Name). Nodes created without a
            ' key read back as 0.
            For I As Integer = 0 To UBound(gStrTransMenu)
                Dim J As Double = Val(gStrTransMenuID(I))
                If J = 1 OrElse J = 2 OrElse J = 3 OrElse J = 4 _
                    OrElse J = 7 OrElse J = 8 OrElse J = 9 _
                    OrElse J = 10 _
                Then
                    trvTransaction.Nodes.Add(CStr(Val(gStrTransMenuID(I))), gStrTransMenu(I))
                End If
            Next

            trvParent.ExpandAll()

            Dim sqlCon As New sqlControl
            ' Only the first row in Status order counts. If the table has no rows, the field keeps
            ' "NOTCONNECTED".
            sqlCon.Open("SELECT          [Status]   FROM [tblICICIRegistation] order by status")
            If Not sqlCon.eof Then
                MstrICICIStatus = sqlCon("Status").ToUpper
            End If

        Catch ex As Exception
            ' One handler covers the whole setup, so an error stops every step after the one that
            ' failed.
            MsgBox("SubwindowBinding " & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes both grids for the chosen ledger and date range, then colours matching pairs.
    ''' </summary>
    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        Try
            If MstrICICIStatus <> "NOTCONNECTED" Then
                ' Tag holds the account number that cboLedger_SelectedIndexChanged stored. An
                ' empty Tag, or one whose Val is 0, skips the gateway, and the statement grid then
                ' shows only rows already in the table.
                If Val(lblIFSCCode.Tag) <> 0 Then
                    ' Shell waits for the gateway to exit, so the tblICICIAccountStatement query
                    ' below reads the rows it has written. The arguments are joined with "æ" and
                    ' use dd/MM/yyyy dates, unlike the dd/MMM/yyyy used in the SQL.
                    Shell(Application.StartupPath & "\ICICIGATEWAY.EXE " & DCSApp.SqlServerName & "æ" & DCSApp.CompanyCode & "æ" & "STATEMENTDATAæ" & 0 & "æ" & 0 & "æ" & 7 & "æ" & lblIFSCCode.Tag & "æ" & Format(dtpfrom.Value, "dd/MM/yyyy") & "æ" & Format(dtpto.Value, "dd/MM/yyyy"), AppWinStyle.NormalFocus, True)
                End If
            End If
            ' The ledger ID comes from ItemData of the selected combo item. FillLedger builds its
            ' SQL dates from dtpfrom and dtpto directly, so the picker values decide the range.
            FillLedger(cboLedger.ItemData(cboLedger.SelectedIndex), Format(dtpfrom.Value, "dd/MMM/yyyy"), Format(dtpto.Value, "dd/MMM/yyyy"))
            ' Reads statement rows whose VALUEDATE falls in the picker range, ordered by TXNDATE.
            ' TYPE 'Cr' is shown as Receipt and every other type as Payment.
            Dim sql As String = "         SELECT [id]       ,[VALUEDATE]   ,[REMARKS]  ,[AMOUNT]   " & _
                ", case [TYPE] when 'Cr' then 'Receipt' else 'Payment'  end as Transtype  " & _
                ",[BALANCE],[TRANSACTIONID]   ,[CHEQUENO]       ,[TXNDATE]                               " & _
                "FROM [tblICICIAccountStatement] " & _
            " where valueDate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "' Order by TXNDATE"

            ' Clears rows and columns so that loadcontrol builds the columns again from this
            ' query's result.
            dgvICICI.Rows.Clear()
            dgvICICI.Columns.Clear()
            loadcontrol(dgvICICI, sql, False, False, True, False)
            If dgvICICI.Columns.Count > 0 Then
                ' Row 3 of the layout panel holds the statement grid. It takes half the height
                ' when data came back and collapses to zero height otherwise.
                tlpGrid.RowStyles(3).SizeType = SizeType.Percent
                tlpGrid.RowStyles(3).Height = 50
                ' id is the first selected column, so both lines hide the same column.
                dgvICICI.Columns.Item(0).Visible = False
                dgvICICI.Columns.Item("id").Visible = False
                dgvICICI.Columns.Item("REMARKS").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                dgvICICI.Columns.Item("REMARKS").Width = 3300

                ' Opening and closing figures are the BALANCE of the first and last rows in
                ' TXNDATE order.
                txtOpeningBalance.Text = Val(dgvICICI.Item("BALANCE", 0).Value)
                txtclosingBalance.Text = Val(dgvICICI.Item("BALANCE", dgvICICI.Rows.Count - 1).Value)

            Else
                tlpGrid.RowStyles(3).SizeType = SizeType.Absolute
                tlpGrid.RowStyles(3).Height = 0
                txtOpeningBalance.Text = "NOT AVAILABLE"
                txtclosingBalance.Text = "NOT AVAILABLE"
            End If

            ' Grid styling runs after both grids are rebuilt, and Matching runs last so that its
            ' colours are applied after the styling.
            Dim win As New WindowStyles
            win.GridDefaultsIndia(dgvDetails)
            win.GridDefaultsIndia(dgvICICI)
            Matching()

        Catch ex As Exception
            MsgBox((ex.Message), MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Compares every statement row with every ledger row, so the work grows as rows times rows. A
    ''' pair matches when the statement VALUEDATE equals the ledger Date and the statement AMOUNT
    ''' equals DebitSub plus CreditSub. Example: a statement row of 500 on 05/Jan/2024 matches a
    ''' ledger row dated 05/Jan/2024 with DebitSub 500.00 and CreditSub 0.00. One row can match
    ''' several rows on the other side. Colours are never cleared here, so they build up until the
    ''' grids are rebuilt or searchingrid overwrites them.
    ''' </summary>
    Private Sub Matching()
        Dim I As Integer
        Dim J As Integer
        For I = 0 To dgvICICI.Rows.Count - 1
            For J = 0 To dgvDetails.Rows.Count - 1
                ' Only rows with a date take part. The four footer rows that FillLedger adds have
                ' no Date and are skipped. The Opening row holds a Date value and can match.
                If IsDate(dgvDetails.Item("Date", J).Value) Then
                    ' And evaluates both conditions, so VALUEDATE is converted even when the
                    ' amounts differ.
                    If CDate(dgvICICI("VALUEDATE", I).Value) = CDate(dgvDetails.Item("Date", J).Value) And Val(dgvICICI.Item("AMOUNT", I).Value) = Val(dgvDetails.Item("DebitSub", J).Value) + Val(dgvDetails.Item("CreditSub", J).Value) Then
                        ' An empty VchNo, as on the Opening row, would make InStr return 1 against
                        ' any non-empty remark, so such a pair gets only the PaleGreen match.
                        If Convert.ToString(dgvDetails.Item("VchNo", J).Value) <> "" AndAlso InStr(dgvICICI.Item("REMARKS", I).Value.ToString, dgvDetails.Item("VchNo", J).Value) > 0 Then
                            ' LightGreen marks a strong match, where the voucher number appears
                            ' inside the bank remarks as well as the date and amount agreeing.
                            ' PaleGreen, on the date cells, marks a match on date and amount only.
                            dgvICICI.Rows(I).Cells("REMARKS").Style.BackColor = Color.LightGreen
                            dgvDetails.Rows(J).Cells("VchNo").Style.BackColor = Color.LightGreen
                        Else
                            dgvICICI.Rows(I).Cells("VALUEDATE").Style.BackColor = Color.PaleGreen
                            dgvDetails.Rows(J).Cells("Date").Style.BackColor = Color.PaleGreen

                        End If
                    End If
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Rebuilds dgvDetails for one ledger: an optional Opening row, one row per grouped voucher, a
    ''' running balance, and four footer rows. LedgerID goes into both queries. The FromDate and
    ''' Todate parameters are not read, and the range comes from dtpfrom and dtpto.
    ''' </summary>
    Public Sub FillLedger(ByVal LedgerID As Long, ByVal FromDate As Date, ByVal Todate As Date)
        Dim sqlcon As sqlControl
        Dim Col As DataGridViewTextBoxColumn

        ' Column positions matter elsewhere. CellEnter and btnSave use index 0 for Date and index
        ' 1 for ReconcileDate, and btnSave reads VchNo at index 4 for its notice.
        dgvDetails.Columns.Clear()
        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "Date"
        Col.Name = "Date"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Col.DefaultCellStyle.BackColor = Color.LightSkyBlue
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "Reconciled Date"
        Col.Name = "ReconcileDate"
        Col.ReadOnly = False
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Col.DefaultCellStyle.BackColor = Color.LightSkyBlue
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "Particulars"
        Col.Name = "Particulars"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Col.DefaultCellStyle.BackColor = Color.LightSkyBlue
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "Vchtype"
        Col.Name = "Vchtype"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "VchNo"
        Col.Name = "VchNo"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "Narration"
        Col.Name = "Narration"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "Debit"
        Col.Name = "DebitSub"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "Credit"
        Col.Name = "CreditSub"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "Balance"
        Col.Name = "Balance"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvDetails.Columns.Add(Col)

        ' DrillDownID receives tblVoucher.RefID and DrillDownType receives VchTypeID. btnSave uses
        ' the pair as the key of its update, and the double-click handler passes it to LoadForm.
        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "DrillDownID"
        Col.Name = "DrillDownID"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.Visible = False
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "DrillDownType"
        Col.Name = "DrillDownType"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.Visible = False
        dgvDetails.Columns.Add(Col)

        Col = New DataGridViewTextBoxColumn
        Col.HeaderText = "Nature"
        Col.Name = "Nature"
        Col.ReadOnly = True
        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col.Visible = False
        dgvDetails.Columns.Add(Col)

        ' Date range clause that is appended to the main voucher query.
        Dim StrCriteriaDateRange As String = "and vchdate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "'"

        sqlcon = New sqlControl
        ' The opening figure is the sum of AmountD minus AmountC over vouchers that credit this
        ' ledger (CrLID) dated before the from date.
        sqlcon.Open("SELECT        TOP (100) PERCENT SUM(dbo.tblVoucher.AmountD - dbo.tblVoucher.AmountC) AS AmountD FROM            dbo.tblVoucher INNER JOIN dbo.tblLedger ON dbo.tblVoucher.DrLID = dbo.tblLedger.LID " & _
      "WHERE        (dbo.tblVoucher.CrLID = " & LedgerID & ") AND (dbo.tblVoucher.VchDate <'" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "')")

        ' A zero sum adds no Opening row and leaves txtSWOpeningBalance showing zero.
        txtSWOpeningBalance.Text = Format(0, DCSApp.gBizAmt)
        ' With no result row, no Opening row is added.
        If Not sqlcon.eof Then
            If Val(sqlcon!AmountD) <> 0 Then
                dgvDetails.Rows.Add("")
                ' Stores the picker's Date value itself rather than a formatted string, so IsDate
                ' in Matching accepts it.
                dgvDetails.Item("Date", dgvDetails.Rows.Count - 1).Value = dtpfrom.Value

                dgvDetails.Item("Particulars", dgvDetails.Rows.Count - 1).Value = "Opening"
                dgvDetails.Item("Vchtype", dgvDetails.Rows.Count - 1).Value = "Opening"
                dgvDetails.Item("VchNo", dgvDetails.Rows.Count - 1).Value = ""
                dgvDetails.Item("Narration", dgvDetails.Rows.Count - 1).Value = ""

                ' Negative sums go to Debit. For example, -1200 shows 1200 in DebitSub and the
                ' text box gets the formatted 1200 followed by "Dr". A sum of +800 goes to
                ' CreditSub with "Cr".
                If Val(sqlcon!AmountD) < 0 Then
                    dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(Val(sqlcon!AmountD)), DCSApp.gBizAmt)
                    txtSWOpeningBalance.Text = Format(Math.Abs(Val(sqlcon!AmountD)), DCSApp.gBizAmt) & "Dr"
                Else
                    dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = Format(Val(sqlcon!AmountD), DCSApp.gBizAmt)
                    txtSWOpeningBalance.Text = Format(Val(sqlcon!AmountD), DCSApp.gBizAmt) & "Cr"
                End If
                ' NODRILL makes the double-click handler ignore this row. btnSave still visits it
                ' and uses 1005 and 1005 as its refID and vchtypeID.
                dgvDetails.Item("DrillDownID", dgvDetails.Rows.Count - 1).Value = 1005
                dgvDetails.Item("DrillDownType", dgvDetails.Rows.Count - 1).Value = 1005
                dgvDetails.Item("Nature", dgvDetails.Rows.Count - 1).Value = "NODRILL"
            End If
        End If

        ' Default ORDER BY with no filter. It stays in effect if the combo text matches none of
        ' the captions.
        Dim StrOrderBy As String = "ORDER BY dbo.tblVoucher.VchDate, dbo.tblVoucher.vchTime, dbo.tblVoucher.VchNo"
        Dim strfilterCri As String = ""
        Select Case cbolistcriteria.Text
            Case "<ALL Sort by Voucher Date>"
                StrOrderBy = "ORDER BY dbo.tblVoucher.VchDate, dbo.tblVoucher.vchTime, dbo.tblVoucher.VchNo"
                strfilterCri = ""
            Case "<RECONCILED Sort by Voucher Date>"
                StrOrderBy = "ORDER BY dbo.tblVoucher.VchDate, dbo.tblVoucher.vchTime, dbo.tblVoucher.VchNo"
                ' ISNULL counts a null Reconciled as 0, so such vouchers fall under NOT
                ' RECONCILED.
                strfilterCri = " AND ISNULL(tblVoucher.Reconciled,0)=1"

            Case "<NOT RECONCILED Sort by Voucher Date>"
                StrOrderBy = "ORDER BY dbo.tblVoucher.VchDate, dbo.tblVoucher.vchTime, dbo.tblVoucher.VchNo"
                strfilterCri = " AND ISNULL(tblVoucher.Reconciled,0)=0"

            Case "<ALL Sort by Reconciled Date>"
                ' Sorts by reconcile date, with VchNo breaking ties.
                StrOrderBy = "ORDER BY tblVoucher.ReconcileDate,  dbo.tblVoucher.VchNo"
                strfilterCri = ""
            Case "<RECONCILED Sort by Reconciled Date>"
                StrOrderBy = "ORDER BY tblVoucher.ReconcileDate,  dbo.tblVoucher.VchNo"
                strfilterCri = " AND ISNULL(tblVoucher.Reconciled,0)=1"

            Case "<NOT RECONCILED Sort by Reconciled Date>"
                StrOrderBy = "ORDER BY tblVoucher.ReconcileDate,  dbo.tblVoucher.VchNo"
                strfilterCri = " AND ISNULL(tblVoucher.Reconciled,0)=0"
        End Select

        ' Lists vouchers that debit this ledger (drLID). The join on CrLID supplies the other
        ' ledger's alias for Particulars and its account group. Lines that share every GROUP BY
        ' column, for example several lines of one voucher, are summed into a single row.
        sqlcon.Open("SELECT  TOP (100) PERCENT dbo.tblAccountGroup.AccountGroup, dbo.tblVoucher.VchDate, dbo.tblVoucher.vchTime, dbo.tblVoucher.VchNo, " & _
      "SUM(dbo.tblVoucher.AmountD) AS AmountD, SUM(dbo.tblVoucher.AmountC) AS AmountC, dbo.tblVoucher.RefID, dbo.tblVoucher.VchTypeID, dbo.tblVchType.VchType, " & _
      "dbo.tblVoucher.UserNarration,dbo.tblAccountGroup.AccountGroupID, dbo.tblLedger.LAliasName, dbo.tblVoucher.Reconciled,dbo.tblVoucher.ReconcileDate  FROM            dbo.tblAccountGroup INNER JOIN " & _
      "dbo.tblLedger ON dbo.tblAccountGroup.AccountGroupID = dbo.tblLedger.AccountGroupID INNER JOIN " & _
      " dbo.tblVoucher ON dbo.tblLedger.LID = dbo.tblVoucher.CrLID INNER JOIN " & _
      "dbo.tblVchType ON dbo.tblVoucher.VchTypeID = dbo.tblVchType.VchTypeID " & _
      "WHERE(dbo.tblVoucher.drLID = " & LedgerID & ") " & _
      StrCriteriaDateRange & strfilterCri & " GROUP BY dbo.tblAccountGroup.AccountGroup,dbo.tblAccountGroup.AccountGroupID, dbo.tblVoucher.VchDate, dbo.tblVoucher.VchNo, dbo.tblVoucher.RefID, dbo.tblVoucher.vchTime, dbo.tblVoucher.VchTypeID, dbo.tblVchType.VchType, dbo.tblVoucher.UserNarration, dbo.tblLedger.LAliasName, dbo.tblVoucher.Reconciled, dbo.tblVoucher.ReconcileDate  " & _
      " " & StrOrderBy & " ")

        Dim CumuDebit, CumuCredit As Double
        CumuDebit = 0
        CumuCredit = 0
        With dgvDetails
            ' Appends one grid row per record. A Date value is formatted as dd/MMM/yyyy text here,
            ' and CDate in Matching parses that text back.
            Do While Not sqlcon.eof()
                dgvDetails.Rows.Add("")
                dgvDetails.Item("Date", dgvDetails.Rows.Count - 1).Value = Format(CDate(sqlcon!VchDate), "dd/MMM/yyyy")
                ' Concatenating "" turns a null Reconciled into an empty string, which Val reads
                ' as 0. The date cell is filled only for reconciled vouchers and otherwise stays
                ' Nothing.
                If Val(sqlcon!Reconciled & "") > 0 Then
                    dgvDetails.Item("ReconcileDate", dgvDetails.Rows.Count - 1).Value = Format(CDate(sqlcon!ReconcileDate), "dd/MMM/yyyy")
                End If
                dgvDetails.Item("Particulars", dgvDetails.Rows.Count - 1).Value = sqlcon!LaliasName
                dgvDetails.Item("Vchtype", dgvDetails.Rows.Count - 1).Value = sqlcon!Vchtype
                dgvDetails.Item("VchNo", dgvDetails.Rows.Count - 1).Value = sqlcon!Vchno
                dgvDetails.Item("Narration", dgvDetails.Rows.Count - 1).Value = sqlcon!userNarration

                ' Both amounts are written even when they are zero, so Val reads a number from
                ' every transaction row.
                dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = Format(Val(sqlcon!AmountD), DCSApp.GBizAmt)
                dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = Format(Val(sqlcon!AmountC), DCSApp.GBizAmt)
                dgvDetails.Item("DrillDownID", dgvDetails.Rows.Count - 1).Value = sqlcon!refID
                dgvDetails.Item("DrillDownType", dgvDetails.Rows.Count - 1).Value = sqlcon!vchtypeID
                dgvDetails.Item("Nature", dgvDetails.Rows.Count - 1).Value = "OpenTrans"
                sqlcon.MoveNext()
            Loop
        End With
        ' The running balance includes the Opening row. Example: Opening Debit 1200, then Credit
        ' 500, gives 700 Dr. A further Credit 900 gives D 1200 and C 1400, which is 200 Cr. A
        ' difference of exactly zero shows as Cr, because the test is > 0.
        Dim LoopVar As Integer = 0
        For LoopVar = 0 To dgvDetails.Rows.Count - 1
            CumuDebit = CumuDebit + Val(dgvDetails.Item("DebitSub", LoopVar).Value)
            CumuCredit = CumuCredit + Val(dgvDetails.Item("CreditSub", LoopVar).Value)
            dgvDetails.Item("Balance", LoopVar).Value = Format(Math.Abs(CumuDebit - CumuCredit), DCSApp.GBizAmt) & IIf(Val(CumuDebit - CumuCredit) > 0, " Dr", " Cr")
        Next
        ' Four footer rows follow: a separator, the debit and credit totals, a separator, and the
        ' closing balance. Val of the separator text is 0.
        dgvDetails.Rows.Add("")
        dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = "============="
        dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = "============="

        dgvDetails.Rows.Add("")
        dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(CumuDebit), DCSApp.GBizAmt)
        dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(CumuCredit), DCSApp.GBizAmt)

        dgvDetails.Rows.Add("")
        dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = "============="
        dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = "============="

        dgvDetails.Rows.Add("")
        ' The closing amount goes in DebitSub when debits exceed credits and in CreditSub
        ' otherwise. txtSWClosingBalance gets the absolute value in both cases, with no Dr or Cr
        ' suffix.
        If Val(CumuDebit - CumuCredit) > 0 Then
            dgvDetails.Item("DebitSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(Val(CumuDebit - CumuCredit)), DCSApp.GBizAmt)

            txtSWClosingBalance.Text = Format(Math.Abs(Val(CumuDebit - CumuCredit)), DCSApp.GBizAmt)
        Else
            dgvDetails.Item("CreditSub", dgvDetails.Rows.Count - 1).Value = Format(Math.Abs(Val(CumuDebit - CumuCredit)), DCSApp.GBizAmt)
            txtSWClosingBalance.Text = Format(Math.Abs(Val(CumuDebit - CumuCredit)), DCSApp.GBizAmt)
        End If
        dgvDetails.Item("Particulars", dgvDetails.Rows.Count - 1).Value = "Closing cash Balance"

        ' Fill mode stretches the columns to the grid width after the data has loaded.
        dgvDetails.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Dim Win As New WindowStyles
        Win.GridDefaultsStyleAccounts(dgvDetails)
    End Sub

    Private Sub trvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
    End Sub

    ''' <summary>
    ''' Opens the form for the clicked tree node. Transaction nodes carry a numeric voucher-type ID
    ''' in Name; other nodes have no key and give 0.
    ''' </summary>
    Private Sub trvMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvMain.Click
        Try
            Dim ChildID As Long = Val(trvMain.SelectedNode.Name)
            Dim ParentID As Long
            ' The node text is upper-cased before the Select Case compares it.
            Dim KeyForField As String = UCase(trvMain.SelectedNode.Text)
            Select Case KeyForField
                Case "ChequeRegister"
                    LoadForm(KeyForField, False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
                Case Else
                    ' Looks up the voucher type's ParentID in tblvchtype and passes both IDs to
                    ' LoadForm with the node's upper-cased text.
                    ParentID = Val(GetTableValue("tblvchtype", "ParentID", "Where VchTypeID=" & ChildID).ToString)
                    LoadForm(KeyForField, False, 0, False, ChildID, ParentID, False, False, Nothing, False, Nothing, "")
            End Select

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Column 1 is ReconcileDate. A non-empty cell is entered either as a valid date, which is
    ''' reshaped to dd/MMM/yyyy, or as invalid text, which is replaced by the voucher Date from
    ''' column 0. For example, entering a cell that holds "x" puts the row's voucher date in its
    ''' place. An empty cell compares equal to Nothing and is left alone.
    ''' </summary>
    Private Sub dgvDetails_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetails.CellEnter
        Try
            If e.ColumnIndex = 1 And dgvDetails.Rows(e.RowIndex).Cells(1).Value <> Nothing Then
                If IsDate(dgvDetails.Rows(e.RowIndex).Cells(1).Value) Then
                    dgvDetails.Rows(e.RowIndex).Cells(1).Value = Format(CDate(dgvDetails.Rows(e.RowIndex).Cells(1).Value), "dd/MMM/yyyy")
                Else
                    dgvDetails.Rows(e.RowIndex).Cells(1).Value = dgvDetails.Rows(e.RowIndex).Cells(0).Value
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub dgvDetails_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetails.CellLeave
    End Sub

    Private Sub dgvDetails_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetails.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the voucher behind a transaction row. Only rows whose Nature is OpenTrans reach
    ''' LoadForm, with RefID and VchTypeID. The Opening row is NODRILL. Footer rows have no Nature,
    ''' so ToUpper throws and the exception is ignored.
    ''' </summary>
    Private Sub dgvDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetails.CellDoubleClick
        Try
            Dim Nature As String
            Dim DrillDownID, DrillDownType As Integer
            Dim DBAccessLevel As Integer = 0
            Nature = dgvDetails("Nature", e.RowIndex).Value
            DrillDownID = Val(dgvDetails("DrillDownID", e.RowIndex).Value)
            DrillDownType = Val(dgvDetails("DrillDownType", e.RowIndex).Value)
            Select Case Nature.ToUpper
                Case "Opentrans".ToUpper
                    LoadForm("NOIdea", True, (DrillDownID), False, DrillDownType, 0, False, False, Nothing, False, Nothing, "")
            End Select

        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvDetails_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetails.CellEndEdit
        Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes every grid row's reconcile state back to tblVoucher, matched by the RefID and
    ''' VchTypeID pair, and totals the amounts of reconciled rows and of pending rows.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            Dim sqlcon As New sqlControl
            Dim ReconciledTotal, PendingTotal As Double
            Dim LOopVar As Integer = 0
            ReconciledTotal = 0
            PendingTotal = 0
            For LOopVar = 0 To dgvDetails.Rows.Count - 1
                ' A cell holding a valid date marks the voucher reconciled on that date. Invalid
                ' text, an empty cell or Nothing marks it not reconciled, resets reconcileDate to
                ' vchdate and clears the cell.
                If dgvDetails.Item("ReconcileDate", LOopVar).Value <> Nothing Then
                    If IsDate(dgvDetails.Item("ReconcileDate", LOopVar).Value) Then
                        dgvDetails.Rows(LOopVar).Cells(1).Value = Format(CDate(dgvDetails.Item("ReconcileDate", LOopVar).Value), "dd/MMM/yyyy")
                        ReconciledTotal = ReconciledTotal + Val(dgvDetails.Item("DebitSub", LOopVar).Value) + Val(dgvDetails.Item("CreditSub", LOopVar).Value)
                        ' The date is written in the same dd/MMM/yyyy form that FillLedger reads
                        ' back.
                        sqlcon.Execute("update tblVoucher set reconciled=1,reconcileDate='" & Format(CDate(dgvDetails.Item("ReconcileDate", LOopVar).Value), "dd/MMM/yyyy") & "' where refID =" & Val(dgvDetails.Item("DrillDownID", LOopVar).Value) & " and vchtypeID=" & Val(dgvDetails.Item("DrillDownType", LOopVar).Value))
                        ' Shows a tray notice naming the VchNo from column 4 when sqlControl
                        ' reports affected rows.
                        If sqlcon.RecordCount > 0 Then
                            NotifyIcon("Bank Reconciliation", "Reconciled Voucher " & dgvDetails.Rows(LOopVar).Cells(4).Value, 5000)
                        End If
                    Else
                        dgvDetails.Rows(LOopVar).Cells(1).Value = ""
                        sqlcon.Execute("update tblVoucher set reconciled=0,reconcileDate=vchdate where refID =" & Val(dgvDetails.Item("DrillDownID", LOopVar).Value) & " and vchtypeID=" & Val(dgvDetails.Item("DrillDownType", LOopVar).Value))
                        PendingTotal = PendingTotal + Val(dgvDetails.Item("DebitSub", LOopVar).Value) + Val(dgvDetails.Item("CreditSub", LOopVar).Value)
                    End If
                Else
                    dgvDetails.Rows(LOopVar).Cells(1).Value = ""
                    sqlcon.Execute("update tblVoucher set reconciled=0,reconcileDate=vchdate where refID =" & Val(dgvDetails.Item("DrillDownID", LOopVar).Value) & " and vchtypeID=" & Val(dgvDetails.Item("DrillDownType", LOopVar).Value))
                    PendingTotal = PendingTotal + Val(dgvDetails.Item("DebitSub", LOopVar).Value) + Val(dgvDetails.Item("CreditSub", LOopVar).Value)
                End If
            Next
            ' If any update throws, the empty Catch skips these totals and the "Done" message.
            txtPending.Text = Format(PendingTotal, DCSApp.GBizAmt)
            txtTotalReconciled.Text = Format(ReconciledTotal, DCSApp.GBizAmt)
            MsgBox("Done", MsgBoxStyle.Exclamation)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the account number, branch code and balance for the selected ledger. The account
    ''' number goes into lblIFSCCode.Tag, which btnShow checks before it runs the gateway. Tag is
    ''' reset first, so a ledger with no row leaves the gateway disabled.
    ''' </summary>
    Private Sub cboLedger_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLedger.SelectedIndexChanged
        Dim sqlCon As New sqlControl
        sqlCon.Open("Select [BankAccountNo]       ,[BankIFSCCode],Currentbalance from tblLedger where lID=" & cboLedger.ItemData(cboLedger.SelectedIndex) & "")
        lblIFSCCode.Text = ""
        lblIFSCCode.Tag = ""
        If Not sqlCon.eof Then

            lblIFSCCode.Text = "Acc/No : " & sqlCon!bankAccountNo & "," & sqlCon!BankIFSCCode & ",Balance : " & sqlCon!CurrentBalance
            lblIFSCCode.Tag = sqlCon!bankAccountNo

            ' The statement panel shows only when the ledger has an account number and the gateway
            ' status is not NOTCONNECTED.
            If sqlCon!bankAccountNo = "" Or MstrICICIStatus = "NOTCONNECTED" Then
                tlpGrid.RowStyles(3).SizeType = SizeType.Absolute
                tlpGrid.RowStyles(3).Height = 0
            Else
                tlpGrid.RowStyles(3).SizeType = SizeType.Percent
                tlpGrid.RowStyles(3).Height = 50
            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' Runs the refresh again when focus leaves the combo, so the label, the Tag and the panel
    ''' follow the current selection.
    ''' </summary>
    Private Sub cboLedger_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboLedger.Validating
        cboLedger_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Searches both grids with the same text on every keystroke.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        searchingrid(dgvDetails, txtSearch.Text)
        searchingrid(dgvICICI, txtSearch.Text)
    End Sub

    ''' <summary>
    ''' Searches without regard to case in each visible cell of each row. A matching cell turns
    ''' orange; every other visible cell turns white and its row is deselected. Clearing the text
    ''' turns every visible cell white. Because every visible cell gets a new BackColor, any search
    ''' replaces the colours from Matching, and lblMatching puts them back.
    ''' </summary>
    Private Sub searchingrid(ByVal DvgGeneralSetting As DataGridView, ByVal SearchString As String)
        Try
            Dim i As Integer

            For i = 0 To DvgGeneralSetting.Rows.Count - 1
                Dim J As Integer
                For J = 0 To DvgGeneralSetting.Columns.Count - 1

                    If DvgGeneralSetting.Columns.Item(J).Visible = True Then
                        ' UCase of an empty cell (Nothing) gives an empty string, so Contains does
                        ' not throw.
                        Dim CellValue As String = UCase(DvgGeneralSetting.Rows(i).Cells(J).Value)
                        If CellValue.Contains(UCase(SearchString)) And SearchString <> "" Then
                            DvgGeneralSetting.Rows(i).Cells(J).Style.BackColor = Color.Orange
                        Else
                            If SearchString = "" Then
                                DvgGeneralSetting.Rows(i).Cells(J).Style.BackColor = Color.White
                                DvgGeneralSetting.Rows(i).Selected = False
                            Else
                                DvgGeneralSetting.Rows(i).Cells(J).Style.BackColor = Color.White
                                DvgGeneralSetting.Rows(i).Selected = False
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Reapplies the match colours, for example after a search has overwritten them.
    ''' </summary>
    Private Sub lblMatching_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblMatching.LinkClicked
        Matching()
    End Sub

    ''' <summary>
    ''' Starts the gateway in STATEMENT mode, without the account or the date range. Shell is not
    ''' told to wait, so the form does not reload any data afterwards.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try

            Shell(Application.StartupPath & "\ICICIGATEWAY.EXE " & DCSApp.SqlServerName & "æ" & DCSApp.CompanyCode & "æ" & "STATEMENTæ" & 0 & "æ" & 0 & "æ" & 7 & "æ" & 7, AppWinStyle.NormalFocus)

        Catch ex As Exception

            ' 48 is the Exclamation message box style.
            MsgBox(ex.Message, 48)
        End Try
    End Sub
End Class
