Imports DotNetBarcode
Imports System.Drawing.Imaging
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports ThoughtWorks.QRCode.Codec.Util
Imports System.Drawing.Drawing2D
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form


    Private Sub BindSubwindow()
        Dim strsubwindowsql As String
        Try

            If mytrans.CreditGroupIDs <> "" Then strsubwindowsql = "where  AccountGroupID in(" & mytrans.CreditGroupIDs & ") " Else strsubwindowsql = ""
            ' The whole query is upper-cased here, so later checks compare against upper-case text
            ' and the case-sensitive Replace below can find "VWLEDGERBALANCE". A query starting
            ' "SELECT LEDGERCODE" gains a leading "LedgerID as ID" key column.
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper().Replace("select LedgerCode".ToUpper(), "Select LedgerID as ID,LedgerCode")
            If mytrans.strsmartsearchQuery = "" Then mytrans.strsmartsearchQuery = "SELECT LedgerID as ID ,LedgerCode   ,LedgerName     ,LedgerAliasNameUnicode      ,LedgerNameUnicode      ,ContactPerson      ,AccountGroup      ,Address      ,Phone      ,Fax      ,Area      ,AccountGroupID      ,MobileNo       ,EmailAddress      ,ActiveStatus      ,StateCode      ,State      ,StateID,AnyWhere            FROM  VwLedgerBalance " & strsubwindowsql & " Order by LedgerCode"
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "LedgerID as".ToUpper) = 0 Then
                MsgBox("Query not working")
                mytrans.strsmartsearchQuery = "SELECT LedgerID  ,LedgerCode   ,LedgerName     ,LedgerAliasNameUnicode      ,LedgerNameUnicode      ,ContactPerson      ,AccountGroup      ,Address      ,Phone      ,Fax      ,Area      ,AccountGroupID      ,MobileNo       ,EmailAddress      ,ActiveStatus      ,StateCode      ,State      ,StateID,AnyWhere            FROM  VwLedgerBalance " & strsubwindowsql & " Order by LedgerCode"
            End If


            ' The group filter is added only when the view is present, a filter exists, and no
            ' "ACCOUNTGROUPID IN" clause is already in the query, so it is never inserted twice.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "VWLEDGERBALANCE".ToUpper) > 0 And strsubwindowsql <> "" And InStr(mytrans.strsmartsearchQuery.ToUpper, "AccountGroupID in".ToUpper) = 0 Then

                mytrans.strsmartsearchQuery = Replace(mytrans.strsmartsearchQuery, "VWLEDGERBALANCE", " VWLEDGERBALANCE " & strsubwindowsql)

            End If
            Dim obj As New WindowStyles()

            obj.GridDefaultsStyle2(dgvSubMenu)
            bsdata.Open(mytrans.strsmartsearchQuery)
            ' The query is split on commas to list searchable columns. Only pieces with no space
            ' are listed, and the last piece is never examined. The loop stops at the first piece
            ' containing FROM, so "LEDGERID AS ID" or column names padded with spaces add no
            ' entry.
            Dim sarr() As String = mytrans.strsmartsearchQuery.Split(",")
            cboSearchType.Items.Clear()
            cboSearchType.Items.Add("AnyWhere")
            For icount As Integer = 0 To UBound(sarr) - 1
                If InStr(sarr(icount), " ") = 0 Then
                    cboSearchType.Items.Add(sarr(icount))
                ElseIf InStr(sarr(icount).ToUpper, "FROM") > 0 Then
                    Exit For
                End If
            Next

            ' "AnyWhere" is always added first, so this selects it unless a default criteria text
            ' replaces it.
            If cboSearchType.Items.Count > 0 Then cboSearchType.SelectedIndex = 0
            If mytrans.defaultcriteria <> "" Then
                cboSearchType.Text = mytrans.defaultcriteria
            End If

            dgvSubMenu.DataSource = bsdata.bsData
            For intcount As Integer = 0 To dgvSubMenu.Columns.Count - 1
                ' AnyWhere and the LedgerID or ID key stay in the data source for searching and
                ' selection but are hidden from the grid.
                If dgvSubMenu.Columns(intcount).Name.ToUpper = "ANYWHERE" Then
                    dgvSubMenu.Columns(intcount).Visible = False
                ElseIf dgvSubMenu.Columns(intcount).Name.ToUpper = "LEDGERID" Or dgvSubMenu.Columns(intcount).Name.ToUpper = "ID" Then
                    dgvSubMenu.Columns(intcount).Visible = False
                ElseIf dgvSubMenu.Columns(intcount).Name.ToUpper = "CURRENTBALANCE" Then
                    dgvSubMenu.Columns(intcount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(intcount).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(intcount).DefaultCellStyle.BackColor = Color.LightPink
                End If

            Next intcount
            panelsearch.BackColor = dgvSubMenu.AlternatingRowsDefaultCellStyle.BackColor


        Catch ex As Exception
            MsgBox("SubwindowBinding " & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub bind()
        Dim dt As DataTable = DirectCast(rs.readbind("sp_read"), DataTable)
        Dim stringdt As New AutoCompleteStringCollection()

        For l As Integer = 0 To dt.Rows.Count - 1

            stringdt.Add(dt.Rows(l)("LedgerCode").ToString())
        Next


        ' Item code suggestions come from sp_read, and party search suggestions come from the
        ' LaliasName column of sp_readledger.
        Me.txtSearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        Me.txtSearch.AutoCompleteCustomSource = stringdt
        Me.txtSearch.AutoCompleteMode = AutoCompleteMode.Suggest


        Dim dtledger As DataTable = DirectCast(rs.readbind("sp_readledger"), DataTable)
        Dim dtstringledger As New AutoCompleteStringCollection()

        For l As Integer = 0 To dtledger.Rows.Count - 1

            dtstringledger.Add(dtledger.Rows(l)("LaliasName").ToString())
        Next

        Me.txtpartySearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        Me.txtpartySearch.AutoCompleteCustomSource = dtstringledger
        Me.txtpartySearch.AutoCompleteMode = AutoCompleteMode.Suggest

    End Sub

    Private Sub InitSmallGrid()
        Try


            dgvItemMaster.Rows.Clear()
            ' The first column holds the field labels. The second, hidden column holds their
            ' values. The final empty row is left blank.
            dgvItemMaster.ColumnCount = 2
            dgvItemMaster.Columns(0).Name = "Values"
            dgvItemMaster.Columns(0).Width = 150
            dgvItemMaster.Columns(1).Visible = False
            dgvItemMaster.ColumnHeadersVisible = False
            dgvItemMaster.Rows.Add("LedgerName")
            dgvItemMaster.Rows.Add("LedgerCode")
            dgvItemMaster.Rows.Add("HSNCode")
            dgvItemMaster.Rows.Add("TaxPer")
            dgvItemMaster.Rows.Add("AccountGroup")
            dgvItemMaster.Rows.Add("Area")
            dgvItemMaster.Rows.Add()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub clearControl()
        hideallpanels()
        btntxnNo.Text = ""

        If mytrans.Numberingmode <= 0 Then
            txtVchNo.Enabled = False
            txtvchnoPrefix.Enabled = False
        ElseIf mytrans.Numberingmode = 1 Then
            txtVchNo.Enabled = True
            txtvchnoPrefix.Enabled = True
        ElseIf mytrans.Numberingmode = 2 Then
            txtVchNo.Enabled = True
            txtvchnoPrefix.Enabled = True
        End If

        MSTRhold = ""
        DGVItem.Rows.Clear()

        ' Round-tripping through a date-only string drops the time part of the application date.
        dtpVchDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")

        dtpChequedate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")

        cmbStatus.SelectedIndex = 0
        txtMobileNo.Tag = 0
        cboDrCr.SelectedIndex = mytrans.intDEFMOPID 'CASH\CREDIT \CHQ\BANK
        cbotaxType.SelectedIndex = 0 'Vat\Cst\Tin
        cboTranstype.SelectedIndex = 0 'Taxable,Nontaxable

        txtRefNo.Text = ""
        txtChequeno.Text = ""
        txtBankName.Text = ""

        cmbStatus.Text = "Collected"
        txtGSTNo.Text = ""
        btntxnNo.Text = ""
        txtLedgerName.Text = ""
        txtMobileNo.Text = ""
        txtNarration.Text = ""
        txtNetAmount.Text = ""
        txtpartySearch.Text = ""
        txtQty.Text = ""
        txtAmount.Text = ""
        txtVchNo.Text = ""
        txtVchNo.Tag = 0
        txtChequeno.Text = ""

        lblBalance.Text = ""
        txtVchNo.Text = ""
        If mytrans.DEFSALESMANID < 0 Then mytrans.DEFSALESMANID = 0
        cmbStaff.SelectItem(mytrans.DEFSALESMANID)
        ' A negative default is clamped to 0 before it is reapplied. The Try swallows an index the
        ' combo box does not have.
        If mytrans.intDEFMOPID < 0 Then mytrans.intDEFMOPID = 0

        Try
            cboDrCr.SelectedIndex = mytrans.intDEFMOPID
        Catch ex As Exception

        End Try
        ' The parent voucher type overrides the default payment mode. For 7 and 8 the mode is
        ' forced to index 0 or 1. For 9 and 10 the default mode is kept and only the advanced mode
        ' changes.
        Select Case mytrans.MParentVchTypeID
            Case 7
                cboAdvancedMode.SelectedIndex = 0
                cboDrCr.SelectedIndex = 0 'Cash
            Case 8
                cboAdvancedMode.SelectedIndex = 0
                cboDrCr.SelectedIndex = 1 'Credit
            Case 10
                cboAdvancedMode.SelectedIndex = 2
                cboDrCr.SelectedIndex = mytrans.intDEFMOPID
            Case 9
                cboAdvancedMode.SelectedIndex = 1
                cboDrCr.SelectedIndex = mytrans.intDEFMOPID
        End Select
        cmbTaxMode.SelectItem(mytrans.intDEFTAXMODEID)
        If mytrans.intDEFAGENTID < 0 Then mytrans.intDEFAGENTID = 0
        ' A negative price list falls back to 1, not 0 like the other defaults.
        If mytrans.intDEFPRICELISTID < 0 Then mytrans.intDEFPRICELISTID = 1
        cmbBillType.SelectedIndex = 0
        ' Minutes are not zero-padded, so 9 hours 5 minutes becomes "9:5" before conversion to a
        ' date.
        dtpVchTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString

        cmbStaff.Enabled = Not mytrans.BLNLOCKSALESMAN
        cboDrCr.Enabled = Not mytrans.BLNLOCKMOP
        cmbTaxMode.Enabled = Not mytrans.BLNLOCKTAXMODE
        cmbPrintScheme1.SelectItem(mytrans.IntPRINTSCHID)
        cmbPrintScheme1.Enabled = Not mytrans.BLNLOCKPRINT
        cmbPrintScheme1.SelectItem(mytrans.IntPRINTSCHID)
        cmbPrintScheme1.Enabled = Not mytrans.BLNLOCKPRINT2
        cmbCostCentre.SelectedIndex = 0
        cmbStateCode.SelectItem(DCSApp.stateID)
        cmbLedger.SelectItem(3)

        DGVItem.RowCount = 0



        ' Numbering runs after the grid is emptied and before focus is placed, so the new voucher
        ' number is showing when entry starts.
        fillVchNo()

        If mytrans.IntdefaultFocusColumnID = 1 Then
            If dtpVchDate.Enabled = True And dtpVchDate.Visible = True Then dtpVchDate.Focus()
        ElseIf mytrans.IntdefaultFocusColumnID = 2 Then
            If txtpartySearch.Enabled = True And txtpartySearch.Visible = True Then txtpartySearch.Focus()
        ElseIf mytrans.IntdefaultFocusColumnID = 3 Then
            If txtSearch.Enabled = True And txtSearch.Visible = True Then txtSearch.Focus()
        End If
        ' Recalculates on the emptied grid so the totals and balance reset to match.
        CALCTOTAL()
    End Sub

    Private Sub fillVchNo()
        Try
            ' Without a master table name, nothing is numbered and the prefix is left as it was.
            If StrMastertableName = "" Then
                Exit Sub
            End If

            If mytrans.Numberingmode <= 1 Then
                ' Modes 0 and 1 take the number from GetMaxID on AutoNum for this voucher type.
                ' Rows with AutoNum at or above 99999999999999 are left out of the max. In mode 2
                ' the number stays blank for manual entry.
                txtVchNo.Text = GetMaxID(StrMastertableName, "AutoNum", " VchTypeID=" & mytrans.MVchTypeID & " and AutoNum <99999999999999 ")
            End If
            If mytrans.Numberingmode <= 0 Then
                txtVchNo.Enabled = False
                txtvchnoPrefix.Enabled = False
            ElseIf mytrans.Numberingmode = 1 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
            ElseIf mytrans.Numberingmode = 2 Then
                txtVchNo.Enabled = True
                txtvchnoPrefix.Enabled = True
            End If

            txtvchnoPrefix.Text = mytrans.Prefix.ToString

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnsettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSettings.Click

        LoadForm("VCHTYPE", True, mytrans.MVchTypeID, False, 0, 0, False, False, Nothing, False, Nothing, "")

    End Sub
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Me.Cursor = Cursors.WaitCursor
        ' With the today-only option, results are limited to vouchers dated on the application
        ' date and entered at this counter.
        ShowSearch(Me, "", mytrans.MVchType, mytrans.MVchTypeID, "", IIf(mytrans.blnSearchButtonDisplayTodaysEntryOnly = True, " and InvDate='" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "' and counterID=" & DCSApp.CounterID, ""), DateTime.MinValue, DateTime.MinValue)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub txtDiscAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next
        CALCTOTAL()
    End Sub

    Private Sub DGVItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellEndEdit
        On Error Resume Next
        ' Cell edits ended by code, while another control is active, do not recalculate.
        If (Me.ActiveControl.Name <> DGVItem.Name) Then Exit Sub
        CALCTOTAL()
        ' After column 4 is edited, focus returns to the item search box when the next row has no
        ' value in column 2.
        If e.ColumnIndex = 4 Then
            If DGVItem.Item(CLedgerName, e.RowIndex + 1).Value = "" Then
                txtSearch.Focus()
            End If


        End If

    End Sub

    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        UPDOWNINVOICES(False)
    End Sub

    Private Sub UPDOWNINVOICES(ByVal BLNUP As Boolean)
        Try
            ' Only new vouchers with a non-zero balance ask before leaving. Vouchers in edit mode
            ' are left without a prompt.
            If mytrans.BlnEditMode = False And Val(lblBalance.Text) <> 0 Then

                If MsgBox("An unsaved voucher is pending. invoice navigation will clear the unsaved voucher. Do you want to proceed any way", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            End If

            Dim sql1 As New sqlControl
            Dim varlastvoucherID As Long

            varlastvoucherID = Val(txtVchNo.Tag)
            ' The loaded voucher's InvID is the starting point. On a new, unsaved form it falls
            ' back to the highest InvID of this voucher type.
            If varlastvoucherID = 0 Then varlastvoucherID = GetMaxID(StrMastertableName, "InvID", " vchtypeID=" & mytrans.MVchTypeID)
            ' Stepping is ordered by AutoNum, not InvID, so the order matches voucher numbers even
            ' where InvIDs were assigned in a different order.
            Dim varnextvoucherAutoNum As Long = Val(GetTableValue(StrMastertableName, "AutoNUm", "where INvID=" & varlastvoucherID))
            If BLNUP Then
                sql1.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm>" & varnextvoucherAutoNum & " order by AutoNUm asc ")
            Else
                sql1.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm< " & varnextvoucherAutoNum & " order by AutoNUm desc")
                ' When there is nothing earlier, Previous wraps to the voucher with the highest
                ' AutoNum.
                If sql1.eof Then sql1.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " order by AutoNUm Desc ")

            End If

            If Not sql1.eof Then
                LoadWindow(mytrans.MVchType, True, sql1("InvID"), "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)

            Else
                ' When there is nothing later, Next opens a blank new voucher.
                LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        UPDOWNINVOICES(True)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        LoadForm("EDIT WINDOW", True, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")


    End Sub
    Private Sub txtDiscper_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        On Error Resume Next
        CALCTOTAL()
    End Sub

    Private Sub txtMobileNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobileNo.GotFocus
        textboxgotfocus(txtMobileNo)
    End Sub

    Private Sub txtMobileNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMobileNo.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Tab moves on whether or not a party was found for the mobile number.
            If FillParty("", txtMobileNo.Text.ToString) Then
            End If
            SendKeys.Send("{TAB}")

        ElseIf e.KeyCode = Keys.Down Then

            ' The ledger list is read again on every Down key, so newly added parties appear in
            ' the suggestions.
            Dim dtledger As DataTable = DirectCast(rs.readbind("sp_readledger"), DataTable)
            Dim dtstringMobile As New AutoCompleteStringCollection()

            For l As Integer = 0 To dtledger.Rows.Count - 1

                dtstringMobile.Add(dtledger.Rows(l)("MobileNo").ToString())
            Next

            Me.txtMobileNo.AutoCompleteSource = AutoCompleteSource.CustomSource
            Me.txtMobileNo.AutoCompleteCustomSource = dtstringMobile
            Me.txtMobileNo.AutoCompleteMode = AutoCompleteMode.Suggest
        End If
    End Sub

    Private Sub txtMobileNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobileNo.LostFocus
        textboxlostfocus(txtMobileNo)
    End Sub

    Private Sub btnPartyNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPartyNew.Click
        Try
            Dim objLedger As New frmLedger
            objLedger.MdiParent = My.Forms.frmMDIParent

            objLedger.formpassed = Nothing

            Select Case MParentVchTypeID
                Case 7
                    ' If the search text matches a party, its ledger opens for editing using the
                    ' ID held in txtMobileNo.Tag. Otherwise a new ledger opens. Only parent types
                    ' 7 and 8 show the ledger form.
                    If FillParty(txtpartySearch.Text, "") Then
                        objLedger.Show()
                        objLedger.Loadwindow(True, txtMobileNo.Tag, "Customer")
                    Else
                        objLedger.Show()
                        objLedger.Loadwindow(False, 0, "Customer")
                    End If

                Case 8
                    If FillParty(txtpartySearch.Text, "") Then
                        objLedger.Show()
                        objLedger.Loadwindow(True, txtMobileNo.Tag, "Supplier")
                    Else
                        objLedger.Show()
                        objLedger.Loadwindow(False, 0, "Supplier")
                    End If

            End Select

            Dim Obj As New WindowStyles()
            Obj.changewindowColor(objLedger)
            objLedger.Focus()
            objLedger.formpassed = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnPartyEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPartyEdit.Click

        Try
            ' Editing needs both a party name and a positive ID in txtMobileNo.Tag.
            If txtpartySearch.Text <> "" And Val(txtMobileNo.Tag) > 0 Then
                Dim varmobileno As Integer = Val(txtMobileNo.Tag)
                Dim objLedger As New frmLedger
                objLedger.MdiParent = My.Forms.frmMDIParent

                ' Parent types outside these two lists create the ledger form but never show it.
                Select Case MParentVchTypeID
                    Case 1, 3, 5, 14
                        objLedger.Show()
                        objLedger.Loadwindow(True, varmobileno, "Customer")
                    Case 2, 4, 6, 15, 1005
                        objLedger.Show()
                        objLedger.Loadwindow(True, varmobileno, "Supplier")
                End Select
                objLedger.Focus()
                objLedger.formpassed = Nothing
                Dim obj As New WindowStyles()
                obj.changewindowColor(objLedger)
                objLedger.Focus()


            Else
                MsgBox("Select PartyName And Edit", MsgBoxStyle.Information)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Reports the visibility of the grid's first vertical scroll bar. If the grid has none, it
    ''' returns True.
    ''' </summary>
    Private Function VScrollBarVisible() As Boolean

        Dim ic As Control = New Control
        For Each ic In dgvSubMenu.Controls

            If ic.GetType Is GetType(VScrollBar) Then

                If ic.Visible = True Then

                    Return True
                Else
                    Return False
                End If
            End If
        Next
        Return True
    End Function


    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try

            LoadForm("LEDGER", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

End Class
