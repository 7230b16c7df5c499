' Stores QR-code scanning settings in tblDeviceConfig for one voucher type and computer, and
' rebuilds a preview QR string whenever a field changes. It also tests a pole display and a
' weighing machine over serial ports. The save, the delete and the list click all use the same
' computer-name rule: if lblComputer.Tag reads as 0, the label text is the name; otherwise the
' name is an empty string. For the weighing machine, SerialPort2's receive handler and Timer1
' share the queue Q under a lock, which hands data from the port's thread to the UI thread.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Threading

Partial Public Class frmDeviceIntegration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the model number first, then finds an existing row for this voucher type and
    ''' computer, and either inserts a new row or updates that one. Finally it clears the QR
    ''' controls and closes the form.
    ''' </summary>
    Private Sub BtnSaveQRCode_Click(sender As Object, e As EventArgs) Handles BtnSaveQRCode.Click
        Try
            ' Trim makes a model number of only spaces count as empty, so the save stops here.
            If Trim(txtDeviceModelNoQR.Text.ToString) = "" Then
                MessageBox.Show("Enter Device Model No")
                txtDeviceModelNoQR.Focus()
                Exit Sub
            End If

            ' Val turns an empty or non-numeric Tag into 0, which keeps the label text. A Tag such
            ' as "3" gives 3, so the settings are stored under an empty computer name.
            If Val(lblComputer.Tag) = 0 Then
                StrComputerName = lblComputer.Text
            Else
                StrComputerName = ""
            End If

            ' If the lookup result reads as 0 through Val, the insert branch runs. Otherwise the
            ' returned ID picks the row to update.
            TerminalConfigID = Val(GetTableValue("tblDeviceConfig", "TerminalConfigID", " where vchtypeID = " & VchTyeId & " and computerName ='" & Replace(StrComputerName, "'", "''") & "'"))

            If TerminalConfigID = 0 Then
                ' Each text value has its single quotes doubled, so it stays inside its SQL
                ' literal. Numeric boxes go through Val, so "12abc" is stored as 12 and a blank
                ' box as 0. The toggle is stored as 1 or 0.
                rs.Execute("insert into tblDeviceConfig(vchtypeID,BlnQRcode,QRCodeIdentify,BCQtyFieldValQR,BCWeightFieldValQR,SecondFieldValQR,ThirdFieldValQR,FourthFieldValQR,ConversionFactorQR,SecondFieldLenQR,ThirdFieldLenQR,FourthFieldLenQR,SixthFieldValQR,SixthFieldLenQR,QRCODEString,QRDeviceModel,Computername)values(" & VchTyeId & "," & IIf(tgsQRCODEScaning.Checked, 1, 0) & ",'" & Replace(txtQRCodeCheckDigit.Text.ToString, "'", "''") & "','" & Replace(txtQtyFieldIdentificationValueQR.Text.ToString, "'", "''") & "','" & Replace(txtWeightfiealdIdentificationQR.Text.ToString, "'", "''") & "','" & Replace(cmbSecondfeildnameandlengthQR.Text, "'", "''") & "','" & Replace(cmbthirdfeildnameandlenghthQR.Text, "'", "''") & "','" & Replace(cmbfourthfeildvalueandlengthQR.Text, "'", "''") & "'," & Val(txtconversionfactorQR.Text) & "," & Val(txtSecondFeidlenghtQR.Text) & "," & Val(txtthirdfeildlenghQR.Text) & "," & Val(txtfourthfeildlengthQR.Text) & ",'" & Replace(cmbSixthfeildvalueandlengthQR.Text, "'", "''") & "', " & Val(txtSixthfeildlengthQR.Text) & ",'" & Replace(txtQRcodeString.Text.ToString, "'", "''") & "','" & Replace(txtDeviceModelNoQR.Text.ToString, "'", "''") & "','" & Replace(StrComputerName, "'", "''") & "')")
            Else
                ' Rewrites every QR column and the computer name of the row matched by
                ' TerminalConfigID alone.
                rs.Execute("update tblDeviceConfig set BlnQRcode=" & IIf(tgsQRCODEScaning.Checked, 1, 0) & ",QRCodeIdentify = '" & Replace(txtQRCodeCheckDigit.Text.ToString, "'", "''") & "',BCQtyFieldValQR='" & Replace(txtQtyFieldIdentificationValueQR.Text.ToString, "'", "''") & "',BCWeightFieldValQR='" & Replace(txtWeightfiealdIdentificationQR.Text.ToString, "'", "''") & "',SecondFieldValQR='" & Replace(cmbSecondfeildnameandlengthQR.Text, "'", "''") & "',ThirdFieldValQR='" & Replace(cmbthirdfeildnameandlenghthQR.Text, "'", "''") & "',FourthFieldValQR='" & Replace(cmbfourthfeildvalueandlengthQR.Text, "'", "''") & "',ConversionFactorQR=" & Val(txtconversionfactorQR.Text) & ",SecondFieldLenQR=" & Val(txtSecondFeidlenghtQR.Text) & ",ThirdFieldLenQR=" & Val(txtthirdfeildlenghQR.Text) & ",FourthFieldLenQR=" & Val(txtfourthfeildlengthQR.Text) & ",QRCODEString='" & Replace(txtQRcodeString.Text.ToString, "'", "''") & "',SixthFieldValQR='" & Replace(cmbSixthfeildvalueandlengthQR.Text, "'", "''") & "',SixthFieldLenQR = " & Val(txtSixthfeildlengthQR.Text) & ",QRDeviceModel ='" & Replace(txtDeviceModelNoQR.Text.ToString, "'", "''") & "',computerName ='" & Replace(StrComputerName, "'", "''") & "' where TerminalConfigID=" & TerminalConfigID)
            End If
            ' This line is reached only if the SQL succeeded. If the SQL throws, the Catch shows
            ' the message and the form stays open with its entries kept.
            clearcontrolQR()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the preview from the current field values. On Error Resume Next discards any error
    ''' from GETtxtBarcodeStringQR, so typing never raises a message. Controls that are not in this
    ''' Handles list do not refresh the preview.
    ''' </summary>
    Private Sub txtDeviceModelNoQR_TextChanged(sender As Object, e As EventArgs) Handles cmbSixthfeildvalueandlengthQR.TextChanged, txtSixthfeildlengthQR.TextChanged, txtDeviceModelNoQR.TextChanged, cmbthirdfeildnameandlenghthQR.TextChanged, cmbfourthfeildvalueandlengthQR.TextChanged, txtfourthfeildlengthQR.TextChanged, txtconversionfactorQR.TextChanged, txtSecondFeidlenghtQR.TextChanged, txtthirdfeildlenghQR.TextChanged, txtWeightfiealdIdentificationQR.TextChanged
        On Error Resume Next
        txtQRcodeString.Text = GETtxtBarcodeStringQR()
    End Sub

    Private Sub btntestpoledisplay_Click(sender As Object, e As EventArgs) Handles btntestpoledisplay.Click
        Try
            ' BaudRate and DataBits are set straight from combo text through implicit conversion,
            ' so non-numeric text throws and ends up in the Catch.
            SerialPort1.PortName = cmbPolePort.Text
            SerialPort1.BaudRate = cmbPoleBitsPerSecond.Text
            SerialPort1.Parity = Parity.None
            SerialPort1.DataBits = cmbPoleDataBits.Text
            SerialPort1.StopBits = StopBits.One
            SerialPort1.Open()

            ' Writes 40 spaces first, which matches the two 20-character lines built below. This
            ' blanks the display before the sample text is sent.
            SerialPort1.Write(Space(40))
            Dim strText As String = FillTextForPOleDisplay(20, "ItemName : Chicken", "Bill Amount : 000000")
            SerialPort1.Write(strText)
            ' The port is closed and disposed after every test, so each click opens it again from
            ' fresh settings.
            SerialPort1.Close()
            SerialPort1.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Pads each text on the left to FirstlineLength, so it ends at the line's right edge. Example:
    ''' with 20, "ItemName : Chicken" (18 characters) gets 2 spaces and "Bill Amount : 000000" (20
    ''' characters) gets none, giving 40 characters in all. A text longer than FirstlineLength makes
    ''' Space get a negative count, and that throws.
    ''' </summary>
    Private Function FillTextForPOleDisplay(ByVal FirstlineLength As Integer, ByVal FirstText As String, ByVal SecondText As String)
        Dim FirstString As String = ""
        FirstString = FirstString & Space(FirstlineLength - Len(FirstText)) & FirstText & Space(FirstlineLength - Len(SecondText)) & SecondText
        Return FirstString
    End Function
    Private Sub cmbPoleFlowControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPoleFlowControl.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Works as a toggle. A closed port is set up and opened, the button turns green and polling
    ''' starts. An open port is closed and disposed, the button turns red and polling stops.
    ''' </summary>
    Private Sub btnTestWeighingMachine_Click(sender As Object, e As EventArgs) Handles btnTestWeighingMachine.Click
        Try
            If SerialPort2.IsOpen = False Then
                SerialPort2.PortName = cmbPort.Text
                SerialPort2.BaudRate = cmbBitsPersecond.Text
                SerialPort2.Parity = Parity.None
                ' Val turns an empty box into 0. SerialPort accepts only 5 to 8 data bits, so 0
                ' throws, and the Catch shows the message and leaves the button as it was.
                SerialPort2.DataBits = Val(cmbdatabits.Text)
                SerialPort2.StopBits = StopBits.One
                SerialPort2.Open()
                ' Timer1 starts only when Open actually succeeded, so the tick never polls a
                ' closed port.
                If SerialPort2.IsOpen = True Then
                    btnTestWeighingMachine.BackColor = Color.Green
                    Timer1.Start()
                End If

            Else
                ' Stopping the timer leaves any chunks still in Q. The first tick after the port
                ' opens again drains them.
                SerialPort2.Close()
                SerialPort2.Dispose()
                btnTestWeighingMachine.BackColor = Color.Red
                Timer1.Stop()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub SerialPort1_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        MsgBox("")
    End Sub

    ''' <summary>
    ''' Runs on a serial-port worker thread, not the UI thread. So it only queues the raw text under
    ''' the lock and leaves all control updates to Timer1.
    ''' </summary>
    Private Sub SerialPort2_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived
        SyncLock (Q)
            Q.Enqueue(SerialPort2.ReadExisting())
        End SyncLock
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and takes the same lock as the receive handler. Each Dequeue
    ''' overwrites txtReceived, so after a tick only the last chunk received is shown.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If SerialPort2.IsOpen Then
            SyncLock (Q)
                While Q.Count > 0
                    txtReceived.Text = Q.Dequeue()
                    ' log the message to the screen
                End While
            End SyncLock
        End If
    End Sub
    ''' <summary>
    ''' Only the Delete key acts. Other keys pass through unchanged.
    ''' </summary>
    Private Sub lstComputerName_KeyDown(sender As Object, e As KeyEventArgs) Handles lstComputerName.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Removes the selected computer's rows for this voucher type, using the same
            ' empty-name rule as the save. FillControls then reloads the list.
            rs.Execute("Delete from tblDeviceConfig where  vchtypeid =" & VchTyeId & "  and ComputerName = '" & Replace(If(Val(lblComputer.Tag) = 0, lblComputer.Text, ""), "'", "''") & "'")
            FillControls()
            ' The message uses the label text even when the row removed was the empty-name one.
            MessageBox.Show(lblComputer.Text & "  Device Configration Deleted", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Copies the checked item's text and data into lblComputer, then reloads the window for that
    ''' computer. It applies the same empty-name rule as the save.
    ''' </summary>
    Private Sub lstComputerName_MouseClick(sender As Object, e As MouseEventArgs) Handles lstComputerName.MouseClick
        Try
            Me.lblComputer.Text = lstComputerName.GetCheckedItemString
            Me.lblComputer.Tag = lstComputerName.GetCheckedItemdata
            If Val(lblComputer.Tag) = 0 Then
                StrComputerName = lblComputer.Text
            Else
                StrComputerName = ""
            End If
            ' The filter is passed as a fragment that starts with " and", with its quotes doubled,
            ' together with the current voucher type and machine type.
            loadwindow(VchTyeId, TypeOfMachine, " and ComputerName = '" & Replace(StrComputerName, "'", "''") & "'")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtInvFirstfeildlength_TextChanged(sender As Object, e As EventArgs) Handles txtInvFirstfeildlength.TextChanged

    End Sub

    Private Sub txtInvSecondfeildlength_TextChanged(sender As Object, e As EventArgs) Handles txtInvSecondfeildlength.TextChanged

    End Sub

End Class
