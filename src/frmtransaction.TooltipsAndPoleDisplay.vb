' Adds the transaction form's secondary behaviour: hover tooltips for toolbar buttons, a
' duplicate-number check on voucher entry, quick customer creation from the party fields, an
' extra-charges panel, and serial-port handling for a customer pole display and a weighing
' machine. The weighing machine path is split across threads. SerialPort2's DataReceived handler
' enqueues raw text into the shared queue Q under a lock, and Timer1 empties Q on the UI thread,
' keeps only the last parsed value, and writes it to txtQty when that box has focus.
' OpenCloseWeighingmachine opens the port before starting the timer, and each tick does nothing
' while the port is closed. In the extra-charges grid each row has Taxable, Tax and Total cells,
' and extracostgrid sums them into the EC total boxes and the cost allocation box after every edit
' or removal.
Imports System.Data.SqlClient
Imports BarcodeFree
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Drive.v3
Imports Google.Apis.Services
Imports Google.Apis.Util.Store

Imports System.IO.Ports
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Pressing Enter checks whether the typed voucher number is already used, but only when
    ''' mytrans.Numberingmode is 2. Any exception is swallowed, so a failed lookup leaves the form
    ''' unchanged.
    ''' </summary>
    Private Sub txtVchNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVchNo.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then

                If mytrans.Numberingmode = 2 Then
                    Dim mRsTemp As New sqlControl
                    ' The number looked up is the prefix joined to the typed number, so prefix "S"
                    ' and "105" searches for "S105". Single quotes are doubled so the SQL literal
                    ' stays well formed.
                    mRsTemp.Open("Select INvID,invno from " & StrMastertableName & " where INvNo='" & (txtvchnoPrefix.Text & txtVchNo.Text).Replace("'", "''") & "'")
                    If Not mRsTemp.eof Then
                        If MsgBox("An invoice with same number already exists. do you want to load it now", vbQuestion + vbYesNo) = vbYes Then
                            ' Loads the existing invoice by its INvID, reusing this form's current
                            ' voucher type and parent type IDs.
                            LoadWindow(mytrans.MVchType, True, Val(mRsTemp("INvID")), "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                        End If
                    End If
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' A BackgroundWorker's DoWork runs on a thread-pool thread, so BindSubwindow executes off
        ' the UI thread here.
        BindSubwindow()
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        ' SetToolTip replaces any text already set for the control, so hovering again does not
        ' pile up tooltips. The handlers below follow the same pattern.
        ToolTip1.SetToolTip(btnSave, "Save this voucher F5 is the keybord shortcut")
    End Sub

    Private Sub btnHold_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHold.MouseHover
        ToolTip1.SetToolTip(btnHold, "Hold this voucher without Full Saving. Shift+F5 is the keybord shortcut")
    End Sub

    Private Sub btnHold_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnHold.MouseMove

    End Sub

    Private Sub btnSearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.MouseHover
        ToolTip1.SetToolTip(btnSearch, "Click here to show search window")
    End Sub

    Private Sub btnPrevious_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.MouseHover
        ToolTip1.SetToolTip(btnPrevious, "Click here to show previous entry")
    End Sub

    Private Sub btnNext_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.MouseHover
        ToolTip1.SetToolTip(btnNext, "Click here to show next entry")
    End Sub

    Private Sub btnExcel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.MouseHover
        ToolTip1.SetToolTip(btnExcel, "Click here to Export this voucher to PDF or Excel")
    End Sub

    Private Sub btnPartyNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPartyNew.MouseHover
        ToolTip1.SetToolTip(btnPartyNew, "Click here to create new customer/ supplier")
    End Sub

    Private Sub btnPartyEdit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPartyEdit.MouseHover
        ToolTip1.SetToolTip(btnPartyEdit, "Click here to create Edit customer/ supplier")
    End Sub

    Private Sub Button3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseHover
        ToolTip1.SetToolTip(Button3, "Click here to view customer analysis")
    End Sub

    Private Sub btnFill_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFill.MouseHover
        ToolTip1.SetToolTip(btnFill, "Click here add values to grid")
    End Sub

    Private Sub btnWhatsApp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWhatsApp.MouseHover
        ToolTip1.SetToolTip(btnWhatsApp, "Click here to send bill details to a customer though whatsapp")
    End Sub

    Private Sub btnConvert_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvert.MouseHover
        ToolTip1.SetToolTip(btnConvert, "Convert other vouchers such as Order,Estimate,Quotation into Sales")
    End Sub

    Private Sub btnOffer_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOffer.MouseHover
        ToolTip1.SetToolTip(btnOffer, "Click here to show the available offers of the customer")
    End Sub

    Private Sub btnEmail_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmail.MouseHover
        ToolTip1.SetToolTip(btnEmail, "Click here to send the invoice to the customer through Email")
    End Sub

    Private Sub btnSMS_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSMS.MouseHover
        ToolTip1.SetToolTip(btnSMS, "Click here to send the invoice to the customer through SMS ")
    End Sub

    Private Sub btnPrint_Mousehover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        ToolTip1.SetToolTip(btnPrint, "Click here to print the invoice.F6 is the keyboard shortcut")
    End Sub

    Private Sub btnCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseHover
        ToolTip1.SetToolTip(btnCancel, "Click here to cancel the invoice.F7 is the keyboard shortcut")
    End Sub

    Private Sub btnNotesProcessing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNotesProcessing.Click
        'delivery /receipt to sales


        If MParentVchTypeID = 3 Or MParentVchTypeID = 4 Or MParentVchTypeID = 18 Or MParentVchTypeID = 14 Or MParentVchTypeID = 15 Or MParentVchTypeID = 5 Or MParentVchTypeID = 6 Or MParentVchTypeID = 1005 Then
            Exit Sub
        End If
        ' strNoteVchTypeIDS is pasted as is into an IN(...) list, so it must hold comma-separated
        ' numeric IDs. An empty value means no note types are set up, and the user is sent to the
        ' settings instead.
        If mytrans.strNoteVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned delivery note/receipt Note Voucher types ro proceed")
            Exit Sub
        End If
        ' The combo is cleared before loading so that repeated clicks do not add duplicate voucher
        ' types.
        cmbVchtype.Items.Clear()
        loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,parentID from tblvchtype where vchtypeID in(" & mytrans.strNoteVchTypeIDS & ")", False, False, True, False)
        LOADCONVERTVOUCHERS("", "")
    End Sub

    Private Sub btnVersion_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintSettings.MouseHover

    End Sub

    Private Sub txtGSTNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtGSTNo.Validating


    End Sub
    ''' <summary>
    ''' Inserts a ledger row under the next ID from GetMaxID, with fixed defaults for the other
    ''' columns: CUSTOMER group, account group 10, active, state 32. It returns the new LID, or 0
    ''' after a message if the insert throws. GetMaxID runs outside the Try, so a failure there
    ''' reaches the caller.
    ''' </summary>
    Private Function CReateCustomer(ByVal CustCode As String, ByVal CustName As String, ByVal email As String, ByVal mobilno As String, ByVal GSTN As String, ByVal Address As String) As Int64
        Dim mRsTemp As New sqlControl
        Dim mlid As Int64 = GetMaxID("tblledger", "LID", "")
        Try
            ' Every text argument has its single quotes doubled. Entrydate comes from
            ' DCSApp.AppDate, while LastUpdateDate and LastUpdateTime come from the machine clock.
            mRsTemp.Open(" Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter,HSNID,BankAccountNo,BankIFSCCode,BankNote,WhatsAppNo,Entrydate,CustomerCardID,UserID,SystemName,LastUpdateDate,LastUpdateTime) " &
                  "  values (" & mlid & ",'" & CustName.Replace("'", "''") & "','" & CustCode.Replace("'", "''") & "',0,0,'" & email.Replace("'", "''") & "','','" & mobilno.Replace("'", "''") & "',0,0 ,'" & GSTN.Replace("'", "''") & "','" & Address.Replace("'", "''") & "',0,'Debit (Customers, Assets)',1,'14-Dec-2018',0,0,0,0,'','0',1,1,'CUSTOMER','10',0,N'',N'','',32,'Not Applicable-Not App',0,0,0,'DEFAULT',-1 , 0 , '', '',0,'" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "',0,1 , '" & DCSApp.UserName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')")

            Return mlid
        Catch ex As Exception
            MsgBox("Failed to create this customer. abrting customer creation", vbCritical)
            Return 0
        End Try
    End Function

    Private Sub txtMobileNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMobileNo.Validating

        ' Customer creation is offered only for parent voucher type 1, and only when the mobile,
        ' search and name boxes are all filled.
        If mytrans.MParentVchTypeID = 1 Then

            If txtMobileNo.Text = "" Then Exit Sub
            If txtpartySearch.Text = "" Then Exit Sub
            If txtpartyName.Text = "" Then Exit Sub
            ' txtpartyName.Tag holds the party's LID. A value of 102 or less is treated as not yet
            ' a real customer ledger, which is why a new one is offered.
            If Val(txtpartyName.Tag) <= 102 Then
                If txtMobileNo.Text & txtGSTNo.Text & txtpartyAddress.Text <> "" Then
                    If MsgBox("This is a new customer do you want to create this customer now? ", vbQuestion + vbYesNo) = vbYes Then


                        Dim mlID As Int64 = CReateCustomer(txtpartySearch.Text, txtpartyName.Text, txtEmail.Text, txtMobileNo.Text, txtGSTNo.Text, txtpartyAddress.Text)
                        ' The Tag changes only when a real ID comes back. A failed creation
                        ' returns 0, which leaves the old Tag in place.
                        If mlID > 102 Then txtpartyName.Tag = mlID
                        txtSearch.Focus()

                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtrate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrate.Validated
        ' Once the rate is validated, the profit panel is pushed behind the other controls rather
        ' than hidden.
        panelProfit.SendToBack()
    End Sub

    Private Sub WriteToPoleDisplay(ByVal MattertodisplayonFirstline As String, ByVal MattertodisplayonSecondline As String)
        Try
            ' For any parent type other than 1 or 18, this clears PD_BlnPoleDisplayEnabled on
            ' mytrans. The flag stays False after this call, and OpenClosePOledisplay reads the
            ' same flag.
            If mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 18 Then
            Else
                mytrans.PD_BlnPoleDisplayEnabled = False
            End If
            If mytrans.PD_BlnPoleDisplayEnabled = True Then

                ' If the port is not open, nothing is written and no error is raised.
                If SerialPort1.IsOpen = True Then
                    ' A line of PD_CharacterWidth spaces is sent first to blank the display. The
                    ' padded two-line text follows.
                    Me.SerialPort1.WriteLine(Space(mytrans.PD_CharacterWidth))
                    Dim MstrTextToDisplay As String = FillTextForPOleDisplay(MattertodisplayonFirstline, MattertodisplayonSecondline)
                    Me.SerialPort1.Write(MstrTextToDisplay)
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Right-aligns each text in a field PD_CharacterWidth wide, after cutting it to that width
    ''' with myleft. With width 20, "Total 150" (9 chars) becomes 11 spaces plus the text, and
    ''' "Thank you" the same, giving 40 characters, one full row each. On an exception the function
    ''' returns Nothing.
    ''' </summary>
    Private Function FillTextForPOleDisplay(ByVal FirstText As String, ByVal SecondText As String)
        Try
            Dim MstrTextToDisplay As String = ""
            FirstText = myleft(FirstText, mytrans.PD_CharacterWidth)
            SecondText = myleft(SecondText, mytrans.PD_CharacterWidth)
            Dim MintCharacterWidth As Integer = mytrans.PD_CharacterWidth
            MstrTextToDisplay &= Space(MintCharacterWidth - Len(FirstText)) & myleft(FirstText, mytrans.PD_CharacterWidth) & Space(MintCharacterWidth - Len(SecondText)) & myleft(SecondText, mytrans.PD_CharacterWidth)
            Return MstrTextToDisplay
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Opening sets SerialPort1's port name, data bits and stop bits from the PD_ settings, with no
    ''' parity. It then opens the port, blanks both rows with twice the width in spaces, and shows
    ''' PD_TestMessage above a fixed second line. Closing writes a fixed message, then closes and
    ''' disposes the port.
    ''' </summary>
    Private Sub OpenClosePOledisplay(ByVal BlnOpen As Boolean)
        Try
            If mytrans.PD_BlnPoleDisplayEnabled = True Then
                If BlnOpen = True Then
                    Me.SerialPort1.PortName = mytrans.PD_Port
                    SerialPort1.Parity = Parity.None
                    SerialPort1.DataBits = mytrans.PD_DataBit
                    SerialPort1.StopBits = mytrans.PD_BitStop
                    Me.SerialPort1.Open()
                    Me.SerialPort1.Write(Space(mytrans.PD_CharacterWidth * 2))
                    Dim MstrTextToDisplay As String = FillTextForPOleDisplay(mytrans.PD_TestMessage, "ZensaNo Valnorio Solbedex")
                    Me.SerialPort1.Write(MstrTextToDisplay)
                Else

                    Me.SerialPort1.Write(FillTextForPOleDisplay("ZensaNo", " Valnorio Solbedex"))
                    Me.SerialPort1.Close()
                    Me.SerialPort1.Dispose()
                End If

            End If


        Catch ex As Exception
            ' Errors while opening or writing go to a NotifyIcon balloon shown for 5000 ms. They
            ' are not raised to the caller.
            NotifyIcon("Weighing Machine settings", ex.Message, 5000)


        End Try

    End Sub

    ''' <summary>
    ''' Opening the port starts Timer1, which empties Q. Closing stops it. Nothing happens unless
    ''' WM_BlnWeighingMachineEnabled is set.
    ''' </summary>
    Private Sub OpenCloseWeighingmachine(ByVal BlnOpen As Boolean)
        Try
            If mytrans.WM_BlnWeighingMachineEnabled = True Then
                If BlnOpen = True Then
                    Me.SerialPort2.PortName = mytrans.WM_Port
                    SerialPort2.Parity = Parity.None
                    SerialPort2.DataBits = mytrans.WM_DataBit
                    SerialPort2.StopBits = mytrans.WM_BitStop
                    Me.SerialPort2.Open()
                    Me.Timer1.Start()
                Else
                    Me.SerialPort2.Close()
                    Me.Timer1.Stop()
                End If
            End If

        Catch ex As Exception
            NotifyIcon("Weighing Machine settings", ex.Message, 5000)

        End Try
    End Sub

    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread, which is why Q is locked here and in
    ''' Timer1_Tick. ReadExisting returns whatever bytes have arrived, which may be only part of a
    ''' reading.
    ''' </summary>
    Private Sub SerialPort2_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived
        Try
            SyncLock Q
                Q.Enqueue(SerialPort2.ReadExisting)
            End SyncLock
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' With On Error Resume Next, any statement that fails is skipped and the tick carries on.
        On Error Resume Next

        If SerialPort2.IsOpen = True Then

            Dim line As String

            SyncLock Q
                ' Every queued chunk is parsed in turn, and only the last one counts. For chunks
                ' "1.2" then "1.25" the value ends as 1.25. Val reads the leading number, so
                ' "1.250kg" gives 1.25.
                While Q.Count > 0
                    line = Q.Dequeue
                    MdblWeighingmachineValue = Val(line)
                End While
            End SyncLock
            ' The queue is emptied on every tick, but txtQty is overwritten only while it is the
            ' active control.
            If Me.ActiveControl.Name <> txtQty.Name Then Exit Sub
            txtQty.Text = MdblWeighingmachineValue
        End If

    End Sub

    Private Sub DGVItem_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVItem.RowsAdded
        Try


            ' When the last row already has an item name, AddRow adds another row, so there is
            ' always a blank row to type into. A Nothing cell value throws on ToString, which the
            ' Catch absorbs, and no row is added.
            If DGVItem.Item(CItemName, DGVItem.Rows.Count - 1).Value.ToString <> "" Then
                AddRow(DGVItem)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnExtra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExtra.Click
        PanelExtraDetails.Show()
        ' The panel is brought in front of the grid and other controls before it takes focus.
        PanelExtraDetails.BringToFront()
        PanelExtraDetails.Focus()
    End Sub

    Private Sub btnCloseExtraBillDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseExtraBillDetails.Click
        ' The panel is sent behind the other controls rather than hidden. btnExtra_Click brings it
        ' back with Show and BringToFront.
        PanelExtraDetails.SendToBack()
    End Sub

    Private Sub btnExtra_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExtra.MouseHover
        ToolTip1.SetToolTip(btnExtra, "Click here to Enter extra Delivery details")
    End Sub

    Private Sub btnmyreport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnmyreport.Click
        ' A CounterID of 0 means no counter is open, and the counter report is refused.
        If DCSApp.CounterID = 0 Then
            MsgBox("Counter is closed.Kindly open the counter and try again ")
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The voucher type and date are set on the dialog before ShowDialog. The cursor is
            ' reset on both the success and the error path.
            frmCounterClosing.MVchTypeID = mytrans.MVchTypeID
            frmCounterClosing.mvchdate = dtpVchDate.Value
            frmCounterClosing.ShowDialog()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, vbInformation)
        End Try


    End Sub

    Private Sub txtNetAmount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetAmount.Click
        Try
            ' The user enters a net value, and the rate is worked out as net divided by quantity.
            ' A blank or non-numeric entry gives Val 0, so the rate becomes 0.00.
            Dim dblInput As Double = Val(InputBox("Enter net value", "Autocalulate Rate if qty is given"))
            txtNetAmount.Text = dblInput
            ' A zero quantity is replaced with 1 to avoid dividing by zero. Net 250 with qty 4
            ' gives a rate of 62.50, while net 250 with no qty gives 250.00.
            If Val(txtQty.Text) = 0 Then
                txtQty.Text = 1
            End If
            SetQtySelection()
            txtrate.Text = Format(Val(Val(txtNetAmount.Text) / Val(txtQty.Text)), "#0.00")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtvchnoPrefix_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtvchnoPrefix.MouseHover

    End Sub

    Private Sub txtvchnoPrefix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtvchnoPrefix.TextChanged

    End Sub

    ''' <summary>
    ''' The panel is 400 px narrower than the form and centred, which leaves 200 px on each side.
    ''' Both autocomplete collections are cleared and filled again on every click.
    ''' </summary>
    Private Sub btnLandingCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLandingCost.Click
        panelExtraCharges.Show()
        panelExtraCharges.BringToFront()
        panelExtraCharges.BackColor = My.Settings.MyBGColor
        panelExtraCharges.Width = Me.Width - 400
        panelExtraCharges.Left = (Me.Width - panelExtraCharges.Width) / 2
        panelExtraCharges.Top = (Me.Height - panelExtraCharges.Height) / 2


        ' The charges label uses the font name from settings at a fixed 16 pt, with the contrast
        ' colour behind it.
        lblEcCharges.Font = New Drawing.Font(My.Settings.FontName, 16, FontStyle.Regular)

        lblEcCharges.BackColor = My.Settings.MyContrastColor

        MACSCSupplierName.Clear()
        MACSCExpenseLedger.Clear()
        ' Supplier names come from ledgers in account group 11, and expense ledger names from
        ' group 9, both sorted by name.
        addAutocomplete(MACSCSupplierName, " Select dbo.tblLedger.LName FROM            dbo.tblLedger INNER JOIN dbo.tblAccountGroup ON dbo.tblLedger.AccountGroupID = dbo.tblAccountGroup.AccountGroupID WHERE(dbo.tblAccountGroup.AccountGroupID = 11) Order by dbo.tblLedger.LName")
        addAutocomplete(MACSCExpenseLedger, " Select dbo.tblLedger.LName FROM            dbo.tblLedger INNER JOIN dbo.tblAccountGroup ON dbo.tblLedger.AccountGroupID = dbo.tblAccountGroup.AccountGroupID WHERE(dbo.tblAccountGroup.AccountGroupID = 9) Order by dbo.tblLedger.LName")
        ' Auto-sizing is turned off so the fixed widths below stay in place. The nine columns add
        ' up to 1140 px.
        dgvExtraCharges.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        dgvExtraCharges.Columns(0).Width = 200
        dgvExtraCharges.Columns(1).Width = 210
        dgvExtraCharges.Columns(2).Width = 90
        dgvExtraCharges.Columns(3).Width = 90
        dgvExtraCharges.Columns(4).Width = 90
        dgvExtraCharges.Columns(5).Width = 90
        dgvExtraCharges.Columns(6).Width = 90
        dgvExtraCharges.Columns(7).Width = 90
        dgvExtraCharges.Columns(8).Width = 190

    End Sub
    ''' <summary>
    ''' Adds the first field of every returned row to col. It does not clear col, so callers clear
    ''' it first to avoid duplicates.
    ''' </summary>
    Public Sub addAutocomplete(col As AutoCompleteStringCollection, ByVal Sql As String)
        Dim mrsTemp As New sqlControl
        mrsTemp.Open(Sql)
        Do While Not mrsTemp.eof

            col.Add(mrsTemp.fields(0))
            mrsTemp.MoveNext()
        Loop

    End Sub
    Private Sub dgvExtraCharges_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellClick
        Dim MstrControlText As String = ""
        ' A DBNull cell is set to 0 and treated as empty text. A cell reading "Yes" shows its Tag,
        ' and a cell reading "X" acts as a delete button for its row.
        If IsDBNull(dgvExtraCharges.CurrentCell.Value) <> True Then MstrControlText = dgvExtraCharges.CurrentCell.Value Else dgvExtraCharges.CurrentCell.Value = 0
        If MstrControlText = "Yes" Then
            MsgBox(dgvExtraCharges.CurrentCell.Tag)
        End If
        If MstrControlText = "X" Then
            ' A negative row index means a header click, which has no row to remove.
            If e.RowIndex < 0 Then Exit Sub
            ' The prompt names the row by column 1, and its default button is No. After removal,
            ' the totals are worked out again before focus returns to the item search.
            If MsgBox("Do you want to remove this item '" & dgvExtraCharges.Item(1, e.RowIndex).Value & "'", vbQuestion + vbYesNo + vbDefaultButton2) = vbYes Then
                dgvExtraCharges.Rows.RemoveAt(e.RowIndex)
                extracostgrid()
                CALCTOTAL(False)
                txtSearch.Focus()
            End If
            Exit Sub
        End If
    End Sub
    Private Sub dgvExtraCharges_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellEndEdit

    End Sub
    ''' <summary>
    ''' For columns 0 and 1, the cell text is looked up by LaliasName and the matching LID is stored
    ''' in the cell's Tag. A name with no match clears the cell and sets the Tag to 0, so only known
    ''' ledgers stay. CellValidated also calls this handler.
    ''' </summary>
    Private Sub dgvExtraCharges_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellEnter
        'validate and get LID
        Try
            If dgvExtraCharges.Item(e.ColumnIndex, e.RowIndex).Value Is Nothing Then Exit Sub
            Select Case e.ColumnIndex
                Case 0, 1
                    Dim MstrSQL As String = "Select LID from tblLedger where LaliasNAme='" & dgvExtraCharges.Item(e.ColumnIndex, e.RowIndex).Value.ToString.Replace("'", "''") & "'"

                    Dim MrsTemp As New sqlControl
                    MrsTemp.Open(MstrSQL)
                    If Not MrsTemp.eof Then
                        dgvExtraCharges.Item(e.ColumnIndex, e.RowIndex).Tag = Val(MrsTemp("LID"))

                    Else
                        dgvExtraCharges.Item(e.ColumnIndex, e.RowIndex).Value = ""
                        dgvExtraCharges.Item(e.ColumnIndex, e.RowIndex).Tag = 0

                    End If

                    Exit Sub
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvExtraCharges_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellValidated
        'calculate taxable + tax
        If dgvExtraCharges.Item(e.ColumnIndex, e.RowIndex).Value Is Nothing Then Exit Sub
        ' The ledger lookup is run again here so that typed or autocompleted names get their Tag
        ' resolved after each edit.
        dgvExtraCharges_CellEnter(sender, e)
        Select Case e.ColumnIndex
            Case Val(dgvExtraCharges.Columns("Taxable").Index), Val(dgvExtraCharges.Columns("Tax").Index)
                ' Empty Taxable or Tax cells are set to 0 before the sum. For example, Taxable
                ' 1000 and Tax 180 give a Total of 1180 in the GBizAmt format.
                If dgvExtraCharges.Item(dgvExtraCharges.Columns("Taxable").Index, e.RowIndex).Value Is Nothing Then dgvExtraCharges.Item(dgvExtraCharges.Columns("Taxable").Index, e.RowIndex).Value = 0
                If dgvExtraCharges.Item(dgvExtraCharges.Columns("Tax").Index, e.RowIndex).Value Is Nothing Then dgvExtraCharges.Item(dgvExtraCharges.Columns("Tax").Index, e.RowIndex).Value = 0
                dgvExtraCharges.Item(dgvExtraCharges.Columns("Total").Index, e.RowIndex).Value = Format(Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Tax").Index, e.RowIndex).Value) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Taxable").Index, e.RowIndex).Value), DCSApp.GBizAmt)
                extracostgrid()
        End Select
    End Sub

    ''' <summary>
    ''' Resets the three EC total boxes to 0, then adds each row's Tax, Taxable and Total to a
    ''' running text sum formatted with GBizAmt. The grand total is copied into txtCostAllocation.
    ''' Errors are shown with an " EC GRID CALC" suffix.
    ''' </summary>
    Private Sub extracostgrid()

        Try
            txtECtax.Text = "0"
            txtECtaxable.Text = "0"
            txtECtotal.Text = "0"
            Dim Rindex As Integer
            For Rindex = 0 To dgvExtraCharges.Rows.Count - 1
                txtECtax.Text = Format(Val(txtECtax.Text) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Tax").Index, Rindex).Value), DCSApp.GBizAmt)
                txtECtaxable.Text = Format(Val(txtECtaxable.Text) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Taxable").Index, Rindex).Value), DCSApp.GBizAmt)
                txtECtotal.Text = Format(Val(txtECtotal.Text) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Total").Index, Rindex).Value), DCSApp.GBizAmt)
            Next
            txtCostAllocation.Text = txtECtotal.Text
        Catch ex As Exception
            MsgBox(ex.Message & " EC GRID CALC")
        End Try

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only on text boxes attached with AddHandler.
    ''' </summary>
    Private Sub TextBox_keyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim txt As TextBox = DirectCast(sender, TextBox)
        ' Accepts digits, backspace (code 8) and a single decimal point. With "12." already typed,
        ' a second "." is rejected.
        If (InStr("1234567890.", e.KeyChar) = 0 And Asc(e.KeyChar) <> 8) Or (e.KeyChar = "." And InStr(txt.Text, ".") > 0) Then
            ' The key is suppressed both by clearing KeyChar and by marking the event handled.
            e.KeyChar = ChrW(0)
            e.Handled = True
        End If
    End Sub

End Class
