' Saves the ledger shown on the form to tblledger, then writes its opening balance as vouchers in
' tblVoucher. It checks the user's permission, resolves the account group in the tree, and checks
' or fills in defaults for the input controls. It then either inserts a new row or updates the
' existing one, depending on MblnEditMode, and writes a user-log entry. After saving, control goes
' back to whichever caller was set (formpassed, POSPASSED, subwindowpassed or ControlPassed); with
' no caller, the form reloads for a new entry or closes. Any exception inside the Try is shown in
' a message box and the cursor is restored.
Imports DBase
Imports ZensaNo.DCS.GoogleTranslator
Partial Public Class frmLedger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole save in one pass. In edit mode the ledger id comes from txtName.Tag; for a
    ''' new ledger it comes from GetMaxID. The same id is then used for the ledger row, the log
    ''' entry and every opening voucher.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        Dim StrSQL As String
        Dim LID As Integer
        Dim Lngtransactionno As Long
        Dim dblCr As Double
        Dim dblDr As Double
        Dim lngCr As Integer
        Dim lngdr As Integer
        ' The permission checked depends on the mode: UpdateEntry when editing, new_Entry when
        ' adding. A False result stops the save before any control or table is touched.
        If CheckUserPermission(IIf(MblnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), "Ledger", False, "") = False Then Exit Sub
        ' A visible opening-balance panel means cost-centre amounts are still being entered. The
        ' panel's OK handler is run for the user and the save stops, so Save must be clicked
        ' again.
        If PANELOpeningBalance.Visible = True Then
            MessageBox.Show("Please Enter Opening Balance Correctly", "Ledger", MessageBoxButtons.OK, MessageBoxIcon.Information)
            btnOkOpen_Click(sender, e)
            Exit Sub
        End If
        Try
            ' For CUSTOMER and SUPPLIER, the tree selection is forced to the node with that text.
            ' Otherwise the current selection is looked up again by its text. The selected node's
            ' Name later becomes AccountGroupId, so the selection has to be settled before the SQL
            ' is built.
            Select Case cboAccountGroup.Text.ToUpper
                Case "CUSTOMER"


                    If IsNothing(SearchTheTreeView(trvAccountGroup, "CUSTOMER")) = True Then
                        MessageBox.Show("Please Select AccountGroup")
                    Else
                        trvAccountGroup.SelectedNode = SearchTheTreeView(trvAccountGroup, "CUSTOMER")
                    End If
                Case "SUPPLIER"

                    If IsNothing(SearchTheTreeView(trvAccountGroup, "SUPPLIER")) = True Then
                        MessageBox.Show("Please Select AccountGroup")
                    Else
                        trvAccountGroup.SelectedNode = SearchTheTreeView(trvAccountGroup, "SUPPLIER")
                    End If
                Case Else

                    Dim select_Node = trvAccountGroup.SelectedNode
                    If select_Node Is Nothing Then

                        MsgBox("Please select an account group.", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                        trvAccountGroup.Focus()
                        Exit Sub
                    ElseIf IsNothing(SearchTheTreeView(trvAccountGroup, trvAccountGroup.SelectedNode.Text)) = True Then

                        MessageBox.Show("Please Select AccountGroup")
                    Else
                        trvAccountGroup.SelectedNode = SearchTheTreeView(trvAccountGroup, trvAccountGroup.SelectedNode.Text)
                    End If
            End Select
            ' With cost centres on, the Dr/Cr type follows the total label. For example, "500 Dr"
            ' selects index 0 (Debit), while "500 Cr" selects index 1 (Credit). A total that Val
            ' reads as 0 or less leaves the current choice as it is.
            If DCSApp.BlnCostCentre = True Then
                If Val(lblTotalAmount.Text) > 0 Then
                    If InStr(lblTotalAmount.Text.ToUpper, "DR") > 0 Then
                        cboDRCR.SelectedIndex = 0 'Debit 
                    Else
                        cboDRCR.SelectedIndex = 1 'Credit
                    End If
                End If
            End If
            ' The name and alias are the only text fields that stop the save when blank. Focus
            ' moves to the empty box.
            If Trim(txtName.Text.ToString()) = "" Then
                MessageBox.Show("Please Enter Ledger Name.")
                txtName.Focus()
                Exit Sub
            End If
            If Trim(txtAliasName.Text.ToString()) = "" Then
                MessageBox.Show("Please Enter Ledger Alias Name.")
                txtAliasName.Focus()
                Exit Sub
            End If
            ' An empty area falls back to the first item. A "NONE" item with data 0 is added first
            ' if the list is empty, so ItemData(SelectedIndex) in the SQL reads index 0 instead of
            ' -1.
            If Trim(CboArea.Text.ToString()) = "" Then
                If CboArea.Items.Count = 0 Then
                    CboArea.AddItem("NONE", 0, 0, -1)
                End If
                CboArea.SelectedIndex = 0
            End If
            ' The customer card gets the same fallback: a "NONE" item is added when the list is
            ' empty, and item 0 is selected.
            If Trim(cboCustomerCard.Text.ToString()) = "" Then
                If cboCustomerCard.Items.Count = 0 Then
                    cboCustomerCard.AddItem("NONE", 0, 0, -1)
                End If
                cboCustomerCard.SelectItem(0)
            End If
            If Trim(cboPriceList.Text.ToString()) = "" Then
                cboPriceList.SelectedIndex = 0
            End If
            ' Each list still unselected is forced to index 0, because the SQL below reads
            ' ItemData or Text from these lists.
            If cboAccountGroup.SelectedIndex < 0 Then
                cboAccountGroup.SelectedIndex = 0
            End If
            If cboPriceList.SelectedIndex < 0 Then
                cboPriceList.SelectedIndex = 0
            End If
            If cboDRCR.SelectedIndex < 0 Then
                cboDRCR.SelectedIndex = 0
            End If
            ' When no SMS schedule is selected, a "<NONE>" item with data 0 is appended and index
            ' 0 is selected.
            If cboSMSSchID.SelectedIndex < 0 Then
                cboSMSSchID.AddItem("<NONE>", 0, 0, -1)
                cboSMSSchID.SelectedIndex = 0
            End If
            ' A ledger marked as a bank account cannot be saved without a bank account number.
            If tgsblnBank.Checked = True Then
                If txtBankAccountNo.Text = "" Then
                    MsgBox("Please enter bank account number if it is bank ledger", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                    Exit Sub
                End If
            End If
            If Val(trvAccountGroup.SelectedNode.Name) = 0 Then
                MsgBox("Please select accountgroup", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
            End If
            'transliterate textbox
            If UCase(DCSApp.Strlanguage) <> "ENGLISH" Then

                If txtLedgerNameUnicode.Text = "" Then

                    Dim Translator_Ledger_Name As New Translator

                End If

                If txtLedgerAliasNameUnicode.Text = "" Then

                    Dim traslator_ledger_AliasName As New Translator
                End If
            End If
            ' The wait cursor is reset in the Catch block and after the caller hand-off below.
            Me.Cursor = Cursors.WaitCursor
            If MblnEditMode = False Then

                ' The new ledger id is taken from GetMaxID over tblledger.LID. This happens before
                ' the insert, because the id is written explicitly into the lid column.
                LID = GetMaxID("tblledger", "LID", "")

                ' Text values have every single quote doubled for the SQL literal, so O'Neil
                ' becomes 'O''Neil'. Numeric boxes go through Val, so "12abc" gives 12 and "abc"
                ' gives 0. AccountGroupId is the node Name upper-cased with "KEY" removed, so
                ' "key12" becomes 12. The Unicode name columns are written with the N prefix. Type
                ' stores the Dr/Cr combo text, Entrydate comes from DCSApp.AppDate, and
                ' LastUpdateDate and LastUpdateTime come from the clock.
                StrSQL = " Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS," & _
                    "PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet " & _
                    ",blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise," & _
                    "LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer," & _
                    "IGSTTaxPer,TaxParameter,TaxParameterType,HSNID,BankAccountNo,BankIFSCCode,BankNote,WhatsAppNo,Entrydate," & _
                    "CustomerCardID,UserID,SystemName,LastUpdateDate,LastUpdateTime) " & _
                    "  values (" & LID & ",'" & Replace(txtName.Text.ToString(), "'", "''") & "','" & Replace(txtAliasName.Text.ToString(), "'", "''") & "'," & Val(txtCreditdays.Text) & _
                    "," & Val(txtCreditlimit.Text) & ",'" & Replace(txtEmail.Text.ToString(), "'", "''") & "','" & _
                    Replace(txtPhone.Text.ToString(), "'", "''") & "','" & Replace(txtmobile.Text.ToString(), "'", "''") & "'," & Val(txtOpen.Text) & _
                    "," & Val(txtDiscountBill.Text) & " ,'" & Replace(txtTaxNo.Text.ToString(), "'", "''") & _
                    "','" & Replace(txtaddress.Text.ToString(), "'", "''") & "'," & IIf(tgsblnBank.Checked = True, 1, 0) & _
                    ",'" & Replace(cboDRCR.Text.ToString(), "'", "''") & "'," & IIf(TGSActive.Checked = True, 1, 0) & _
                    ",'" & Format(DTPDOB.Value, "dd-MMM-yyyy") & _
                    "'," & IIf(tgsBlnWallet.Checked = True, 1, 0) & "," & IIf(tgsblnCoupon.Checked = True, 1, 0) & "," & Val(txtTransComn.Text) & "," & IIf(TgsSmswelcom.Checked = True, 1, 0) & ",'" & _
                    Replace(txtDLNo.Text.ToString(), "'", "''") & "','" & Replace(txtTDS.Text.ToString(), "'", "''") & "'," & Val(CboArea.ItemData(CboArea.SelectedIndex).ToString()) & "," & Val(cboPriceList.ItemData(cboPriceList.SelectedIndex).ToString()) & _
                    ",'" & Replace(cboAccountGroup.Text.ToString().ToUpper, "'", "''") & "','" & Replace(trvAccountGroup.SelectedNode.Name.ToUpper(), "KEY", "") & "'," & IIf(tgsblnBillWise.Checked = True, 1, 0) & ",N'" & _
                    Replace(txtLedgerNameUnicode.Text.ToString(), "'", "''") & "',N'" & Replace(txtLedgerAliasNameUnicode.Text.ToString(), "'", "''") & "','" & Replace(txtContactPerson.Text.ToString(), "'", "''") & _
                    "'," & cmbState.ItemData(cmbState.SelectedIndex) & ",'" & Replace(cboHNSCODE.Text.ToString(), "'", "''") & "'," & Val(txtCGSTPer.Text) & "," & Val(txtSGSTPer.Text) & "," & Val(txtIGSTPer.Text) & ",'" & Replace(cboTaxParameter.Text, "'", "''") & "','" & Replace(cboTaxParameterType.Text, "'", "''") & "'," & cboHNSCODE.ItemData(cboHNSCODE.SelectedIndex) & " , '" & Replace(txtBankAccountNo.Text.ToString(), "'", "''") & "' , '" & Replace(txtBankIFSCCode.Text.ToString(), "'", "''") & "', '" & Replace(txtBankNote.Text.ToString(), "'", "''") & "'," & Val(txtWhatsAppNo.Text.ToString()) & _
                    ",'" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "'," & cboCustomerCard.ItemData(cboCustomerCard.SelectedIndex) & "," & DCSApp.strUserID & " , '" & Replace(DCSApp.StrComputerName, "'", "''") & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"

                cn.Execute(StrSQL)

                ' The log entry's code and label depend on the group: 519/CUSTOMER, 520/SUPPLIER,
                ' and 504/Ledger for any other group.
                If cboAccountGroup.Text.ToString().ToUpper = "CUSTOMER" Then
                    writeuserlog(UserActivity.new_Entry, Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), "Insert New Customer " & Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), 519, 519, Replace(txtAliasName.Text.ToString(), "'", "''"), LID, "CUSTOMER")
                ElseIf cboAccountGroup.Text.ToString().ToUpper = "SUPPLIER" Then

                    writeuserlog(UserActivity.new_Entry, Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), "Insert New Supplier " & Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), 520, 520, Replace(txtAliasName.Text.ToString(), "'", "''"), LID, "SUPPLIER")
                Else
                    writeuserlog(UserActivity.new_Entry, Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), "Insert New Ledger " & Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), _
                                  504, 504, Replace(txtAliasName.Text.ToString(), "'", "''"), LID, "Ledger")

                End If
            Else
                ' In edit mode the row to update is identified by txtName.Tag; a non-numeric tag
                ' gives 0.
                LID = Val(txtName.Tag.ToString)

                ' The update sets the same columns as the insert except lid and Entrydate, so the
                ' original entry date is kept. The WHERE clause again uses Val(txtName.Tag).
                StrSQL = "Update tblledger set Lname = '" & Replace(txtName.Text.ToString(), "'", "''") & "',CustomerCardID=" & cboCustomerCard.ItemData(cboCustomerCard.SelectedIndex) & _
                   " ,LaliasName = '" & Replace(txtAliasName.Text.ToString(), "'", "''") & "',CreditDays =" & Val(txtCreditdays.Text) & _
                   ",targetAmt =" & Val(txtCreditlimit.Text) & ",eMAILaDDRESS ='" & Replace(txtEmail.Text.ToString(), "'", "''") & "',PHONE ='" & Replace(txtPhone.Text.ToString(), "'", "''") & "',Mobileno ='" & Replace(txtmobile.Text.ToString(), "'", "''") & "',OpBalance = " & Val(txtOpen.Text) & _
                   ",DiscPer = " & Val(txtDiscountBill.Text) & " ,Fax= '" & Replace(txtTaxNo.Text.ToString(), "'", "''") & "' ,address = '" & Replace(txtaddress.Text.ToString(), "'", "''") & _
                   "',Blnbank=" & IIf(tgsblnBank.Checked = True, 1, 0) & ",Type= '" & Replace(cboDRCR.Text.ToString(), "'", "''") & "',ActiveStatus= " & IIf(TGSActive.Checked = True, 1, 0) & _
                   ",DOB = '" & Format(DTPDOB.Value, "dd-MMM-yyyy") & "' ,BlnWallet=" & IIf(tgsBlnWallet.Checked = True, 1, 0) & " ,blnCoupon=" & IIf(tgsblnCoupon.Checked = True, 1, 0) & " ,TransComn=" & Val(txtTransComn.Text) & _
                   ",blnSMSWelcome =" & IIf(TgsSmswelcom.Checked = True, 1, 0) & ",DLNO ='" & Replace(txtDLNo.Text.ToString(), "'", "''") & "',TDS ='" & Replace(txtTDS.Text.ToString(), "'", "''") & "',AreaId =" & Val((CboArea.ItemData(CboArea.SelectedIndex))) & " ,PLId= " & Val(cboPriceList.ItemData(cboPriceList.SelectedIndex)) & _
                   ", GroupName='" & Replace(cboAccountGroup.Text.ToString().ToUpper, "'", "''") & "', AccountGroupId =" & Replace(trvAccountGroup.SelectedNode.Name.ToUpper(), "KEY", "") & ",blnBillWise=" & IIf(tgsblnBillWise.Checked = True, 1, 0) & ",LedgerNameUnicode =N'" & Replace(txtLedgerNameUnicode.Text.ToString(), "'", "''") & "',LedgerAliasNameUnicode = N'" & Replace(txtLedgerAliasNameUnicode.Text.ToString(), "'", "''") & "',ContactPerson='" & Replace(txtContactPerson.Text.ToString(), "'", "''") & _
                   "', stateId=" & cmbState.ItemData(cmbState.SelectedIndex) & ", HSNCODE='" & Replace(cboHNSCODE.Text.ToString(), "'", "''") & "',CGSTTaxPer=" & Val(txtCGSTPer.Text) & ",SGSTTaxPer=" & Val(txtSGSTPer.Text) & ",IGSTTaxPer=" & Val(txtIGSTPer.Text) & ",Taxparameter ='" & Replace(cboTaxParameter.Text, "'", "''") & "',TaxparameterType ='" & Replace(cboTaxParameterType.Text, "'", "''") & "',HSNID =" & cboHNSCODE.ItemData(cboHNSCODE.SelectedIndex) & " ,BankAccountNo =  '" & Replace(txtBankAccountNo.Text.ToString(), "'", "''") & "' , BankIFSCCode = '" & Replace(txtBankIFSCCode.Text.ToString(), "'", "''") & "',BankNote = '" & Replace(txtBankNote.Text.ToString(), "'", "''") & "',WhatsAppNo = " & Val(txtWhatsAppNo.Text.ToString()) & ", UserID  = " & DCSApp.strUserID & ",SystemName ='" & Replace(DCSApp.StrComputerName, "'", "''") & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'  where LID =" & Val(txtName.Tag.ToString)

                cn.Execute(StrSQL)

                ' The update log uses the same codes as the insert (519/520/504), but with
                ' UpdateEntry as the activity.
                If cboAccountGroup.Text.ToString().ToUpper = "CUSTOMER" Then
                    writeuserlog(UserActivity.UpdateEntry, Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), "Updated Customer Details" & Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), 519, 519, Replace(txtAliasName.Text.ToString(), "'", "''"), LID, "CUSTOMER")
                ElseIf cboAccountGroup.Text.ToString().ToUpper = "SUPPLIER" Then

                    writeuserlog(UserActivity.UpdateEntry, Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), "Updated Supplier Details " & Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), 520, 520, Replace(txtAliasName.Text.ToString(), "'", "''"), LID, "SUPPLIER")
                Else

                    writeuserlog(UserActivity.UpdateEntry, Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), "Updated Ledger Details " & Replace(txtName.Text.ToString(), "'", "''") & " " & Replace(txtAliasName.Text.ToString(), "'", "''"), _
                                  504, 504, Replace(txtAliasName.Text.ToString(), "'", "''"), LID, "Ledger")
                End If
            End If
            ' A RecordCount of 0 after the statement counts as a failed save. The thrown exception
            ' lands in the Catch block, so a second message follows. In edit mode, a successful
            ' save deletes every tblVoucher row with refID equal to LID, so the opening entries
            ' written below replace the old ones instead of adding to them.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & rs.Exception)
                Throw New Exception("Unable to update to  Database tables")
            Else
                If MblnEditMode = True Then
                    'delete existing opening balance entry in vouchertable
                    rs.Execute(" delete from tblVoucher where refID=" & LID & " ")
                End If

            End If


            Lngtransactionno = GetMaxID("tblVoucher", "VChID", "")
            ' With cost centres on and rows in the grid, each row that names a cost centre gives
            ' at most one voucher. Otherwise one voucher is written from txtOpen and the Dr/Cr
            ' combo.
            If DCSApp.BlnCostCentre = True And dgvOpening.RowCount > 0 Then
                For i As Integer = 0 To dgvOpening.RowCount - 1
                    If dgvOpening.Rows(i).Cells("CostCentre").Value <> "" Then
                        dblCr = 0
                        dblDr = 0

                        ' If a row has both amounts, Credit wins. A credit puts LID in the lngdr
                        ' slot, and a debit puts it in the lngCr slot. A row with neither amount
                        ' above 0 leaves both amounts at 0 and is skipped.
                        If Val(Val(dgvOpening.Rows(i).Cells("Credit").Value)) > 0 Then
                            dblCr = Math.Abs(Val(dgvOpening.Rows(i).Cells("Credit").Value))
                            dblDr = 0
                            lngdr = LID
                            lngCr = 0
                        ElseIf Val(Val(dgvOpening.Rows(i).Cells("Debit").Value)) > 0 Then
                            dblDr = Math.Abs(Val(dgvOpening.Rows(i).Cells("Debit").Value))
                            dblCr = 0
                            lngdr = 0
                            lngCr = LID
                        End If
                        If dblCr = 0 And dblDr = 0 Then
                        Else
                            ' The cost-centre id is looked up in tblCostCentre by the name in the
                            ' row's first cell. It is kept in the cell's Tag and passed as
                            ' VoucherInsert's first argument.
                            dgvOpening.Item("CostCentre", i).Tag = GetTableValue("tblCostCentre", "CCID", "where ccname='" & Replace(Convert.ToString(dgvOpening.Rows(i).Cells(0).Value), "'", "''") & "'")

                            ' The voucher is dated one day before DCSApp.FyStartDate, so a year
                            ' starting 01/Apr gets 31/Mar and the balance sits before the year. It
                            ' is written with code 1005 and label "OPENING", using LID as both
                            ' ids. A False result only shows a message; the loop carries on and
                            ' the ledger row stays saved.
                            If VoucherInsert(Val(dgvOpening.Item("CostCentre", i).Tag), 1005, Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy"), Date.Now.ToLongTimeString().ToString(), Val(lngCr.ToString()), Val(lngdr.ToString()), Val(LID), LID, "OPENING", Val(dblDr), dblCr, 1, 1, 0, 0, False, "") = False Then
                                MsgBox("failed to update accounts ")

                            End If
                        End If
                    End If
                Next

            Else
                'Inserting the opening balance OF Ledger IN  accounting table
                If cboDRCR.Text.ToUpper = "DEBIT (CUSTOMERS, ASSETS)".ToUpper Then
                    ' Only the exact Debit text, compared case-insensitively, counts as a debit;
                    ' any other combo text is treated as credit. The amount is the absolute value
                    ' of txtOpen, so "-250" with Debit selected gives a 250 debit. A zero balance
                    ' writes no voucher, and cost centre 1 is used.
                    dblDr = Math.Abs(Val(txtOpen.Text))
                    dblCr = 0
                    lngCr = LID
                    lngdr = 0
                Else
                    dblDr = 0
                    dblCr = Math.Abs(Val(txtOpen.Text))
                    lngCr = 0
                    lngdr = LID
                End If
                If dblCr = 0 And dblDr = 0 Then
                Else
                    If VoucherInsert(1, 1005, Format(DateAdd(DateInterval.Day, -1, DCSApp.FyStartDate), "dd/MMM/yyyy"), Date.Now.ToLongTimeString().ToString(), Val(lngCr.ToString()), Val(lngdr.ToString()), Val(LID), LID, "OPENING", Val(dblDr), dblCr, 1, 1, 0, 0, False, "") = False Then
                        MsgBox("failed to update accounts ")
                    End If
                End If

            End If

            ' If a calling form was set, the saved alias is put in its party search box and its
            ' party list is refilled, so the new ledger is ready there.
            If Not formpassed Is Nothing Then
                formpassed.txtpartySearch.Text = txtAliasName.Text.ToString()
                formpassed.FillParty(txtAliasName.Text.ToString(), "")
                Hide()
                formpassed.txtpartySearch.Focus()
            ElseIf Not POSPASSED Is Nothing Then
                POSPASSED.txtpartySearch.Text = txtAliasName.Text.ToString()
                POSPASSED.FillParty(txtAliasName.Text.ToString(), "")
                Hide()
                POSPASSED.txtpartySearch.Focus()
            ElseIf Not subwindowpassed Is Nothing Then
                ' For a calling search window, its search is reset to its current form type and
                ' the alias is put in its search box.
                subwindowpassed.SetFormType("", subwindowpassed.MSearchFormtype, 0, "")
                subwindowpassed.txtSearch.Text = txtAliasName.Text
                subwindowpassed.txtSearch.Focus()
                Hide()
                subwindowpassed.Focus()
            ElseIf Not ControlPassed Is Nothing Then
                ' For a calling list control, the alias is added with LID as its item data and
                ' then selected by LID. The form closes and returns early, skipping the reload
                ' below.
                ControlPassed.AddItem(txtAliasName.Text.ToString(), LID, "", -1)


                ControlPassed.SelectItem(Val(LID))
                If ControlPassed.Enabled = True And ControlPassed.Visible = True Then ControlPassed.Focus()
                Close()
                Exit Sub
            End If

            Me.Cursor = Cursors.Default
            ' With no caller that returns early, a new ledger reloads the form through Loadwindow
            ' for the next entry. An edited ledger closes the form.
            If MblnEditMode = False Then
                Call Loadwindow(False, 0, "")
                If txtName.Enabled = True And txtName.Visible = True Then txtName.Focus()
            Else
                Me.Close()
                Exit Sub
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The wait cursor is reset before the error message, so a failed save leaves the form
            ' usable.
            Me.Cursor = Cursors.Default

            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
