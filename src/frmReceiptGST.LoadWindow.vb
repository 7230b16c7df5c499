' Shows one GST receipt voucher in a form, either loaded from the database for editing or cleared
' for a new entry, and keeps its item grid and totals in step as the user works. LoadWindow reads
' the voucher header into the form's controls, then reads its lines into DGVItem and finishes with
' CALCTOTAL. The grid handlers call CALCTOTAL again after each change. The search handlers filter
' a pick list held in bsdata, and PaymentForICICI can launch an external gateway program for a
' saved voucher. The form shares its state through mblnEditMode, mytrans and lblBalance:
' btnRefresh_Click uses the edit flag and the balance to decide whether a reset is allowed.
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when a new voucher is prepared, or when a header row with InvId equal to refID
    ''' is found and loaded. It returns False when that row is missing or any step throws. The
    ''' voucher type is passed in and kept in module fields for later calls.
    ''' </summary>
    Public Function LoadWindow(ByVal VchType As String, ByVal blnedit As Boolean, Optional ByVal refID As Int64 = -1, Optional ByVal AdnlRefNO As String = "", Optional ByVal blnSupressUserPermission As Boolean = False, Optional ByVal VchtypeID As Long = 1, Optional ByVal ParentVchTypeID As Long = 1, Optional ByVal LedgerID As Integer = -1, Optional ByVal blnNoStartTrans As Boolean = False) As Boolean
        Try
            ' Spaces are removed from the voucher type, so "Cash Receipt" is stored as
            ' "CashReceipt".
            MVchType = Replace(VchType, " ", "")
            MVchTypeID = VchtypeID
            MParentVchTypeID = ParentVchTypeID
            mblnEditMode = blnedit
            mDataField = 0

            If Not blnSupressUserPermission Then

            End If
            mblnNoStartTrans = blnNoStartTrans
            ' False is the default result, so the Exit Function in the not-found branch returns
            ' False.
            LoadWindow = False

            ' Buttons and panels are reset before either branch, so they never carry a state left
            ' over from the previous voucher.
            btnDelete.Enabled = False
            btnCancel.Enabled = False
            panelsearch.Visible = False
            panelPrintSettings.Visible = False

            Dim mysql As New sqlControl
            If blnedit Then
                clearControl()
                mblnEditMode = blnedit
                mytrans.BlnEditMode = True
                btnDelete.Enabled = False
                btnCancel.Enabled = True
                ' The LEFT OUTER JOIN lets the header load even when its LedgerId has no matching
                ' tblLedger row. refID is concatenated into the query as a number.
                mysql.Open("SELECT AdavancedMode,   SalesTaxtype,BlnHold, AccLedgerID, s.DebitCredit,  ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId,s.BankName,s.ChequeNo,s.Status, S.LedgerId, S.Party, S.PartyAddress, S.PartyGSTIN, S.StateID, S.BillType, S.partyCode, S.MobileNo, S.Email, S.Prefix, S.CCID, s.Transtype,  S.InvNo, S.InvDate,ChequeDate, S.BillTime, S.TaxModeID, S.SalesManID, S.GrossAmt,  S.TaxAmt, S.Taxable, S.NonTaxable, S.CGSTTotal, S.SGSTTotal, S.RefNo, S.EffectiveDate, S.IGSTTotal,S.NetAmount, S.UserNarration, S.CashDiscount,  dbo.tblLedger.LName, dbo.tblLedger.LAliasName FROM   " & StrMastertableName & " AS S LEFT OUTER JOIN  dbo.tblLedger ON S.LedgerId = dbo.tblLedger.LID                 WHERE(S.InvId = " & refID & ") ")
                If Not mysql.eof Then
                    LoadWindow = True
                    mblnCancelled = False
                    ' ISNULL in the query maps a missing Cancelled value to 0. A cancelled voucher
                    ' can be deleted but not cancelled again.
                    If Not IsDBNull(mysql.RecordSet("Cancelled")) Then
                        mblnCancelled = mysql.RecordSet("Cancelled")
                        If mblnCancelled Then
                            MsgBox("This is a cancelled voucher.", MsgBoxStyle.Exclamation)
                            btnDelete.Enabled = True
                            btnCancel.Enabled = False
                        End If
                    End If

                    ' A held bill enables both Delete and Cancel.
                    If Val(mysql.RecordSet("BlnHold")) = 1 Then
                        MsgBox("This bill is on HOLD.", MsgBoxStyle.Exclamation)
                        btnDelete.Enabled = True
                        btnCancel.Enabled = True
                    End If

                    txtVchNo.Text = mysql.RecordSet("AutoNum")
                    txtVchNo.Tag = mysql.RecordSet("InvID")

                    txtvchnoPrefix.Text = mysql.RecordSet("Prefix")

                    ' Party code, mobile number and ledger tag are only filled when LedgerID is
                    ' positive. Otherwise those controls keep whatever clearControl left in them.
                    If mysql.RecordSet("LedgerID") > 0 Then
                        txtMobileNo.Tag = mysql.RecordSet("LedgerID")
                        txtpartySearch.Text = mysql.RecordSet("PartyCode")
                        txtMobileNo.Text = mysql.RecordSet("MobileNo")
                    End If

                    mblnCancelled = mysql.RecordSet("Cancelled")

                    dtpVchDate.Value = mysql.RecordSet("InvDate")
                    ' The cheque date is applied only when the stored value parses as a date.
                    ' Otherwise the picker keeps its current value.
                    If IsDate(mysql.RecordSet("ChequeDate")) Then
                        dtpChequedate.Value = Format(CDate(mysql.RecordSet("ChequeDate")), "dd/MMM/yyyy")
                    End If
                    dtpVchTime.Value = mysql.RecordSet("BillTime")
                    cboAdvancedMode.Text = mysql.RecordSet("AdavancedMode")

                    txtGSTNo.Text = mysql.RecordSet("PARTYGSTIN")
                    cmbStateCode.SelectItem(Val(mysql.RecordSet("StateID")))
                    cmbBillType.Text = mysql.RecordSet("BillType")
                    cmbStatus.Text = mysql.RecordSet("Status")
                    txtChequeno.Text = mysql.RecordSet("Chequeno")
                    txtBankName.Text = mysql.RecordSet("BankName")
                    cboDrCr.Text = mysql.RecordSet("DebitCredit")

                    cmbCostCentre.SelectItem(Val(mysql.RecordSet("CCID")))
                    cmbTaxMode.SelectItem(mysql.RecordSet("taxmodeID").ToString)
                    cmbStaff.SelectItem(mysql.RecordSet("SalesmanID").ToString)
                    cmbLedger.SelectItem(mysql.RecordSet("AccLedgerID").ToString)
                    ' When transtype or SalesTaxtype is DBNull, the text defaults to "Inputs" or
                    ' "NONE". Appending "" turns the other values into strings.
                    cboTranstype.Text = IIf(IsDBNull(mysql.RecordSet("transtype")), "Inputs", mysql.RecordSet("transtype") & "")
                    cbotaxType.Text = IIf(IsDBNull(mysql.RecordSet("SalesTaxtype")), "NONE", mysql.RecordSet("SalesTaxtype") & "")

                    txtRefNo.Text = mysql.RecordSet("RefNo")
                    ' EffectiveDate is applied only when the field is not an empty string.
                    If mysql.RecordSet("EffectiveDate") <> "" Then DtpEffectiveDate.Value = mysql.RecordSet("EffectiveDate")

                    ' Totals go into dgv by index: 2–4 take gross, taxable and non-taxable, and
                    ' 6–8 take CGST, SGST and IGST. Each DBNull total becomes "0.00"; index 5 is
                    ' not set here.
                    dgv.SetValue(2, IIf(IsDBNull(mysql.RecordSet("GrossAmt")), "0.00", mysql.RecordSet("GrossAmt")))
                    dgv.SetValue(3, IIf(IsDBNull(mysql.RecordSet("Taxable")), "0.00", mysql.RecordSet("Taxable")))
                    dgv.SetValue(4, IIf(IsDBNull(mysql.RecordSet("NonTaxable")), "0.00", mysql.RecordSet("NonTaxable")))

                    dgv.SetValue(6, IIf(IsDBNull(mysql.RecordSet("CGSTTotal")), "0.00", mysql.RecordSet("CGSTTotal")))
                    dgv.SetValue(7, IIf(IsDBNull(mysql.RecordSet("SGSTTotal")), "0.00", mysql.RecordSet("SGSTTotal")))
                    dgv.SetValue(8, IIf(IsDBNull(mysql.RecordSet("IGSTTotal")), "0.00", mysql.RecordSet("IGSTTotal")))

                    ' The net amount is written at the cLedgerID position of dgv.
                    dgv.SetValue(cLedgerID, IIf(IsDBNull(mysql.RecordSet("NetAmount")), "0.00", mysql.RecordSet("NetAmount")))

                    ' The UTR number is looked up only when the status label reads REGISTERED and
                    ' the parent voucher type id is 8. The lookup uses the InvID stored in
                    ' txtVchNo.Tag above.
                    If lblICICIStatus.Text.ToUpper = "REGISTERED" And mytrans.MParentVchTypeID = 8 Then
                        Dim mysql1 As New sqlControl
                        mysql1.Open("Select UTRNo from tblICICIPayment where INVID=" & Val(txtVchNo.Tag))
                        If Not mysql1.eof Then
                            btntxnNo.Text = mysql1.RecordSet("UTRNO")
                        End If
                    End If
                    txtNarration.Text = mysql.RecordSet("UserNarration")
                    ' lblBalance takes the net amount. btnRefresh_Click refuses to reset while
                    ' this value is non-zero.
                    lblBalance.Text = mysql.RecordSet("NetAmount")
                    mysql = Nothing
                    ' A fresh sqlControl is created for the item query, so the header recordset is
                    ' not reused.
                    mysql = New sqlControl

                    ' Lines come back in slno order, so grid rows follow the stored serial
                    ' numbers. The inner join drops any line whose LID has no ledger row.
                    mysql.Open("Select InvID,i.LedgerName," & _
                               "i.LedgerCode,SlNo,S.Qty,Amount,ITaxableAmount,TaxPer,TaxAmount,s.IGSTTaxPer,s.SGSTTaxPer," & _
                               "s.CGSTTaxPer,IGSTTaxAmt,SGSTTaxAmt,CGSTTaxAmt,INetAmount,s.LID from tblAccVoucherItem as " & _
                               " s inner join tblledger i on s.LID=i.LID where InvID=" & refID & " order by slno")
                    With DGVItem
                        DGVItem.Rows.Clear()

                        ' Each record appends a row and fills it through RowCount - 1. The Tags on
                        ' the ledger code and name cells hold the LID, and the Tags on the CGST,
                        ' SGST and IGST cells hold that line's tax percentages. Every number is
                        ' formatted to DCSApp.Gdecimal places.
                        While Not mysql.eof
                            .Rows.Add()
                            .Item(CSlNo, .RowCount - 1).Value = mysql.RecordSet("SlNo")
                            .Item(CLedgerCode, .RowCount - 1).Value = mysql.RecordSet("LedgerCode")
                            .Item(CLedgerCode, .RowCount - 1).Tag = mysql.RecordSet("LID")
                            .Item(CLedgerName, .RowCount - 1).Value = mysql.RecordSet("LedgerName")
                            .Item(CLedgerName, .RowCount - 1).Tag = mysql.RecordSet("LID")
                            .Item(CQty, .RowCount - 1).Value = FormatAmt(Val(mysql.RecordSet("Qty")), DCSApp.Gdecimal)
                            .Item(CQty, .RowCount - 1).Tag = FormatAmt(Val(mysql.RecordSet("Qty")), DCSApp.Gdecimal)
                            .Item(cAmount, .RowCount - 1).Value = FormatAmt(Val(mysql.RecordSet("Amount")), DCSApp.Gdecimal)
                            .Item(ctaxable, .RowCount - 1).Value = FormatAmt(Val(mysql.RecordSet("ITaxableAmount")), DCSApp.Gdecimal)
                            .Item(ctaxPer, .RowCount - 1).Value = FormatAmt(Val(mysql.RecordSet("TaxPer")), DCSApp.Gdecimal)
                            .Item(ctax, .RowCount - 1).Value = FormatAmt(Val(mysql.RecordSet("TaxAmount")), DCSApp.Gdecimal)
                            .Item(cCGST, .RowCount - 1).Value = FormatAmt(Val(mysql.RecordSet("CGSTTaxAmt")), DCSApp.Gdecimal)
                            .Item(cSGST, .RowCount - 1).Value = FormatAmt(Val(mysql.RecordSet("SGSTTaxAmt")), DCSApp.Gdecimal)
                            .Item(cIGST, .RowCount - 1).Value = FormatAmt(Val(mysql.RecordSet("IGSTTaxAmt")), DCSApp.Gdecimal)
                            .Item(cCGST, .RowCount - 1).Tag = FormatAmt(Val(mysql.RecordSet("CGSTTaxPer")), DCSApp.Gdecimal)
                            .Item(cSGST, .RowCount - 1).Tag = FormatAmt(Val(mysql.RecordSet("SGSTTaxPer")), DCSApp.Gdecimal)
                            .Item(cIGST, .RowCount - 1).Tag = FormatAmt(Val(mysql.RecordSet("IGSTTaxper")), DCSApp.Gdecimal)
                            .Item(cNetAmount, .RowCount - 1).Value = FormatAmt(Val(mysql.RecordSet("INetAmount")), DCSApp.Gdecimal)
                            .Item(cLedgerID, .RowCount - 1).Value = mysql.RecordSet("LID")
                            mysql.MoveNext()
                        End While

                        ' A trailing blank row is added after the items. DGVItem_CellClick ignores
                        ' this last row by its Rows.Count - 2 check.
                        .Rows.Add()
                    End With

                    btnDelete.Enabled = True
                    btnPrint.Enabled = True
                Else
                    MsgBox("Specified SalesDetails Could not be Opened.", MsgBoxStyle.Information)
                    Exit Function
                End If
                If txtVchNo.Enabled And txtVchNo.Visible Then txtVchNo.Focus()
                ' Totals are recomputed from the loaded grid rows, not taken only from the stored
                ' header values.
                CALCTOTAL()
            Else
                ' In new mode the form is only cleared, and the load always counts as successful.
                LoadWindow = True
                clearControl()
                mytrans.BlnEditMode = False
            End If
            mysql = Nothing
        Catch ex As Exception
            ' Controls filled before the failure keep their values; only the result is set to
            ' False.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Information)
            LoadWindow = False
        End Try

    End Function
    ''' <summary>
    ''' A reset is allowed only in new mode with a zero balance. Val("0.00") is 0, so the reset
    ''' proceeds, while Val("150") blocks it and shows a tray notice. SetWindow runs before
    ''' clearControl and BindSubwindow. On Error Resume Next lets later steps run even if an earlier
    ''' one fails.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        On Error Resume Next
        If mblnEditMode = False And Val(lblBalance.Text) = 0 Then
            SetWindow(mytrans.MVchTypeID)
            clearControl()
            BindSubwindow()
        Else
            NotifyIcon("Refresh", "you are in edit mode or middle  of a transaction. please use Refresh in new mode only", 5000)
        End If
        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Colours are applied once the window handle exists. Custom colours are read as colour names
    ''' from mytrans through Color.FromName, so each setting must be a known colour name to take
    ''' effect.
    ''' </summary>
    Private Sub frmreceipt_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated

        On Error Resume Next
        Dim mWS As New WindowStyles
        mWS.changewindowColor(Me, tlbgrid)

        panelPrintSettings.Visible = False

        ' Header cell colours only show once EnableHeadersVisualStyles is False, so this must
        ' precede the header styling below.
        DGVItem.EnableHeadersVisualStyles = False
        If mytrans.BlnEnableCustomFormColor Then
            With mytrans
                Me.BackColor = Color.FromName(mytrans.WindowBackColor)
                tlbgrid.BackColor = Color.FromName(mytrans.ContrastBackColor)
                tlbgrid.ForeColor = Color.FromName(mytrans.GridFontColor)

                For Each f In DGVItem.Columns
                    f.HeaderCell.Style.BackColor = Color.FromName(.GridHeaderColor)
                    f.HeaderCell.Style.ForeColor = Color.FromName(.GridHeaderFont)
                Next

                DGVItem.DefaultCellStyle.SelectionBackColor = Color.FromName(.GridselectedRow)
                DGVItem.DefaultCellStyle.SelectionForeColor = Color.FromName(.GridFontColor)
                DGVItem.RowsDefaultCellStyle.BackColor = Color.FromName(.GridColor)
                DGVItem.RowsDefaultCellStyle.ForeColor = Color.FromName(.GridFontColor)
                DGVItem.AlternatingRowsDefaultCellStyle.BackColor = Color.FromName(.GridAlternatCellColor)

                DGVItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromName(.GridHeaderFont)
                DGVItem.ColumnHeadersDefaultCellStyle.BackColor = Color.FromName(.GridHeaderColor)
                DGVItem.BackgroundColor = Color.FromName(.GridBackColor)
                DGVItem.GridColor = Color.FromName(.GridCellColor)
            End With
        Else

        End If

        DGVItem.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ' Users cannot add rows themselves, so the trailing blank row always comes from code, as
        ' in LoadWindow and AddRow.
        DGVItem.AllowUserToAddRows = False
        ' The sub window position is reset to 100,100 each time the form's handle is created.
        My.Settings.SubWindowleft = 100
        My.Settings.SubWindowTop = 100


    End Sub

    ''' <summary>
    ''' Returns True only after launching the gateway for the first view row whose accountGroupID is
    ''' 10 or 11 and whose ICICIAccNo and BankAccountNo are both present and non-empty. It returns
    ''' False when the status is not REGISTERED, no row qualifies, or anything throws.
    ''' </summary>
    Private Function PaymentForICICI(ByVal InvID As Int64) As Boolean

        Try
            If lblICICIStatus.Text.ToUpper = "REGISTERED".ToUpper Then

                Dim argres As New sqlControl
                argres.Open(" select * from  vwPaymentForICICI where InvID=" & InvID)
                While Not argres.eof

                    Select Case Val(argres.RecordSet("accountGroupID"))
                        Case 10, 11
                            If Not IsDBNull(argres.RecordSet("ICICIAccNo")) Then
                                If argres.RecordSet("ICICIAccNo") <> "" Then
                                    If Not IsDBNull(argres.RecordSet("BankAccountNo")) Then
                                        If argres.RecordSet("BankAccountNo") <> "" Then
                                            ' The arguments are joined by "æ" in this order:
                                            ' server name, company code, the literal TRANSACTION,
                                            ' voucher type id, the voucher id from txtVchNo.Tag,
                                            ' the row's LID, and the ICICI account number. Shell
                                            ' does not wait for the program to exit by default.
                                            Shell(Application.StartupPath & "\" & "ICICIGATEWAY.EXE " & DCSApp.SqlServerName & "æ" & DCSApp.CompanyCode & "æ" & "TRANSACTIONæ" & mytrans.MVchTypeID & "æ" & Val(txtVchNo.Tag) & "æ" & argres.RecordSet("LID") & "æ" & argres.RecordSet("ICICIAccNo"), AppWinStyle.NormalFocus)
                                            NotifyIcon("ICICI Connect Activated", "Software detected this transaction is eligible for ICICI connect payment gateway", 5000)
                                            Return True
                                        End If
                                    End If
                                End If
                            End If
                        Case Else
                    End Select
                    argres.MoveNext()
                End While
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus

    End Sub
    ''' <summary>
    ''' An empty search string resets the filter so every row matches, without showing the panel.
    ''' Search type 0 matches the text anywhere in the ANYWHERE column. Any other type matches it as
    ''' a prefix of the column named by cboSearchType.Text.
    ''' </summary>
    Private Sub ShowSubWindow(ByVal SearchString As String)

        If dgvSubMenu.Columns.Count > 2 Then dgvSubMenu.Columns(0).Visible = False
        Try
            If SearchString = "" Then bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
            If SearchString <> "" Then

                Dim StrOrderBy As String = "", strWhere As String = ""

                If cboSearchType.SelectedIndex = 0 Then
                    ' Single quotes are doubled to keep the filter expression valid, so O'Neil
                    ' becomes O''Neil.
                    bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", SearchString.ToString.Replace("'", "''")))
                Else
                    bsdata.Filter(String.Format(cboSearchType.Text & "  like  '{0}%' ", SearchString.ToString.Replace("'", "''")))
                End If

                panelsearch.BringToFront()
                panelsearch.Visible = True
                dgvSubMenu.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                ' When nothing is selected, the first match is selected. When the filter matches
                ' no rows, it is reset to show all rows and the panel stays visible.
                If dgvSubMenu.SelectedRows.Count = 0 Then
                    If dgvSubMenu.Rows.Count > 0 Then
                        dgvSubMenu.Rows(0).Selected = True
                    Else
                        bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
                        panelsearch.Visible = True

                    End If
                End If
                dgvSubMenu.Visible = True
                ' Column 0 is hidden only when the pick list has more than two columns.
                If dgvSubMenu.Columns.Count > 2 Then dgvSubMenu.Columns(0).Visible = False
            Else

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

        Dim txt As TextBox = CType(sender, TextBox)

        ' Mode 0 refreshes the pick list on every keystroke, and modes 1 and 2 refresh it only
        ' while it is already visible. Other modes never refresh it here.
        If mytrans.IntSmartSearchBehavourMode = 0 Then  ' automatic
            ShowSubWindow(txt.Text)
        ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
            If dgvSubMenu.Visible Then
                ShowSubWindow(txt.Text) ' automatic
            End If
        End If


        Try
            ' Clearing the search text also clears the current item entry and reinitialises the
            ' small grid, so no stale ledger tag is left for the next fill.
            If txtSearch.Text.Length = 0 Then
                InitSmallGrid()
                txtLedgerName.Text = ""
                lblQoh.Text = 0

                txtSearch.Text = ""
                txtLedgerName.Tag = ""
                txtSearch.Tag = ""
                txtNetAmount.Text = ""
                txtAmount.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
    Private Sub txtAmount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        Try
            ' Enter calls btnFill_Click in both branches, so the intEnterKeyBehavourMode value
            ' does not change what happens.
            If e.KeyCode = Keys.Return Then
                If mytrans.intEnterKeyBehavourMode = 6 Then
                    btnFill_Click(sender, e)

                Else 'just fill
                    btnFill_Click(sender, e)
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub txtAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged
        On Error Resume Next
        ' The item amount is recomputed on every keystroke. On Error Resume Next keeps partly
        ' typed input from raising errors.
        calcItemAmount()

    End Sub


    Private Sub DGVItem_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellValidated
        On Error Resume Next
        ' Totals are recomputed after any cell passes validation.
        CALCTOTAL()
    End Sub

    Private Sub DGVItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVItem.KeyDown
        ' The queued arrow keys run after the grid handles the key: IMENonconvert sends up then
        ' right, and Return sends up then left.
        If e.KeyCode = Keys.IMENonconvert Then
            SendKeys.Send("{up}")
            SendKeys.Send("{right}")
        ElseIf e.KeyCode = Keys.Return Then
            SendKeys.Send("{up}")
            SendKeys.Send("{left}")
        End If
    End Sub

    Private Sub DGVItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellClick

        Try
            ' Clicks on the trailing blank row are ignored. With three items plus the blank row,
            ' Rows.Count is 4, so a click on row 3 exits because 3 > 2.
            If Val(DGVItem.Rows.Count - 2) < e.RowIndex Then
                Exit Sub
            End If

            Dim c As String = ""
            If Not IsDBNull(DGVItem.CurrentCell.Value) Then
                c = DGVItem.CurrentCell.Value
            Else
                ' A DBNull cell is set to 0 and c stays empty, so neither action below runs.
                DGVItem.CurrentCell.Value = 0
            End If

            ' A cell reading "Delete" removes its row. A cell reading "Edit" copies the row into
            ' the entry fields and its tax percent into cell (1,3) of dgvItemMaster, then totals
            ' are recomputed.
            If c = "Delete" Then
                DGVItem.Rows.RemoveAt(e.RowIndex)
                CALCTOTAL()

            ElseIf c = "Edit" Then

                txtLedgerName.Text = DGVItem.Item(CLedgerName, e.RowIndex).Value.ToString
                txtQty.Text = DGVItem.Item(CQty, e.RowIndex).Value.ToString
                txtAmount.Text = DGVItem.Item(cAmount, e.RowIndex).Value.ToString

                txtNetAmount.Text = DGVItem.Item(cNetAmount, e.RowIndex).Value.ToString
                txtNetAmount.Text = DGVItem.Item(cNetAmount, e.RowIndex).Value.ToString
                dgvItemMaster.Item(1, 3).Value = DGVItem.Item(ctaxPer, e.RowIndex).Value.ToString
                CALCTOTAL()

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' The new row takes its cells from DGVItem's columns, and every value and tag starts as an
    ''' empty string rather than Nothing.
    ''' </summary>
    Private Sub AddRow()
        On Error Resume Next
        Dim dr As New DataGridViewRow
        dr.CreateCells(DGVItem)
        For z As Integer = 0 To dr.Cells.Count - 1
            dr.Cells(z).Value = ""
            dr.Cells(z).Tag = ""
        Next
        DGVItem.Rows.Add(dr)

    End Sub

End Class
