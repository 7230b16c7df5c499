' Runs the hover tooltips, ad-hoc customer creation, the serial pole display, the weighing machine
' feed, the batch drop-down and some helper panels of the inward transaction form. Weighing data
' comes in through SerialPort2_DataReceived, which queues raw text in the shared queue Q under a
' lock. Timer1_Tick drains Q on the UI thread and copies the newest reading into the quantity box.
' The pole display has to be opened through OpenClosePOledisplay before WriteToPoleDisplay sends
' anything, because writes happen only while SerialPort1 is open. txtMobileNo_Validating may call
' CReateCustomer and keeps the new ledger ID in txtMobileNo.Tag.
Imports ZensaNo.mdlMain
Imports ZensaNo.mdlConcern
Imports ZensaNo.mdlVouchertype
Imports DCSCustomControls
Imports ZensaNo.mdlFind
Imports ZensaNo.modBarcode
Imports Microsoft.Reporting.WinForms
Imports DGVCopyPaste
Imports System.Drawing.Printing
Imports System.Web
Imports Google.Apis.Auth.OAuth2
Imports System.Threading
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each hover handler sets its control's tooltip text again on every hover and shows any
    ''' failure as an information message box. The handlers below follow the same pattern.
    ''' </summary>
    Private Sub btnHold_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHold.MouseHover
        Try
            ToolTip1.SetToolTip(btnHold, "Hold this voucher without Full Saving. Shift+F5 is the keybord shortcut")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnHold_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnHold.MouseMove

    End Sub

    Private Sub btnSearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.MouseHover
        Try
            ToolTip1.SetToolTip(btnSearch, "Click here to show search window")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnPrevious_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.MouseHover
        Try
            ToolTip1.SetToolTip(btnPrevious, "Click here to show previous entry")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnNext_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.MouseHover
        Try
            ToolTip1.SetToolTip(btnNext, "Click here to show next entry")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnExcel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.MouseHover
        Try
            ToolTip1.SetToolTip(btnExcel, "Click here to Export this voucher to PDF or Excel")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnPartyNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPartyNew.MouseHover
        Try
            ToolTip1.SetToolTip(btnPartyNew, "Click here to create new customer/ supplier")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnPartyEdit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPartyEdit.MouseHover
        Try
            ToolTip1.SetToolTip(btnPartyEdit, "Click here to create Edit customer/ supplier")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnFill_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFill.MouseHover
        Try
            ToolTip1.SetToolTip(btnFill, "Click here add values to grid")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnConvert_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvert.MouseHover
        Try
            ToolTip1.SetToolTip(btnConvert, "Convert other vouchers such as Order,Estimate,Quotation into Sales")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnPrint_Mousehover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        Try
            ToolTip1.SetToolTip(btnPrint, "Click here to print the invoice.F6 is the keyboard shortcut")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseHover
        Try
            ToolTip1.SetToolTip(btnCancel, "Click here to cancel the invoice.F7 is the keyboard shortcut")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub btnNotesProcessing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotesProcessing.Click

        Try
            ' For the parent voucher type IDs listed here the button does nothing. Every other
            ' parent type goes on to load note voucher types.
            If MParentVchTypeID = 3 Or MParentVchTypeID = 4 _
            Or MParentVchTypeID = 18 Or MParentVchTypeID = 14 Or MParentVchTypeID = 15 _
                 Or MParentVchTypeID = 5 _
            Or MParentVchTypeID = 6 Or MParentVchTypeID = 1005 Then
                Exit Sub
            End If
            ' The configured ID list is pasted straight into the IN(...) clause below, so it must
            ' not be empty. The user is told to configure it first.
            If mytrans.strNoteVchTypeIDS = "" Then
                MsgBox("Please goto vchtype Settings and select concerned delivery note/receipt Note Voucher types ro proceed")
                Exit Sub
            End If
            ' The voucher type combo is emptied before it is filled with only the configured note
            ' voucher types, so earlier entries do not remain.
            cmbVchtype.Items.Clear()
            loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,parentID from tblvchtype where vchtypeID in(" & mytrans.strNoteVchTypeIDS & ")", False, False, True, False)
            LOADCONVERTVOUCHERS("", "")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnVersion_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtGSTNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtGSTNo.Validating
    End Sub

    ''' <summary>
    ''' Takes the next LID from GetMaxID and inserts a ledger row with the given name, alias code,
    ''' email, mobile and address plus many fixed defaults. The GSTN argument goes into the Fax
    ''' column. It returns the new ID, or 0 when the insert fails or an earlier error leaves the
    ''' Long result at its default.
    ''' </summary>
    Private Function CReateCustomer(ByVal CustCode As String, ByVal CustName As String, ByVal email As String, ByVal mobilno As String, ByVal GSTN As String, ByVal Address As String) As Long

        Try
            Dim sqlcon As New sqlControl
            Dim custid As Long
            custid = GetMaxID("tblledger", "LID", "")

            Try
                ' Every text argument has its single quotes doubled so that it stays inside its
                ' SQL literal. Entrydate comes from DCSApp.AppDate, and the last-update date and
                ' time come from Now, formatted as dd/MMM/yyyy and HH:mm:ss.
                sqlcon.Open(" Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter,HSNID,BankAccountNo,BankIFSCCode,BankNote,WhatsAppNo,Entrydate,CustomerCardID,UserID,SystemName,LastUpdateDate,LastUpdateTime)   values (" & custid & ",'" & CustName.Replace("'", "''") & "','" & CustCode.Replace("'", "''") & "',0,0,'" & email.Replace("'", "''") & "','','" & mobilno.Replace("'", "''") & "',0,0 ,'" & GSTN.Replace("'", "''") & "','" & Address.Replace("'", "''") & "',0,'Debit (Customers, Assets)',1,'14-Dec-2018',0,0,0,0,'','0',1,1,'CUSTOMER','10',0,N'',N'','',32,'Not Applicable-Not App',0,0,0,'DEFAULT',-1 , 0 , '', '',0,'" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "',0,1 , '" & CStr(DCSApp.UserName).Replace("'", "''") & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')")
                CReateCustomer = custid
                CReateCustomer = custid
            Catch ex As Exception
                ' A zero result makes the caller leave txtMobileNo.Tag as it was, because the
                ' caller keeps only IDs above 102.
                MsgBox("Failed to create this customer. abrting customer creation", MsgBoxStyle.Critical)
                CReateCustomer = 0
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Function
    ''' <summary>
    ''' Runs only for parent voucher type 1 when both the mobile and party text are filled.
    ''' txtMobileNo.Tag holds the linked ledger ID, and a value above 102 counts as an existing
    ''' customer, so no prompt appears. For example, an empty Tag gives Val 0, so the user is asked.
    ''' Answering Yes with CReateCustomer returning 250 stores 250, and later validations then skip
    ''' the prompt.
    ''' </summary>
    Private Sub txtMobileNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMobileNo.Validating
        Try
            If mytrans.MParentVchTypeID <> 1 Then Exit Sub
            If txtMobileNo.Text = "" Then Exit Sub
            If txtpartySearch.Text = "" Then Exit Sub

            If Val(txtMobileNo.Tag) > 102 Then
            Else
                If txtMobileNo.Text & txtGSTNo.Text = "" Then Exit Sub
                If (MsgBox("This is a new customer do you want to create this customer now? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    Dim lid As Long
                    ' The party search text is used both as the ledger name and as the alias code.
                    ' Email and address are left blank.
                    lid = CReateCustomer(txtpartySearch.Text, txtpartySearch.Text, "", txtMobileNo.Text, txtGSTNo.Text, "")
                    ' If creation failed and returned 0, Tag stays unchanged, so the user is asked
                    ' again on the next validation.
                    If lid > 102 Then
                        txtMobileNo.Tag = lid
                    End If
                    txtSearch.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub txtrate_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.Validated, txtSrate3Per.Validated, txtSrate5Per.Validated, txtSrate4Per.Validated, txtSrate2Per.Validated, txtSrate1Per.Validated, txtSrate5.Validated, txtSrate4.Validated, txtSrate3.Validated, txtSrate2.Validated, txtSrate1.Validated

    End Sub

    ''' <summary>
    ''' The pole display is used only for parent voucher types 1 and 18. For any other type the
    ''' shared flag mytrans.PD_BlnPoleDisplayEnabled is set to False, which also makes
    ''' OpenClosePOledisplay do nothing afterwards. Nothing is sent unless SerialPort1 is already
    ''' open, and errors are ignored.
    ''' </summary>
    Private Sub WriteToPoleDisplay(ByVal MattertodisplayonFirstline As String, ByVal MattertodisplayonSecondline As String)
        Try

            If mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 18 Then

            Else
                mytrans.PD_BlnPoleDisplayEnabled = False
            End If
            If mytrans.PD_BlnPoleDisplayEnabled = True Then
                If SerialPort1.IsOpen = True Then
                    ' A line of blanks the width of one display line is sent before the two new
                    ' lines.
                    SerialPort1.WriteLine(Space(mytrans.PD_CharacterWidth))
                    Dim MatterTowriteonPoleDeviceBuffer As String
                    MatterTowriteonPoleDeviceBuffer = FillTextForPOleDisplay(MattertodisplayonFirstline, MattertodisplayonSecondline)
                    SerialPort1.Write(MatterTowriteonPoleDeviceBuffer)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Builds one string holding two display lines. Each text goes through myleft with
    ''' PD_CharacterWidth and is then padded on the left with Space(width minus length), so it ends
    ''' up right-aligned. For example, with width 20, "Total 150" (9 characters) becomes 11 spaces
    ''' plus the text, and the two halves together make 40 characters. The return type is Object,
    ''' and on an exception the result is Nothing.
    ''' </summary>
    Private Function FillTextForPOleDisplay(ByVal FirstText As String, ByVal SecondText As String)
        Try
            Dim textToDisplayOnPole As String = ""
            FirstText = myleft(FirstText, mytrans.PD_CharacterWidth)
            SecondText = myleft(SecondText, mytrans.PD_CharacterWidth)
            With mytrans
                textToDisplayOnPole = textToDisplayOnPole _
                & Space(.PD_CharacterWidth - Len(FirstText)) _
                & myleft(FirstText, .PD_CharacterWidth) _
                & Space(.PD_CharacterWidth - Len(SecondText)) _
                & myleft(SecondText, .PD_CharacterWidth)

            End With
            Return textToDisplayOnPole
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Opening configures SerialPort1 from the mytrans settings with no parity, opens it, blanks
    ''' two line widths and shows the test message. Closing writes a final text, then closes and
    ''' disposes the port. Nothing happens when the pole display is disabled. Errors appear in a
    ''' tray notification.
    ''' </summary>
    Private Sub OpenClosePOledisplay(ByVal BlnOpen As Boolean)
        Try

            If mytrans.PD_BlnPoleDisplayEnabled = True Then
                If BlnOpen = True Then

                    SerialPort1.PortName = mytrans.PD_Port
                    SerialPort1.Parity = IO.Ports.Parity.None
                    SerialPort1.DataBits = mytrans.PD_DataBit
                    SerialPort1.StopBits = mytrans.PD_BitStop
                    SerialPort1.Open()

                    SerialPort1.Write(Space(mytrans.PD_CharacterWidth * 2))
                    Dim MatterToDisplay As String = FillTextForPOleDisplay(mytrans.PD_TestMessage, "ZensaNo Valnorio Solbedex")
                    SerialPort1.Write(MatterToDisplay)
                Else
                    SerialPort1.Write(FillTextForPOleDisplay("ZensaNo", " Valnorio Solbedex"))
                    SerialPort1.Close()
                    SerialPort1.Dispose()
                End If
            End If

        Catch ex As Exception
            NotifyIcon("Weighing Machine settings", ex.Message, 5000)
        End Try
    End Sub
    ''' <summary>
    ''' SerialPort2 is opened before Timer1 starts, so the first tick finds the port open. Closing
    ''' stops both the port and the timer. Nothing happens when the weighing machine is disabled.
    ''' </summary>
    Private Sub OpenCloseWeighingmachine(ByVal BlnOpen As Boolean)
        Try
            If mytrans.WM_BlnWeighingMachineEnabled = True Then

                If BlnOpen = True Then

                    SerialPort2.PortName = mytrans.WM_Port
                    SerialPort2.Parity = IO.Ports.Parity.None
                    SerialPort2.DataBits = mytrans.WM_DataBit
                    SerialPort2.StopBits = CInt(mytrans.WM_BitStop)
                    SerialPort2.Open()

                    Timer1.Start()
                Else
                    SerialPort2.Close()
                    Timer1.Stop()
                End If
            End If
        Catch ex As Exception
            NotifyIcon("Weighing Machine settings", ex.Message, 5000)
        End Try
    End Sub
    ''' <summary>
    ''' DataReceived is raised on a SerialPort worker thread, so no controls are touched here. The
    ''' raw chunk is only queued, under the same lock that Timer1_Tick takes.
    ''' </summary>
    Private Sub SerialPort2_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived
        Try
            Dim StrChunk As String = SerialPort2.ReadExisting()
            SyncLock Q
                Q.Enqueue(StrChunk)
            End SyncLock
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It drains every queued chunk but keeps only Val of the last one. For
    ''' example, chunks "12.50" and "12.60" leave 12.6. Val reads the leading numeric part, so a
    ''' chunk with no leading number gives 0. The reading is copied to txtQty only while txtQty is
    ''' the active control. On Error Resume Next moves past any failing statement, such as a missing
    ''' active control.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        If SerialPort2.IsOpen = True Then
            SyncLock Q
                Do While Q.Count > 0
                    MdblWeighingmachineValue = Val(Q.Dequeue())
                Loop
            End SyncLock
            If Me.ActiveControl.Name = txtQty.Name Then
                txtQty.Text = MdblWeighingmachineValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps a row available for the next item. When the last row's item name is non-empty, AddRow
    ''' is called on the grid. A Nothing value makes ToString throw, and that error is silently
    ''' ignored.
    ''' </summary>
    Private Sub DGVItem_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVItem.RowsAdded
        Try
            If DGVItem(CItemName, DGVItem.Rows.Count - 1).Value.ToString <> "" Then
                AddRow(DGVItem)
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub btnExtra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtra.Click
        Try
            ' The panel is shown, raised above other controls and focused, so keyboard input goes
            ' to it.
            PanelExtraDetails.Show()
            PanelExtraDetails.BringToFront()
            PanelExtraDetails.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnCloseExtraBillDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseExtraBillDetails.Click
        Try
            ' Closing only sends the panel behind other controls. It stays Visible and is not
            ' hidden.
            PanelExtraDetails.SendToBack()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnExtra_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExtra.MouseHover
        Try
            ToolTip1.SetToolTip(btnExtra, "Click here to Enter extra Delivery details")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. The voucher type and date are set on frmCounterClosing
    ''' before it is shown modally, and the cursor is reset on both the success and the error path.
    ''' </summary>
    Private Sub btnmyreport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            frmCounterClosing.MVchTypeID = mytrans.MVchTypeID
            frmCounterClosing.mvchdate = dtpVchDate.Value
            frmCounterClosing.ShowDialog()
            Me.Cursor = Cursors.Default
            Exit Sub
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub txtNetAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNetAmount.Click
        Try
            Dim MValue As Double
            ' Cancelling the input box returns an empty string, which Val turns into 0, so the net
            ' amount and rate become 0 and 0.00.
            MValue = Val(InputBox("Enter net value", "Autocalulate Rate if qty is given"))

            txtNetAmount.Text = MValue
            ' A zero quantity is replaced by 1 so the division cannot be by zero. For example, net
            ' 250 with qty 4 gives a rate of 62.50, and net 250 with qty 0 gives qty 1 and a rate
            ' of 250.00.
            If Val(txtQty.Text) = 0 Then
                txtQty.Text = 1
            End If
            txtrate.Text = Format(Val(Val(txtNetAmount.Text) / Val(txtQty.Text)), "#0.00")
        Catch ex As Exception

        End Try


    End Sub


    Private Sub txtvchnoPrefix_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtvchnoPrefix.MouseHover
    End Sub

    Private Sub txtvchnoPrefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvchnoPrefix.TextChanged
    End Sub


    Private Sub cmbUnit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUnit.GotFocus

        Try
            ' Sending F4 opens the combo's drop-down list as soon as it gets focus.
            SendKeys.Send("{F4}")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stock batches for the current item from vwstockqty, ordered by BatchUnique.
    ''' Loading is skipped when no unit is selected, when the item tag is 0, or when cboBatch.Tag
    ''' already equals the key "itemID-unitID". On Error Resume Next lets every later statement run
    ''' even after a failure.
    ''' </summary>
    Private Sub cboBatch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBatch.GotFocus
        On Error Resume Next
        If cmbUnit.SelectedIndex < 0 Then Exit Sub
        If cboBatch.Tag IsNot Nothing AndAlso (cboBatch.Tag.ToString = (txtItemName.Tag & "-" & cmbUnit.ItemData(cmbUnit.SelectedIndex).ToString)) Then Exit Sub
        If Val(txtItemName.Tag) = 0 Then Exit Sub
        Dim strQy As String = ""
        Dim blnUnitExists As Boolean
        ' The unit filter is used only when cmbUnit has more than one entry. With a single unit,
        ' all of the item's batches are loaded and the AutoBatch entry may be added.
        If cmbUnit.Items.Count = 1 Then
            blnUnitExists = False
            strQy = ""
        Else
            blnUnitExists = True
            If cmbUnit.SelectedIndex >= 0 Then
                strQy = " and unitid= " & cmbUnit.ItemData(cmbUnit.SelectedIndex)
            End If

        End If

        loadcontrol(cboBatch, "SELECT        ItemStockID, BatchUnique, UnitID         FROM dbo.vwstockqty WHERE        (ItemStockID > 0) and itemID=" & Val(txtItemName.Tag) & strQy & "   Order by BatchUnique", False, False, False, False)

        If Not blnUnitExists Then
            ' The "<AutoBatch>" entry with value 0 is added unless the batch mode label reads
            ' BoardRate Product Single Barcode, compared case-insensitively.
            If lblbatchMode.Text.ToUpper <> ("BoardRate Product Single Barcode").ToUpper Then
                cboBatch.AddItem("<AutoBatch>", 0, "", 0)
            End If
        End If

        SendKeys.Send("{F4}")
    End Sub

    Private Sub cboBatch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBatch.SelectedIndexChanged
        Try
            If cboBatch.Text.ToString <> "" Then
                ' For parent types other than 5, the chosen batch text is passed to fillItemSub.
                ' For type 5 only the batch label is updated.
                If (mytrans.MParentVchTypeID <> 5) Then
                    fillItemSub("", 0, 0, "", False, cboBatch.Text.ToString, True)

                End If

                lblBatch.Text = cboBatch.Text

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
