Option Explicit On
Imports ZensaNo.DataManager
Imports System.Data.SqlClient
Imports ZensaNo.mdlMain
Imports System.Net.Mail
Imports Tulpep.NotificationWindow
Imports DCSCustomControls
Imports ZensaNo.mytrans
Imports System.Web.Script.Serialization
Imports PdfSharp.Pdf
Imports PdfSharp
Imports PdfSharp.Drawing
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.DriveService
Imports Google.Apis.Services
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Upload
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts only the direct children of parentControl whose type is T and whose Visible property
    ''' is true. The Visible property is looked up once on T by reflection and then read from each
    ''' child. T must have a public Visible property, or the lookup gives Nothing and the call
    ''' fails.
    ''' </summary>
    Private Function CountVisibleChildControls(Of T)(parentControl As Control) As Integer
        Dim ControlType = GetType(T)
        Dim VisibleProperty = ControlType.GetProperty("Visible")
        Return parentControl.Controls.OfType(Of T)().Where(Function(c) VisibleProperty.GetValue(c, Nothing)).Count()
    End Function
    Private Sub FILLGRIDSIZE()
        Try
            Dim I As Integer
            If mytrans.StrColWidth Is Nothing Then Exit Sub
            For I = 1 To mytrans.StrColWidth.Length - 1
                ' If the array has more entries than dgvItem has columns, the indexer throws at
                ' the first extra entry. The Catch then shows the message, and the loop does not
                ' go on.
                If Val(mytrans.StrColWidth(I)) = 0 Then
                    dgvItem.Columns(I).Visible = False
                Else
                    dgvItem.Columns(I).Width = Val(mytrans.StrColWidth(I))
                    dgvItem.Columns(I).Visible = True
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the suggest lists for the two search boxes. Item codes from sp_read go to txtSearch,
    ''' and ledger alias names from sp_readledger go to txtpartySearch. Suggest mode shows a
    ''' drop-down of matches without completing the text in the box.
    ''' </summary>
    Private Sub bind()
        Dim dt As DataTable
        dt = rs.readbind("sp_read")

        Dim col As New AutoCompleteStringCollection()
        For i = 0 To dt.Rows.Count - 1
            col.Add(dt.Rows(i)("ItemCode").ToString())


        Next
        txtSearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtSearch.AutoCompleteCustomSource = col
        txtSearch.AutoCompleteMode = AutoCompleteMode.Suggest

        Dim dtledger As DataTable
        dtledger = rs.readbind("sp_readledger")

        Dim colledger As New AutoCompleteStringCollection()
        For i = 0 To dtledger.Rows.Count - 1
            colledger.Add(dtledger.Rows(i)("LaliasName").ToString())


        Next
        txtpartySearch.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtpartySearch.AutoCompleteCustomSource = colledger
        txtpartySearch.AutoCompleteMode = AutoCompleteMode.Suggest

    End Sub
    ''' <summary>
    ''' Builds dgvItemMaster as a list of field names, one per row. Column 0 shows the label and the
    ''' hidden column 1 holds the value. Row positions matter, because rows are later hidden by
    ''' index.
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
            dgvItemMaster.Rows.Add("AgentCommPer")
            dgvItemMaster.Rows.Add("CoolieAmt")
            dgvItemMaster.Rows.Add("FloodCessAmt")
            dgvItemMaster.Rows.Add("CategoryID")
            ' These indexes point at CRate (9), PRate (10), UNITID (11) and CategoryID (17),
            ' counted from ItemName at 0. Inserting or removing a row above them shifts them, so
            ' these lines must be updated too.
            dgvItemMaster.Rows(11).Visible = False
            dgvItemMaster.Rows(10).Visible = False
            dgvItemMaster.Rows(9).Visible = False
            dgvItemMaster.Rows(17).Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the window to a blank new voucher. It clears the entry fields and the grid, and
    ''' restores each combo from the mytrans defaults and lock flags. It then fetches the next
    ''' voucher number through fillVchNo and moves the focus to the configured start field.
    ''' CALCTOTAL runs last so the totals match the empty grid.
    ''' </summary>
    Private Sub clearControl()
        BlnHeldBillForSave = False
        SaveCount = 0
        If Not objStreamWriter Is Nothing Then objStreamWriter.Close()
        If mytrans.blnShowSecondScreen = True Then ShowSecondScreen("OPEN")

        mConvertionTYpe = ""
        StrLastAddeddItemForPOleDisplay = ""
        txtSearchReturn.Text = ""
        lblReturnBillDetails.Text = ""
        lblReturnBillDetails.Tag = ""
        lblReturnAmount.Text = ""
        lblReturnDetails.Text = ""
        txtGiftVoucherNo.Text = ""
        txtGvDiscount.Text = ""
        hideallpanels()
        ' Numberingmode 0 or less locks the voucher number and prefix. Modes 1 and 2 let the user
        ' edit them. fillVchNo repeats the same rule.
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
        ' Hold is set to "Hold" by btnHold_Click just before a save, and is cleared here so the
        ' next voucher starts un-held.
        Hold = ""
        dgvItem.Rows.Clear()
        txtSearch.Text = ""
        lblGross.Text = "0.00"
        lbltaxable.Text = "0.00"
        lbltax.Text = "0.00"
        lblNet.Text = "0.00"
        txtpartyName.Tag = 0
        txtCashDiscount.Text = ""
        txtDiscper.Text = ""
        txtDiscAmount.Text = ""
        txtRefNo.Text = ""
        txtFree.Text = ""
        txtGSTNo.Text = ""
        txtItemDiscPer.Text = ""
        txtItemName.Text = ""
        txtMobileNo.Text = ""
        txtNarration.Text = ""
        txtNetAmount.Text = ""
        txtOtherExpense.Text = ""
        txtpartyAddress.Text = ""
        txtpartyName.Text = ""
        txtpartySearch.Text = ""
        TXTqTY.Text = 1
        txtRate.Text = ""
        txtVchNo.Text = ""
        ' A new voucher's first row starts with an inclusive rate of "00.00".
        dgv.SetValue(cRateinclusive, "00.00")
        txtVchNo.Tag = 0

        txtSerialNo.Text = ""
        lblBalance.Text = ""

        txtVchNo.Text = ""
        lblCustomerPoints.Tag = ""
        lblCustomerPoints.Text = ""
        lblSelectedVChIDS.Text = ""
        txtRoundOff.Text = 0
        ' A negative default is reset to 0 and written back into mytrans, so the corrected value
        ' stays for later clears. The price list is the one exception: it falls back to 1.
        If mytrans.DEFSALESMANID < 0 Then mytrans.DEFSALESMANID = 0
        cmbStaff.SelectItem(mytrans.DEFSALESMANID)
        If mytrans.intDEFMOPID < 0 Then mytrans.intDEFMOPID = 0
        cmbMOP.SelectedIndex = mytrans.intDEFMOPID
        SetMOPToButton(cmbMOP.Text)
        flpMOP.Visible = Not mytrans.BLNLOCKMOP
        ' When the payment mode is locked, the third row of mainPanel is collapsed to zero height.
        If mytrans.BLNLOCKMOP = True Then mainPanel.RowStyles(2).Height = 0
        cmbTaxMode.SelectItem(mytrans.intDEFTAXMODEID)
        If mytrans.intDEFAGENTID < 0 Then mytrans.intDEFAGENTID = 0
        cmbagent.SelectItem(mytrans.intDEFAGENTID)
        If mytrans.intDEFPRICELISTID < 0 Then
            mytrans.intDEFPRICELISTID = 1
        End If

        cmbPriceList.SelectItem(mytrans.intDEFPRICELISTID)

        cmbBillType.SelectedIndex = 0
        cmbStaff.Enabled = Not mytrans.BLNLOCKSALESMAN
        cmbMOP.Enabled = Not mytrans.BLNLOCKMOP
        cmbTaxMode.Enabled = Not mytrans.BLNLOCKTAXMODE
        cmbagent.Enabled = Not mytrans.BLNLOCKAGENT
        cmbPriceList.Enabled = Not mytrans.BLNLOCKPRICELIST
        cmbPrintScheme1.SelectItem(mytrans.IntPRINTSCHID)
        cmbPrintScheme1.Enabled = Not mytrans.BLNLOCKPRINT
        cmbPrintScheme1.SelectItem(mytrans.IntPRINTSCHID)
        cmbPrintScheme2.Enabled = Not mytrans.BLNLOCKPRINT2
        ' Sets the search date range to the 30 days before the application date. For example, an
        ' app date of 31 March gives 1 March to 31 March. Each date is formatted as a string and
        ' converted back, which drops the time part.
        dtpFromDate.Value = Format(DateAdd(DateInterval.Day, -30, DCSApp.AppDate), "dd/MMM/yyyy")
        dtptodate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
        ' Only one bill discount field can be typed in. A nonzero BlnBillDiscAmtEntry means the
        ' amount is entered; otherwise the percentage is.
        If mytrans.BlnBillDiscAmtEntry <> 0 Then
            txtDiscAmount.Enabled = True
            txtDiscper.Enabled = False
        Else
            txtDiscAmount.Enabled = False
            txtDiscper.Enabled = True
        End If

        MyOfferDetails.TargetPoints = 0
        MyOfferDetails.DiscountAmount = 0
        MyOfferDetails.WhatToDoOntarget = 0
        MyOfferDetails.OfferName = ""
        MyOfferDetails.OfferStartDate = dtpVchDate.Value
        MyOfferDetails.OfferEndDate = dtpVchDate.Value
        MyOfferDetails.GiftVoucherName = ""
        MyOfferDetails.GiftWhenBillAmtGreater = 0
        MyOfferDetails.GiftVchAmt = 0
        MyOfferDetails.OfferID = 0
        MyOfferDetails.OfferGiftID = 0
        MyOfferDetails.EligibilityBillAmount = 0
        MyOfferDetails.GiftDescription = ""
        MyOfferDetails.CustomerPoints = 0
        cmbCostCentre.SelectedIndex = 0
        cmbStateCode.SelectItem(DCSApp.stateID)
        ' After Rows.Clear, setting RowCount to 1 leaves one empty row ready for the first item.
        dgvItem.RowCount = 1
        fillVchNo()
        btnBatchCode.Checked = True
        ' IntdefaultFocusColumnID picks where typing starts: 1 is the voucher date, 2 is the party
        ' search and 3 is the item search. Each choice is focused only if that control is enabled
        ' and visible, and any other value moves no focus.
        If mytrans.IntdefaultFocusColumnID = 1 Then
            If dtpVchDate.Enabled = True And dtpVchDate.Visible = True Then dtpVchDate.Focus()
        ElseIf mytrans.IntdefaultFocusColumnID = 2 Then
            If txtpartySearch.Enabled = True And txtpartySearch.Visible = True Then txtpartySearch.Focus()
            btnParty.Checked = True
        ElseIf mytrans.IntdefaultFocusColumnID = 3 Then
            If txtSearch.Enabled = True And txtSearch.Visible = True Then txtSearch.Focus()
            btnBatchCode.Checked = True
        End If

        ' The voucher time is the application date plus the current hour and minute. For example,
        ' 9:05 becomes "...,9:5", without zero padding.
        dtpVchTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString
        dtpVchDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
        btnBatchCode.Checked = True
        CALCTOTAL()
    End Sub
    ''' <summary>
    ''' Puts a voucher number and prefix into the header. In modes 0 and 1 the number comes from
    ''' GetMaxID on AutoNum, limited to this voucher type. In mode 2 the text is left as it was, and
    ''' clearControl has already emptied it.
    ''' </summary>
    Private Sub fillVchNo()
        Try

            ' Without a master table name there is nothing to query, so the number is left unset.
            If StrMastertableName = "" Then Exit Sub

            If mytrans.Numberingmode <= 1 Then
                ' With blnoptimiseforheavyDB set, no query runs and "?" is shown in place of the
                ' number.
                If DCSApp.blnoptimiseforheavyDB = True Then
                    txtVchNo.Text = "?"
                Else

                    ' AutoNum values at or above 99999999999999 are left out of the maximum.
                    txtVchNo.Text = GetMaxID(StrMastertableName, "AutoNum", " VchTypeID=" & mytrans.MVchTypeID & " and AutoNum <99999999999999 ")
                End If
            End If
            If Val(txtVchNo.Text) = 1 Then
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
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the settings for the current voucher type through LoadForm, with a wait cursor shown
    ''' while it loads.
    ''' </summary>
    Private Sub btnsettings_Click(sender As System.Object, e As System.EventArgs) Handles btnsettings.Click
        Me.Cursor = Cursors.WaitCursor
        LoadForm("VCHTYPE", True, mytrans.MVchTypeID, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A row counts as a new, unsaved item when its item code Tag is above 0 and its
            ' COldItem value is 0. Any such row stops the search. If this check throws, the error
            ' is ignored and the search still opens.
            If mytrans.blnDontCloseSalesWithItems = True Then
                Dim I As Integer
                For I = 0 To dgvItem.RowCount - 1
                    If Val(dgvItem(CItemCode, I).Tag) > 0 And Val(dgvItem(COldItem, I).Value) = 0 Then
                        MsgBox("You are not able to change the transaction. Permission denied to search without saving new items", MsgBoxStyle.Critical)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        ' When blnSearchButtonDisplayTodaysEntryOnly is set, the search is limited to invoices
        ' dated on the application date and made at this counter.
        ShowSearch(Me, "", mytrans.MVchType, mytrans.MVchTypeID, "", IIf(mytrans.blnSearchButtonDisplayTodaysEntryOnly = True, " and InvDate='" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "' and counterID=" & DCSApp.CounterID, ""), Date.MinValue, Date.MinValue)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub txtDiscAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscAmount.KeyDown
    End Sub
    ''' <summary>
    ''' Totals are recalculated only while the user is typing in this box. Text set in code, such as
    ''' by clearControl, does not trigger CALCTOTAL. If ActiveControl is Nothing, reading Name
    ''' raises an error. Under On Error Resume Next, execution then goes on to CALCTOTAL.
    ''' </summary>
    Private Sub txtDiscAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAmount.TextChanged
        On Error Resume Next
        If Me.ActiveControl().Name <> txtDiscAmount.Name Then Exit Sub
        CALCTOTAL()
    End Sub
    Private Sub txtRoundOff_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        On Error Resume Next
        If Me.ActiveControl().Name <> txtRoundOff.Name Then Exit Sub
        CALCTOTAL()
    End Sub
    Private Sub txtOtherExpense_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherExpense.TextChanged
        On Error Resume Next
        If Me.ActiveControl().Name <> txtOtherExpense.Name Then Exit Sub
        CALCTOTAL()
    End Sub
    Private Sub txtCashDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCashDiscount.TextChanged
        On Error Resume Next
        If Me.ActiveControl().Name <> txtCashDiscount.Name Then Exit Sub
        CALCTOTAL()
    End Sub
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Me.Cursor = Cursors.WaitCursor
        UPDOWNINVOICES(False)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Moves to the saved invoice before or after the current one, ordered by AutoNum within this
    ''' voucher type. It first applies the same unsaved-item guard as the search button, then asks
    ''' before it discards a new voucher that has a balance. It then loads the target with
    ''' LoadWindow.
    ''' </summary>
    Private Sub UPDOWNINVOICES(ByVal BLNUP As Boolean)
        Try
            If mytrans.blnDontCloseSalesWithItems = True Then
                Dim I As Integer
                For I = 0 To dgvItem.RowCount - 1
                    If Val(dgvItem(CItemCode, I).Tag) > 0 And Val(dgvItem(COldItem, I).Value) = 0 Then
                        MsgBox("You are not able to change the transaction. Permission denied to close the window without saving new items.", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                Next
            End If
            ' The confirmation defaults to No, so pressing Enter keeps the unsaved voucher.
            If mytrans.BlnEditMode = False And Val(lblBalance.Text) <> 0 Then
                If MsgBox("An unsaved voucher is pending. invoice navigation will clear the unsaved voucher. Do you want to proceed any way", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            End If
            Dim MyCLS As New sqlControl
            Dim voucherID As Long
            Dim AutoNum As Long
            voucherID = Val(txtVchNo.Tag)
            ' A new voucher has no InvID in its Tag. The invoice with the highest InvID of this
            ' type is used as the starting point, and its AutoNum then drives the ordering.
            If voucherID = 0 Then voucherID = GetMaxID(StrMastertableName, "InvID", " vchtypeID=" & mytrans.MVchTypeID)
            AutoNum = Val(GetTableValue(StrMastertableName, "AutoNUm", "where INvID=" & voucherID))
            ' Worked example with AutoNums 5, 6 and 7 and the current one at 6: Next loads 7 and
            ' Previous loads 5. From 7, Next finds nothing and opens a blank new voucher. From 5,
            ' Previous wraps round to 7.
            If BLNUP = True Then
                MyCLS.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm>" & AutoNum & " order by AutoNUm asc ")
            Else
                MyCLS.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm< " & AutoNum & " order by AutoNUm desc")

                If MyCLS.eof Then
                    MyCLS.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " order by AutoNUm Desc ")
                End If
            End If
            ' A found row opens that invoice in edit mode. No row, which happens only at the end
            ' of Next or when the type has no invoices, opens a new voucher instead.
            If Not MyCLS.eof Then
                LoadWindow(mytrans.MVchType, True, MyCLS("InvID"), "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            Else
                LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.Cursor = Cursors.WaitCursor
        UPDOWNINVOICES(True)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub dgvItemMaster_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemMaster.CellContentClick
        Dim eventText As String
        eventText = e.ToString
        Exit Sub
    End Sub
    Private Sub txtDiscper_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscper.TextChanged
        On Error Resume Next
        If Me.ActiveControl().Name <> txtDiscper.Name Then Exit Sub
        ' A percentage above 100 is replaced with 100. Setting the text raises TextChanged again,
        ' and that second call also runs CALCTOTAL.
        If Val(txtDiscper.Text) > 100 Then txtDiscper.Text = 100
        CALCTOTAL()
    End Sub
    Private Sub txtMobileNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txtMobileNo.GotFocus
        textboxgotfocus(txtMobileNo)
    End Sub
    ''' <summary>
    ''' Enter looks up the party by mobile number through FillParty, and the result of that lookup
    ''' is not used. Focus then moves to the item search, and the on-screen keyboard is hidden. The
    ''' Down key reloads every ledger's mobile number from sp_readledger into this box's suggest
    ''' list each time it is pressed.
    ''' </summary>
    Private Sub txtMobileNo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtMobileNo.KeyDown
        If e.KeyCode = Keys.Enter Then

            If FillParty("", txtMobileNo.Text.ToString) = True Then

            End If
            txtSearch.Focus()
            hideOSK()
        ElseIf e.KeyCode = Keys.Down Then
            Dim dt As DataTable
            dt = rs.readbind("sp_readledger")

            Dim col As New AutoCompleteStringCollection()
            For i = 0 To dt.Rows.Count - 1
                col.Add(dt.Rows(i)("MobileNo").ToString())


            Next
            txtMobileNo.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtMobileNo.AutoCompleteCustomSource = col
            txtMobileNo.AutoCompleteMode = AutoCompleteMode.Suggest
        End If
    End Sub
    Private Sub txtMobileNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txtMobileNo.LostFocus
        textboxlostfocus(txtMobileNo)
    End Sub
    Private Sub txtMobileNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
              Handles txtMobileNo.TextChanged


    End Sub
    ''' <summary>
    ''' Opens the selected customer's ledger for editing, using the ledger ID held in
    ''' txtpartyName.Tag. It needs a party name to be filled in first.
    ''' </summary>
    Private Sub btnPartyEdit_Click(sender As Object, e As EventArgs) Handles btnPartyEdit.Click
        Try
            If txtpartyName.Text <> "" Then
                Dim LedID As Integer = Val(txtpartyName.Tag)

                Dim frmLedger = New frmLedger()

                frmLedger.MdiParent = frmMDIParent
                ' The ledger form is shown inside the main MDI window before it loads the record.
                frmLedger.Show()

                ' The third argument sets the ledger to open as a customer.
                frmLedger.Loadwindow(True, LedID, "Customer")
                frmLedger.Show()

                Dim winstyle As New mdlMain.WindowStyles
                winstyle.changewindowColor(frmLedger)

                frmLedger.Focus()
            Else
                MsgBox("Select ParyName And Edit", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try


    End Sub

    ''' <summary>
    ''' With a positive balance, the current bill is saved as a held bill. The Hold flag is set
    ''' before btnSave_Click is called. The notice appears only when the bill was new rather than
    ''' edited. With no balance, the list of held bills for this voucher type is shown instead.
    ''' </summary>
    Private Sub btnHold_Click(sender As Object, e As EventArgs) Handles btnHold.Click
        Me.Cursor = Cursors.WaitCursor

        If Val(lblBalance.Text) > 0 Then
            Hold = "Hold"
            btnSave_Click(sender, e)
            If mytrans.BlnEditMode = False Then NotifyIcon("Bill HOLD", "This Bill Put on HOLD. Invoice Number assigned.Click HOLD button when window is in new mode (Zero amount) ", 5000)
        Else

            panelHold.Visible = True
            panelHold.BringToFront()
            panelHold.BackColor = My.Settings.MyContrastColor
            ' The panel is centred across the form and made 75 less than the form's height. The
            ' top formula then always works out to 0. For example, a form 800 high gives a panel
            ' 725 high at top 0.
            panelHold.Left = (Me.Width - panelHold.Width) / 2
            panelHold.Height = Me.Height - 75
            panelHold.Top = (Me.Height - 75 - panelHold.Height) / 2
            ' The current voucher type is added and selected before BtnHoldShow_Click runs.
            cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, "", -1)
            cmbVchtype.SelectedIndex = 0
            BtnHoldShow_Click(sender, e)
        End If
        Me.Cursor = Cursors.Default

    End Sub


End Class
