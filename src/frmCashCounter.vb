' Runs a cash-counter settlement window that lists the day's counter-mode sales and returns and
' records a settlement voucher in tblCashPaymentCounter. SetWindow fills the print-scheme and
' ledger combos for a voucher type; LoadWindow then fills the cost centre and salesman lists, and
' either reads one saved voucher into the amount fields or resets them and lists unpaid bills.
' Form load places the window, styles the three grids and builds the fixed columns of the
' selected-bill grid. Next and Previous go through UPDOWNINVOICES, which finds a neighbouring
' InvId and reloads through LoadWindow. The bill grids are refilled by GetPendingBills for unpaid
' bills or GetBilledInvs for paid ones, and each adds a checkbox column in front.
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlClient
Partial Public Class frmCashCounter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SetWindow fills this combo with active wallet ledgers only (blnWallet=1 and activestatus=1).
    ''' </summary>
    Friend WithEvents cmbWalletsLedger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS12 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' These three labels hold the credit, sales and return totals; LoadWindow sets them to 0 for a
    ''' new voucher or to the stored values in edit mode.
    ''' </summary>
    Friend WithEvents txtbalance As DCSCustomControls.LabelDCS
    Friend WithEvents txtReturnTotal As DCSCustomControls.LabelDCS
    Friend WithEvents txtSalesTotal As DCSCustomControls.LabelDCS

    ''' <summary>
    ''' blnedit chooses between showing the saved voucher whose InvId is refID and starting a blank
    ''' one; VchTypeID and ParentVchID are only stored in module fields. The result is True on every
    ''' path, including after an exception message has been shown.
    ''' </summary>
    Public Function LoadWindow(ByVal blnedit As Boolean, Optional ByVal refID As Long = 0, Optional ByVal VchTypeID As Long = 0, Optional ByVal ParentVchID As Long = 0) As Boolean
        Dim b As New sqlControl
        Try
            ' The mytrans.strPrimaryCCIDS fragment is placed straight after "where 1=1", so it
            ' must be empty or begin with a SQL connector such as " and".
            loadcontrol(cboCostCentre, "select CCID,CCName from tblCostCentre where 1=1" & mytrans.strPrimaryCCIDS & " Order by CCName", False, False, False, False)
            loadcontrol(cboSalesMan, "select EmpId ,Name from tblemployee where 1=1  Order by Name", False, False, False, False)
            Dim ccidsStr As String = ""
            ' The cost-centre filter is taken from whatever item loadcontrol left selected, before
            ' the new-mode branch resets SelectedIndex to 0. For example, item data 3 gives " and
            ' Tblsales.CCID = 3 ". Only the new-mode path uses it.
            If cboCostCentre.Text <> "" Then
                ccidsStr = " and Tblsales.CCID = " & Me.cboCostCentre.ItemData(Me.cboCostCentre.SelectedIndex) & " "
            End If
            MVchType = "CashCounter"
            MVchTypeID = VchTypeID
            MParentVchTypeID = ParentVchID
            MblnEditMode = blnedit
            If MblnEditMode = True Then
                ' If no row has this InvId, every field keeps its previous value and the bill
                ' grids are not reloaded.
                b.Open(" Select * from tblCashPaymentCounter where InvId =" & refID)
                If Not b.eof Then
                    dtpVchDate.Value = b("Invdate")
                    txtVchNo.Text = b("InvNo")
                    txtVchNo.Tag = b("InvId")
                    cboSalesMan.SelectItem(CInt(Val(b("StaffID"))))
                    cboCostCentre.SelectItem(CInt(Val(b("CCID"))))
                    txtCashAmount.Text = Val(b("CashAmount"))
                    txtCardAmount.Text = Val(b("CardAmount"))
                    txtbalance.Text = Val(b("CreditAmount"))
                    txtSalesTotal.Text = Val(b("SalesTotal"))
                    txtReturnTotal.Text = Val(b("ReturnTotal"))
                    txtDiscountAmount.Text = Val(b("DiscountAmount"))
                    txtWalletAmount.Text = Val(b("WalletAmount"))
                    txtOtherPayment.Text = Val(b("OtherPayments"))
                    txtrefNo.Text = b("refNo")
                    ' Quotes are stripped so the stored list can go straight into an IN clause.
                    ' For example, "'12','15'" becomes "12,15" and then " And tblsales.Invid in
                    ' (12,15) ". If the list is empty, the grids keep their current rows.
                    Dim InvIDS As String = Replace(b("InvIds"), "'", "")
                    If InvIDS <> "" Then
                        GetBilledInvs(" And tblsales.Invid in (" & InvIDS & ") ")
                    End If
                End If
            Else
                ' The application date is formatted to dd/MMM/yyyy text and converted back to a
                ' date when assigned to the picker.
                dtpVchDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
                txtBillNo.Text = ""
                txtBillNo.Tag = 0
                cboSalesMan.SelectedIndex = 0
                cboCostCentre.SelectedIndex = 0
                txtCashAmount.Text = 0
                txtCardAmount.Text = 0
                txtbalance.Text = 0
                txtSalesTotal.Text = 0
                txtReturnTotal.Text = 0
                txtDiscountAmount.Text = 0
                txtWalletAmount.Text = 0
                txtOtherPayment.Text = 0
                lblTotalAmount.Text = 0
                txtrefNo.Text = ""
                ' The voucher number and its Tag both come from GetMaxID. UPDOWNINVOICES later
                ' uses the Tag as its starting point for navigation.
                txtVchNo.Text = GetMaxID("tblCashPaymentCounter", "InvId", "")
                txtVchNo.Tag = GetMaxID("tblCashPaymentCounter", "InvId", "")
                txtVchNo.Enabled = False
                ' The default print schemes come from mytrans, and each combo is disabled when its
                ' lock flag is set. The second combo is hidden whatever the flag says.
                cmbPrintScheme1.SelectItem(mytrans.IntPRINTSCHID)
                cmbPrintScheme1.Enabled = Not mytrans.BLNLOCKPRINT
                cmbPrintScheme2.SelectItem(mytrans.IntPRINTSCHID2)
                cmbPrintScheme2.Enabled = Not mytrans.BLNLOCKPRINT2
                cmbPrintScheme2.Visible = False
                ' Only a new voucher lists unpaid bills, filtered by the cost centre captured
                ' earlier.
                GetPendingBills(ccidsStr)
            End If
            txtBillNo.Focus()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return True
        End Try
    End Function
    ''' <summary>
    ''' F1 jumps to the bill number, F2 to the cash amount, and Escape closes the form through the
    ''' Close button's handler.
    ''' </summary>
    Private Sub frmCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                txtBillNo.Focus()
            ElseIf e.KeyCode = Keys.F2 Then
                txtCashAmount.Focus()
            ElseIf e.KeyCode = Keys.Escape Then
                btnClose_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmCashCounter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            ' Centres the form in the MDI parent's client area and lifts it 30 pixels. For
            ' example, a 1200x700 client and an 800x500 form give x=200 and y=100-30=70.
            Dim x As Single = (frmMDIParent.ClientSize.Width - Me.Width) / 2
            Dim y As Single = ((frmMDIParent.ClientSize.Height - Me.Height) / 2) - 30
            Me.SetBounds(x, y, Me.Width, Me.Height)

            Me.MdiParent = frmMDIParent
            Me.Icon = frmMDIParent.Icon
            Dim ws As New WindowStyles
            ws.GridDefaultsStyle2(dgvSales)
            ws.GridDefaultsStyle2(dvgSelectedBill)
            ws.GridDefaultsStyle2(dgvreturn)
            txtCashAmount.Font = New Font("Tahoma", 30, FontStyle.Bold)
            lblTotalAmount.Font = New Font("Tahoma", 17, FontStyle.Bold)
            txtCashAmount.Font = New Font("Tahoma", 30, FontStyle.Bold)
            ' MyFont is a separate property of the custom control and is given a smaller 17pt size
            ' than the 30pt Font.
            txtCashAmount.MyFont = New Font("Tahoma", 17, FontStyle.Bold)
            txtbalance.Font = New Font("Tahoma", 17, FontStyle.Bold)
            GSales = 1
            txtBillNo.Focus()
        Catch ex As Exception

        End Try
        ' Language setup has its own Try, so a failure there is reported but does not stop
        ' CreateHeader. Errors in the block above are ignored without any message.
        Dim ds As New mylanguage()
        Try
            ds.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        ' The selected-bill columns are built on every Load. They must exist before
        ' GetInvidsandInvNos reads columns 0 and 1.
        CreateHeader()
    End Sub
    ''' <summary>
    ''' Because of On Error with Resume Next, a failing statement is skipped and the next one still
    ''' runs, so the later combos get filled even if an earlier step fails. mytrans.MVchTypeID is
    ''' set before FillVchTypeClass fills the rest of mytrans.
    ''' </summary>
    Public Sub SetWindow(ByVal MVchTypeID)
        On Error GoTo L0
        Me.Visible = False  'To hide the window before loading
        mytrans.MVchTypeID = MVchTypeID
        FillVchTypeClass(mytrans.MVchTypeID, mytrans)
        txtVchNo.Enabled = False
        loadcontrol(cmbPrintScheme1, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & " and ReportName ='DOS' order by ReportName", False, False, False, False)
        ' If this voucher type has no 'DOS' report, a default one is created and the query is run
        ' once more.
        If cmbPrintScheme1.Items.Count < 1 Then
            createDeaultPrint(mytrans.MVchTypeID)
            loadcontrol(cmbPrintScheme1, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & " and ReportName ='DOS' order by ReportName", False, False, False, False)
        End If
        ' The "<NONE>" entry, with item data 0, is added before the reports load, so the second
        ' scheme can be left unset.
        cmbPrintScheme2.AddItem("<NONE>", 0, 0, -1)
        loadcontrol(cmbPrintScheme2, "SELECT  ReportID, ReportName,isBarcode FROM tblReportXML where vchtypeID=" & mytrans.MVchTypeID & " and ReportName ='DOS' order by ReportName", False, True, False, False)
        loadcontrol(cmbCardLedger, "select lid,laliasname from tblledger where blnBank=1  order by laliasname", False, False, True, False)
        loadcontrol(cmbWalletsLedger, "select lid,laliasname from tblledger where blnWallet=1 and activestatus=1  order by laliasname", False, False, True, False)
        ' The date can be changed only with DateChange permission under a key built from the type
        ' id. For example, type 12 gives "12Key".
        dtpVchDate.Enabled = CheckUserPermission(UserActivity.DateChange, MVchTypeID & "Key", False, "")
        Exit Sub
L0:
        Resume Next
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' An empty name or value is replaced by a single space before the Microsoft.Reporting
    ''' parameter is built. For example, "" becomes " ".
    ''' </summary>
    Public Function ReportParameter(ByVal Name As String, ByVal Value As String) As ReportParameter
        If Value = "" Then Value = " "
        If Name = "" Then Name = " "
        Return New ReportParameter(Name, Value)
    End Function
    ''' <summary>
    ''' Builds comma lists from columns 0 and 1 of the selected-bill grid, skipping the last row.
    ''' For example, rows (12,S12) and (15,S15) give "12,15" and "S12,S15". A row whose InvId is
    ''' blank restarts both lists at the next row.
    ''' </summary>
    Private Sub GetInvidsandInvNos(ByRef InvIds As String, ByRef InvNos As String)
        InvIds = ""
        InvNos = ""
        Try
            For I As Integer = 0 To dvgSelectedBill.Rows.Count - 2
                If InvIds = "" Then
                    InvIds = dvgSelectedBill.Item(0, I).Value
                    InvNos = dvgSelectedBill.Item(1, I).Value
                Else
                    InvIds = InvIds & "," & dvgSelectedBill.Item(0, I).Value
                    InvNos = InvNos & "," & dvgSelectedBill.Item(1, I).Value
                End If
            Next I
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Shows paid bills (blnCashpaid=1) for the picker's date, narrowed by the caller's fragment.
    ''' ParentId 1 fills the sales grid and ParentId 3 the returns grid with the BillAmt sign
    ''' flipped. Each query returns at most 100 rows.
    ''' </summary>
    Private Sub GetBilledInvs(ByVal StrInvIds As String)
        Try
            dgvSales.DataSource = Nothing
            dgvreturn.DataSource = Nothing
            dvgSelectedBill.DataSource = Nothing
            ' Rows are cleared only when the grid has at least two rows.
            If dgvSales.Rows.Count >= 2 Then dgvSales.Rows.Clear()
            If dgvreturn.Rows.Count >= 2 Then dgvreturn.Rows.Clear()
            If dvgSelectedBill.Rows.Count >= 2 Then dvgSelectedBill.Rows.Clear()
            loadcontrol(dgvSales, "Select  top 100 invid , InvNo , InvDate ,Party , MOP , UserNarration,tblsales.SystemName,CashDiscount,Discount,ItemDiscounttotal,OtherExpense,BillAmt,LedgerId, tblsales.VchType  from tblsales,Tblvchtype   where tblsales.vchtypeId =Tblvchtype.vchtypeId and  Tblvchtype.ParentId = 1 and  MOP ='Counter' and  Isnull(blnCashpaid,0) = 1 " + StrInvIds + "  and invdate = '" & Format(dtpVchDate.Value, "dd-MMM-yyyy") & "' and isnull(Cancelled,0) = 0   order  by tblsales.VchType", False, False, True, False)
            If dgvSales.ColumnCount <> 0 Then
                Dim chkBoxColumn As New DataGridViewCheckBoxColumn
                ' Inserting the checkbox at index 0 shifts the query columns by one. So Columns(1)
                ' and (2) hide invid and InvNo, and the last two hide LedgerId and VchType. The
                ' SELECT column order must stay in step with these indexes.
                dgvSales.Columns.Insert(0, chkBoxColumn)
                chkBoxColumn.Name = "chkSelect"
                chkBoxColumn.HeaderText = "Select Bill"
                dgvSales.Columns(1).Visible = False
                dgvSales.Columns(2).Visible = False
                dgvSales.Columns(dgvSales.ColumnCount - 1).Visible = False
                dgvSales.Columns(dgvSales.ColumnCount - 2).Visible = False
            End If
            loadcontrol(dgvreturn, "Select  top 100 invid , InvNo , InvDate ,Party , MOP , UserNarration,tblsales.SystemName,CashDiscount,Discount,ItemDiscounttotal,OtherExpense,(BillAmt*-1) as BillAmt,LedgerId, tblsales.VchType  from tblsales,Tblvchtype   where tblsales.vchtypeId =Tblvchtype.vchtypeId and  Tblvchtype.ParentId = 3 and MOP ='Counter' and  Isnull(blnCashpaid,0) = 1 " + StrInvIds + "  and invdate = '" & Format(dtpVchDate.Value, "dd-MMM-yyyy") & "' and isnull(Cancelled,0) = 0   order  by tblsales.VchType", False, False, True, False)
            If dgvreturn.ColumnCount <> 0 Then
                Dim chkBoxColumn As New DataGridViewCheckBoxColumn
                dgvreturn.Columns.Insert(0, chkBoxColumn)
                chkBoxColumn.Name = "chkSelect1"
                chkBoxColumn.HeaderText = "Select Bill"
                dgvreturn.Columns(1).Visible = False
                dgvreturn.Columns(2).Visible = False
                dgvreturn.Columns(dgvreturn.ColumnCount - 1).Visible = False
                dgvreturn.Columns(dgvreturn.ColumnCount - 2).Visible = False
            End If
            ' Every loaded bill starts ticked because it already belongs to the voucher. The last
            ' row is skipped.
            For i As Integer = 0 To dgvSales.Rows.Count - 2
                dgvSales.Rows(i).Cells(0).Value = True
            Next i
            For i As Integer = 0 To dgvreturn.Rows.Count - 2
                dgvreturn.Rows(i).Cells(0).Value = True
            Next i
            ' The paid-bill filter is passed on so getAllSalesAndRetrun works on the same paid
            ' set.
            getAllSalesAndRetrun(" And Isnull(blnCashPaid,0) = 1 ")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Try
            UPDOWNINVOICES(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        Try
            UPDOWNINVOICES(False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' In new mode with a non-zero total, the user must confirm before the unsaved entry is
    ''' replaced; No is the default button. The check reads mytrans.BlnEditMode.
    ''' </summary>
    Private Sub UPDOWNINVOICES(ByVal BLNUP As Boolean)
        Try
            If mytrans.BlnEditMode = False Then
                If Val(lblTotalAmount.Text) > 0 Then
                    If MsgBox("An unsaved voucher is pending. invoice navigation will clear the unsaved voucher. Do you want to proceed any way", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then
                        Exit Sub
                    End If
                End If
            End If
            Dim Cnn As New sqlControl
            Dim MaxVchID As Long = 0
            Dim UPDOWNVCHID As Long = 0
            ' Navigation starts from the Tag, or from GetMaxID if the Tag is 0. Example with
            ' InvIds 3, 5 and 8 and a Tag of 5: up loads 8 and down loads 3. Down from 3 wraps to
            ' 8. Up from 8 finds nothing, shows a 5-second notice and opens a new voucher.
            MaxVchID = Val(txtVchNo.Tag)
            If MaxVchID = 0 Then MaxVchID = GetMaxID("tblCashPaymentCounter", "InvId", "")
            If BLNUP = True Then
                Cnn.Open("Select top 1 InvId from tblCashPaymentCounter where InVId >" & MaxVchID & " order by INVID asc ")
            Else
                Cnn.Open("Select top 1 InvId from tblCashPaymentCounter where INVid< " & MaxVchID & " order by INVID desc")
                If Cnn.eof Then
                    Cnn.Open("Select top 1 InvId from tblCashPaymentCounter order by INVID Desc ")
                End If
            End If
            If Not Cnn.eof Then
                LoadWindow(True, Cnn("InvId"), mytrans.MVchTypeID, mytrans.MParentVchTypeID)
            Else
                NotifyIcon(mytrans.MVchType, "No higher bills found. Loading new bill", 5000)
                LoadWindow(False, 0, mytrans.MVchTypeID, mytrans.MParentVchTypeID)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Works like GetBilledInvs but lists unpaid bills (blnCashpaid=0) filtered by cost centre. The
    ''' checkboxes are left unticked, and the selected-bill grid is only cleared of rows, with its
    ''' DataSource left in place.
    ''' </summary>
    Private Sub GetPendingBills(ByVal StrCCID As String)
        Try
            dgvSales.DataSource = Nothing
            dgvreturn.DataSource = Nothing
            If dgvSales.Rows.Count >= 2 Then dgvSales.Rows.Clear()
            If dgvreturn.Rows.Count >= 2 Then dgvreturn.Rows.Clear()
            If dvgSelectedBill.Rows.Count >= 2 Then dvgSelectedBill.Rows.Clear()
            loadcontrol(dgvSales, "Select  top 100 invid , InvNo , InvDate ,Party , MOP , UserNarration,tblsales.SystemName,CashDiscount,Discount,ItemDiscounttotal,OtherExpense,BillAmt,LedgerId, tblsales.VchType  from tblsales,Tblvchtype   where tblsales.vchtypeId =Tblvchtype.vchtypeId and  Tblvchtype.ParentId = 1 and  MOP ='Counter' and  Isnull(blnCashpaid,0) = 0 " + StrCCID + "  and invdate = '" & Format(dtpVchDate.Value, "dd-MMM-yyyy") & "' and isnull(Cancelled,0) = 0   order  by tblsales.VchType", False, False, True, False)
            If dgvSales.ColumnCount <> 0 Then
                Dim chkBoxColumn As New DataGridViewCheckBoxColumn
                dgvSales.Columns.Insert(0, chkBoxColumn)
                chkBoxColumn.Name = "chkSelect"
                chkBoxColumn.HeaderText = "Select Bill"
                dgvSales.Columns(1).Visible = False
                dgvSales.Columns(2).Visible = False
                dgvSales.Columns(dgvSales.ColumnCount - 1).Visible = False
                dgvSales.Columns(dgvSales.ColumnCount - 2).Visible = False
            End If
            loadcontrol(dgvreturn, "Select  top 100 invid , InvNo , InvDate ,Party , MOP , UserNarration,tblsales.SystemName,CashDiscount,Discount,ItemDiscounttotal,OtherExpense,(BillAmt*-1) as BillAmt ,LedgerId, tblsales.VchType  from tblsales,Tblvchtype   where tblsales.vchtypeId =Tblvchtype.vchtypeId and  Tblvchtype.ParentId = 3 and MOP ='Counter' and  Isnull(blnCashpaid,0) = 0 " + StrCCID + "  and invdate = '" & Format(dtpVchDate.Value, "dd-MMM-yyyy") & "' and isnull(Cancelled,0) = 0   order  by tblsales.VchType", False, False, True, False)
            If dgvreturn.ColumnCount <> 0 Then
                Dim chkBoxColumn As New DataGridViewCheckBoxColumn
                dgvreturn.Columns.Insert(0, chkBoxColumn)
                chkBoxColumn.Name = "chkSelect1"
                chkBoxColumn.HeaderText = "Select Bill"
                dgvreturn.Columns(1).Visible = False
                dgvreturn.Columns(2).Visible = False
                dgvreturn.Columns(dgvreturn.ColumnCount - 1).Visible = False
                dgvreturn.Columns(dgvreturn.ColumnCount - 2).Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Adds 14 text columns in a fixed order; GetInvidsandInvNos relies on InvId being column 0 and
    ''' InvNo column 1. InvId and the last two columns, LedgerId and Vchtype, are hidden.
    ''' </summary>
    Private Sub CreateHeader()
        CreateColum("InvId")
        CreateColum("InvNo")
        CreateColum("InvDate")
        CreateColum("Party")
        CreateColum("MOP")
        CreateColum("UserNarration")
        CreateColum("SystemName")
        CreateColum("CashDiscount")
        CreateColum("discount")
        CreateColum("ItemDiscount")
        CreateColum("OtherExpense")
        CreateColum("BillAmount")
        CreateColum("LedgerId")
        CreateColum("Vchtype")
        dvgSelectedBill.Columns(0).Visible = False
        dvgSelectedBill.Columns(dvgSelectedBill.ColumnCount - 1).Visible = False
        dvgSelectedBill.Columns(dvgSelectedBill.ColumnCount - 2).Visible = False
    End Sub
    ''' <summary>
    ''' Header, DataPropertyName and Name all take strName. Sorting is disabled so rows stay in the
    ''' order they were added.
    ''' </summary>
    Private Sub CreateColum(ByVal strName As String)
        Dim textbox As New DataGridViewTextBoxColumn
        textbox.HeaderText = strName
        textbox.DataPropertyName = strName
        textbox.HeaderText = strName
        textbox.Name = strName
        textbox.SortMode = DataGridViewColumnSortMode.NotSortable
        dvgSelectedBill.Columns.Add(textbox)
    End Sub

End Class
