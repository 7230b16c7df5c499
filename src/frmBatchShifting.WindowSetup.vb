Imports System.Data.SqlClient
Imports System.Data
Imports System.Windows.Forms.DataGridView
Partial Public Class frmBatchShifting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every keystroke wipes the loaded batch, unit and both sets of rates, so values from a
    ''' previously chosen item can't stay on screen against a new search.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        lblbatchMode.Text = ""
        txtOldBarcode.Text = ""
        txtSearch.Tag = ""
        txtItemName.Text = ""
        txtBatchCode.Text = ""
        cmbUnit.Items.Clear()
        cmbUnit.Tag = ""
        cmbUnit.Text = ""
        txtOldMRP.Text = 0
        txtMRP.Text = 0
        txtPrate.Text = 0
        txtCrate.Text = 0
        txtSRate1.Text = 0
        txtSRate2.Text = 0
        txtSRate3.Text = 0
        txtSRate4.Text = 0
        txtSRate5.Text = 0
        txtOldMRP.Text = 0
        txtOldPrate.Text = 0
        txtOldCrate.Text = 0
        txtOldSRate1.Text = 0
        txtOldSRate2.Text = 0
        txtOldSRate3.Text = 0
        txtOldSRate4.Text = 0
        txtOldSRate5.Text = 0
        Dim txt As TextBox = sender
        ' Mode 0 always refreshes the search list; modes 1 and 2 only refresh it while it is
        ' already open.
        If mytrans.IntSmartSearchBehavourMode = 0 Then

            ShowSubWindow(txt.Text)
        ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
            If dgvSubMenu.Visible = True Then ShowSubWindow(txt.Text)
        End If

        Try
            If txtSearch.Text.Length = 0 Then
                InitSmallGrid()
                txtItemName.Text = ""
                txtSearch.Text = ""
                txtItemName.Tag = ""
                txtSearch.Tag = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFill.Click
        Try
            If txtItemName.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Item details.", 5000)
                Exit Sub
            End If


            txtBatchCode.Text = txtOldBarcode.Text
            cmbUnit.Items.Clear()
            ' Grid column 1 holds the values: row 6 is the unit name and row 11 its ID, so the
            ' unit list gets exactly one entry. Without the rate row (14 rows with it) both are
            ' one row up.
            Dim intRow As Integer = dgvItemMaster.Rows.Count - 14
            cmbUnit.AddItem(dgvItemMaster.Item(1, 6 + intRow).Value, Val(dgvItemMaster.Item(1, 11 + intRow).Value), "", -1)
            cmbUnit.Tag = CInt(Val(dgvItemMaster.Item(1, 11 + intRow).Value))
            cmbUnit.Text = (dgvItemMaster.Item(1, 6 + intRow).Value)
            cmbUnit.SelectedIndex = 0

            ' Old and new expiry both start at the current batch's expiry, so only a deliberate
            ' change differs.
            dtpOldExpiry.Value = dgvItemMaster.Item(1, 3).Value
            dtpExpiryDate.Value = dgvItemMaster.Item(1, 3).Value
            Dim rsc As New sqlControl
            ' The stock row is picked by the item ID kept in txtItemName.Tag and the stock ID kept
            ' in txtSearch.Tag. Only the first row read is used.
            rsc.Open("select * from tblItemStock where itemid =" & Val(txtItemName.Tag) & " and itemstockid = " & Val(txtSearch.Tag) & " ORDER BY UNITID ")
            ' Old and new rates are loaded with the same values so the user edits only the new
            ' side. If no row matches, the rates cleared on search stay as they were.
            If Not rsc.eof Then
                txtMRP.Text = Val(rsc("MRP"))
                txtPrate.Text = Val(rsc("Prate"))
                txtCrate.Text = Val(rsc("Crate"))
                txtSRate1.Text = Val(rsc("Srate1"))
                txtSRate2.Text = Val(rsc("Srate2"))
                txtSRate3.Text = Val(rsc("Srate3"))
                txtSRate4.Text = Val(rsc("Srate4"))
                txtSRate5.Text = Val(rsc("Srate5"))
                txtOldMRP.Text = Val(rsc("MRP"))
                txtOldPrate.Text = Val(rsc("Prate"))
                txtOldCrate.Text = Val(rsc("Crate"))
                txtOldSRate1.Text = Val(rsc("Srate1"))
                txtOldSRate2.Text = Val(rsc("Srate2"))
                txtOldSRate3.Text = Val(rsc("Srate3"))
                txtOldSRate4.Text = Val(rsc("Srate4"))
                txtOldSRate5.Text = Val(rsc("Srate5"))
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information)
        End Try
        Try
            txtSearch.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmtransaction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape first closes an open search list; only when none is open does it close the
            ' form.
            If (e.KeyCode = Keys.Escape) And (e.Shift = False) Then
                If panelsearch.Visible = True Then
                    panelsearch.Visible = False
                    txtSearch.Focus()

                Else
                    btnClose_Click(sender, e)
                End If
            ElseIf (e.KeyCode = Keys.F12) And (e.Shift = False) Then

            ElseIf (e.KeyCode = Keys.F9) And (e.Shift = False) Then
                txtSearch.Focus()
            ElseIf (e.KeyCode = Keys.F5) And (e.Shift = False) Then
                btnSave_Click(btnSave, e)
            ElseIf (e.KeyCode = Keys.F6) And (e.Shift = False) Then

            ElseIf (e.KeyCode = Keys.F8) And (e.Shift = False) Then 'Refresh
                btnRefresh_Click(sender, e)
            ElseIf (e.KeyCode = Keys.F3) And (e.Shift = False) Then 'Search
                btnSearch_Click(sender, e)
            ElseIf (e.KeyCode = Keys.F4) And (e.Shift = False) Then
                ' F4 opens a fresh form for the same voucher type.
                LoadForm(mytrans.MVchType, False, 0, False, mytrans.MVchTypeID, 0, False, False, Nothing, False, Nothing, "")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub frmtransaction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the form in the MDI client area, lifted 30 pixels.
        Dim sngLeft As Single = (frmMDIParent.ClientSize.Width - Me.Width) / 2
        Dim sngTop As Single = ((frmMDIParent.ClientSize.Height - Me.Height) / 2) - 30
        Me.SetBounds(sngLeft, sngTop, Me.Width, Me.Height)

        MdiParent = frmMDIParent
        Me.Icon = frmMDIParent.Icon

        Dim myWindowstyles As New WindowStyles

        Dim obj As New mylanguage
        Try
            obj.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Sub SetWindow(MVchTypeID)
        ' Any failing step below is skipped and setup carries on, so a bad query or missing row
        ' leaves that part unset without stopping the form.
        On Error GoTo L0
        ' The form stays hidden until the layout and lists are set, then is shown again.
        Me.Visible = False


        mytrans.MVchTypeID = MVchTypeID
        FillVchTypeClass(mytrans.MVchTypeID, mytrans)
        InitSmallGrid()
        Dim iColor As Integer = mytrans.StrgridColor
        ' Numbering mode 0 locks the voucher number and prefix; modes 1 and 2 both leave them
        ' editable.
        If mytrans.Numberingmode > 0 Then
            If mytrans.Numberingmode = 1 Then 'auto
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True

            ElseIf mytrans.Numberingmode = 2 Then 'manual
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True

            End If
        Else
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
        End If
        cmbCostCentre.Visible = DCSApp.BlnCostCentre
        lblCostcentre.Visible = DCSApp.BlnCostCentre
        txtNarration.Visible = mytrans.BLNSHOWBILLNARRATION
        lblNarration.Visible = mytrans.BLNSHOWBILLNARRATION


        txtNarration.Visible = True
        lblNarration.Visible = True
        Me.Text = mytrans.MVchType
        ' strPrimaryCCIDS is appended straight after "where 1=1", so it must be empty or start
        ' with " and ".
        loadcontrol(cmbCostCentre, "select CCID,CCName from tblCostCentre where 1=1" & mytrans.strPrimaryCCIDS & " Order by CCName", False, False, False, False)
        loadcontrol(cmbStaff, "select EmpID,Name from tblEmployee where blnSalesStaff=1 Order by Name ", False, False, False, False)
        btn3.Visible = False
        btn4.Visible = False
        btn5.Visible = False
        btn2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        btn2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        If DCSApp.IntTaxmodeNONEVATGST = 0 Then
            mytrans.blnCalcTaxableAmount = False
            mytrans.blnCalcNonTaxableAmount = False
            mytrans.blnCalcTaxableAmount = False
        End If
        Dim ShowInclusive As Boolean = False
        If DCSApp.IntTaxmodeNONEVATGST = 1 Or DCSApp.IntTaxmodeNONEVATGST = 0 Then
            ShowInclusive = False
        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            ShowInclusive = True

        End If
        rs.Open("Select * from vwstockQty where iTEMid= 1 ")
        ' Rows of the item grid are shown only for the features switched on in the application
        ' settings; tax rows hide when the tax mode is 0.
        dgvItemMaster.Rows(2).Visible = DCSApp.blnBatchCode
        dgvItemMaster.Rows(6).Visible = DCSApp.blnunit
        dgvItemMaster.Rows(7).Visible = (DCSApp.IntTaxmodeNONEVATGST <> 0)
        dgvItemMaster.Rows(8).Visible = (DCSApp.IntTaxmodeNONEVATGST <> 0)
        dgvItemMaster.Rows(3).Visible = DCSApp.BlnExpiry


        dgvItemMaster.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvSubMenu.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        mytrans.BlnEditMode = False


        Me.Visible = True
        Dim blnFilterLedgerByPrimaryCostCentre As Boolean = True

        Dim dtbLedgerList As DataTable = rs.readbind("sp_readledger")
        Dim acsCustomSource As New AutoCompleteStringCollection
        For iAcs As Integer = 0 To dtbLedgerList.Rows.Count - 1
            acsCustomSource.Add(dtbLedgerList.Rows(iAcs)("LaliasName").ToString)
        Next
        BindSubwindow()

        Dim StrColumn As String = ""
        Select Case mytrans.MParentVchTypeID
            Case 1, 3
                StrMastertableName = "tblSales"
                StrDetailTableName = "tblSalesItem"
                StrColumn = " and isBarcode<>1"
            Case 2, 4
                StrMastertableName = "tblPurchase"
                StrDetailTableName = "tblPurchaseItem"
            Case 5, 6, 17, 1005
                StrMastertableName = "tblStockJournal"
                StrDetailTableName = "tblStockJournalItem"
                If mytrans.MParentVchTypeID = 1005 Then
                Else
                    StrColumn = " and isBarcode<>1"
                End If
            Case 14, 15
                StrMastertableName = "tblOrder"
                StrDetailTableName = "tblOrderItem"
            ' Voucher parent 88 maps to the batch shift tables.
            Case 88
                StrMastertableName = "tblBatchShift"
                StrDetailTableName = "tblBatchShiftItem"
            Case 7, 8, 9, 10, 11, 12, 13, 16

        End Select

        txtSearch.BackColor = Color.White
        Exit Sub
L0:
        Resume Next
    End Sub
    Private Sub BindSubwindow()
        Try
            If mytrans.strsmartsearchQuery = "" Then
                mytrans.strsmartsearchQuery = " select ItemCode,ItemName,MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"
            End If
            ' The whole query is upper-cased, then ItemStockID is put in front as column ID, so
            ' column 0 of the sub window is always the stock ID. The later column loop starts at 1
            ' and leaves it alone.
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("select ItemCode".ToUpper, "Select ItemStockID as ID,ItemCode")
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "ItemStockID as".ToUpper) = 0 Then
                MsgBox("Query not working")
            End If
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.Replace("Anywhere", "ANYWHERE")
            bsdata.Open(mytrans.strsmartsearchQuery)
            ' A saved query that returns no rows is replaced by the built-in one, which already
            ' carries the ID column.
            If bsdata.RecordCount = 0 Then
                mytrans.strsmartsearchQuery = " select ItemStockID as ID,ItemCode,ItemName,MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"
                bsdata.Open(mytrans.strsmartsearchQuery)
            End If
            ' A query that returns quantity flags the search list for refreshing, since stock
            ' figures change.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "QTY", CompareMethod.Text) > 0 Then
                BlnrefreshItemSearchWindow = True
            End If
            Dim ArrSearchQuery() As String
            ArrSearchQuery = mytrans.strsmartsearchQuery.Split(",")
            cboSearchType.Items.Clear()
            cboSearchType.Items.Add("AnyWhere")
            Dim i As Integer
            ' Each comma-separated piece with no space is taken as a plain column name and offered
            ' as a search field, and the scan stops at the first piece holding FROM. For the
            ' default query this yields AnyWhere, ITEMCODE, ITEMNAME, MRP and ITEMID; the cast
            ' expression and the aliased ID are skipped because they contain spaces.
            For i = 0 To UBound(ArrSearchQuery) - 1
                If InStr(ArrSearchQuery(i), " ") = 0 Then
                    cboSearchType.Items.Add(ArrSearchQuery(i))
                ElseIf InStr(ArrSearchQuery(i).ToUpper, "FROM") > 0 Then
                    Exit For
                End If
            Next
            If cboSearchType.Items.Count > 0 Then
                cboSearchType.SelectedIndex = 0
            End If


            If Not (mytrans.defaultcriteria = "") Then
                cboSearchType.Text = mytrans.defaultcriteria
            End If

            dgvSubMenu.DataSource = bsdata.bsData
            ' ANYWHERE, ITEMID and ITEMSTOCKID are kept for filtering and lookups but hidden; MRP
            ' and QTY are right-aligned and tinted.
            For i = 1 To dgvSubMenu.Columns.Count - 1
                If dgvSubMenu.Columns.Item(i).Name.ToUpper = "ANYWHERE" Then
                    dgvSubMenu.Columns.Item(i).Visible = False
                ElseIf dgvSubMenu.Columns.Item(i).Name.ToUpper = "ITEMID" Or dgvSubMenu.Columns.Item(i).Name.ToUpper = "ITEMSTOCKID" Then
                    dgvSubMenu.Columns.Item(i).Visible = False

                ElseIf dgvSubMenu.Columns.Item(i).Name.ToUpper = "MRP" Or dgvSubMenu.Columns.Item(i).Name.ToUpper = "QTY" Then
                    dgvSubMenu.Columns.Item(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns.Item(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns.Item(i).DefaultCellStyle.BackColor = Color.LightPink
                End If
            Next
            panelsearch.BackColor = dgvSubMenu.AlternatingRowsDefaultCellStyle.BackColor

            With New WindowStyles
                .GridDefaultsStyle2(dgvSubMenu)
            End With
        Catch ex As Exception
            MsgBox("SubwindowBinding " & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub bind()
        Dim s As String = ""
        Dim dt As DataTable = rs.readbind("sp_read")
        Dim coll As New AutoCompleteStringCollection()
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            s = dt.Rows(i)("ItemCode").ToString

            coll.Add(s)
        Next

        ' Item codes from sp_read are offered as suggestions while typing in the search box.
        txtSearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtSearch.AutoCompleteCustomSource = coll
        txtSearch.AutoCompleteMode = AutoCompleteMode.Suggest

        Dim dt1 As DataTable = rs.readbind("sp_readledger")
        Dim ColLedger As New AutoCompleteStringCollection()


        For i = 0 To dt1.Rows.Count - 1
            s = dt1.Rows(i)("LaliasName").ToString

            ColLedger.Add(s)
        Next

    End Sub
    ''' <summary>
    ''' The row order set here is relied on by index elsewhere: 2 Batch, 3 Expiry, 6 UNIT, 7 TaxPer,
    ''' 8 RateInclusive, 11 UNITID. Column 0 holds the labels and column 1 the values, so inserting
    ''' a row shifts every index used in btnFill_Click and SetWindow.
    ''' </summary>
    Private Sub InitSmallGrid()
        Try
            dgvItemMaster.Rows.Clear()
            dgvItemMaster.ColumnCount = 2
            dgvItemMaster.Columns(0).Name = "Values"
            dgvItemMaster.Columns(0).Width = 150
            dgvItemMaster.Columns(1).Visible = False
            dgvItemMaster.ColumnHeadersVisible = False
            dgvItemMaster.Rows.Add("ItemName")
            dgvItemMaster.Rows.Add("Itemcode")
            dgvItemMaster.Rows.Add("Batch")
            dgvItemMaster.Rows.Add("Expiry")
            dgvItemMaster.Rows.Add("SRate")
            dgvItemMaster.Rows.Add("MRP")
            dgvItemMaster.Rows.Add("UNIT")
            dgvItemMaster.Rows.Add("TaxPer")

            dgvItemMaster.Rows.Add("RateInclusive")
            dgvItemMaster.Rows.Add("CRate")
            dgvItemMaster.Rows.Add("PRate")
            dgvItemMaster.Rows.Add("UNITID")
            dgvItemMaster.Rows.Add("CessPer")
            dgvItemMaster.Rows.Add("CompCessPer")
            dgvItemMaster.Rows(11).Visible = False
            dgvItemMaster.Rows(10).Visible = False
            dgvItemMaster.Rows(9).Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub clearControl()
        hideallpanels()
        If Not mytrans.Numberingmode > 0 Then
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
        Else
            If mytrans.Numberingmode = 1 Then 'auto
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
            ElseIf mytrans.Numberingmode = 2 Then 'manual
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
            End If
        End If
        dtpVchDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
        txtRefNo.Text = ""
        txtItemName.Text = ""
        txtNarration.Text = ""
        txtVchNo.Text = ""
        txtVchNo.Tag = 0
        txtVchNo.Text = ""
        ' Negative default staff and payment-mode IDs are clamped to 0 before use.
        If mytrans.DEFSALESMANID < 0 Then
            mytrans.DEFSALESMANID = 0
        End If
        cmbStaff.SelectItem(mytrans.DEFSALESMANID)
        If mytrans.intDEFMOPID < 0 Then
            mytrans.intDEFMOPID = 0
        End If
        ' The time picker gets the application date joined to the current clock hours and minutes,
        ' for example "05/Mar/2024,9:7".
        dtpVchTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString
        cmbStaff.Enabled = Not mytrans.BLNLOCKSALESMAN
        If cmbCostCentre.Items.Count > 0 Then
            cmbCostCentre.SelectedIndex = 0
        End If
        ' The voucher number is filled before focus moves, so the focused field sees the new
        ' number.
        fillVchNo()
        ' Focus column 1 is the voucher date and 3 the item search; 2 leaves focus where it is.
        If mytrans.IntdefaultFocusColumnID = 1 Then
            If dtpVchDate.Enabled And dtpVchDate.Visible Then dtpVchDate.Focus()
        ElseIf mytrans.IntdefaultFocusColumnID = 2 Then

        ElseIf mytrans.IntdefaultFocusColumnID = 3 Then
            If txtSearch.Enabled And txtSearch.Visible Then txtSearch.Focus()
        End If
        txtSearch.Text = ""
        txtSearch.Tag = ""

        txtItemName.Text = ""
        txtBatchCode.Text = ""
        txtMRP.Text = ""
        txtPrate.Text = ""
        txtCrate.Text = ""
        txtSRate1.Text = ""
        txtSRate2.Text = ""
        txtSRate3.Text = ""
        txtSRate4.Text = ""
        txtSRate5.Text = ""
        lblOldBarcode.Tag = ""
        txtOldBarcode.Text = ""
        txtOldMRP.Text = ""
        txtOldPrate.Text = ""
        txtOldCrate.Text = ""
        txtOldSRate1.Text = ""
        txtOldSRate2.Text = ""
        txtOldSRate3.Text = ""
        txtOldSRate4.Text = ""
        txtOldSRate5.Text = ""
        txtItemName.Tag = ""
        cmbUnit.Items.Clear()
        txtOldBarcode.Tag = ""
        txtBatchCode.Tag = ""


    End Sub


End Class
