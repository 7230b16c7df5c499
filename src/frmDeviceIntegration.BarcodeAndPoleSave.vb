' Two save handlers write this form's device settings to tblDeviceConfig: one saves the barcode
' and invoice-number scanning settings, the other the pole display settings. Both find the target
' row the same way. They take a computer name from lblComputer, look up TerminalConfigID for the
' current VchTyeId and that name, then insert a row when none is found or update the found row
' otherwise. Each handler writes only its own group of columns, so an update leaves the other
' group's stored values as they were. On success each clears its controls and closes the form; on
' an exception it shows the message and the form stays open.
Imports System.IO.Ports
Partial Public Class frmDeviceIntegration
    Inherits System.Windows.Forms.Form

    Private Sub BtnSaveWMWBarCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveWMWBarCode.Click
        Try
            ' The device model number is required: empty or whitespace-only text stops the save
            ' before any database work.
            If Trim(txtBDevicemodelNo.Text.ToString) = "" Then
                MessageBox.Show("Enter Device Model No")
                txtBDevicemodelNo.Focus()
                Exit Sub
            End If
            ' A Tag that Val reads as 0 keys the row to the computer name shown in the label; any
            ' other Tag keys it to an empty computer name.
            If Val(lblComputer.Tag) = 0 Then
                StrComputerName = lblComputer.Text
            Else
                StrComputerName = ""
            End If
            ' A lookup result that Val reads as 0 means no existing row, which selects the insert
            ' branch below. Single quotes in the name are doubled, so PC'1 is matched as PC''1
            ' inside the SQL literal.
            TerminalConfigID = Val(GetTableValue("tblDeviceConfig", "TerminalConfigID", " where vchtypeID = " & VchTyeId & "  and ComputerName ='" & Replace(StrComputerName, "'", "''") & "'"))
            ' When the barcode string field is disabled, its text is blanked so BCString is saved
            ' empty rather than keeping stale text.
            If txtBarcodeString.Enabled = False Then txtBarcodeString.Text = ""
            If TerminalConfigID = 0 Then
                ' Text values have their quotes doubled, toggles are stored as 1 or 0, and numeric
                ' fields go through Val. For example, "12abc" is stored as 12 and a blank field as
                ' 0.
                rs.Execute("insert into tblDeviceConfig(vchtypeID,BlnBarcode,BCQtyFieldVal,BCWeightFieldVal,SecondFieldVal,ThirdFieldVal,FourthFieldVal,ConversionFactor,SecondFieldLen,ThirdFieldLen,FourthFieldLen,QueryForCSV,BCString,INcheckDigit,INSecondFieldVal,INThirdFieldVal,INSecondFieldLen,INThirdFieldLen,BDeviceModelNo,INDeviceModelNo,blnInvoice,InString,SixthFieldVal,SixthFieldLen,ComputerName)values(" & VchTyeId & "," & IIf(tgsBarcodeScaning.Checked = True, 1, 0) & ",'" & Replace(txtQtyFieldIdentificationValue.Text.ToString, "'", "''") & "','" & Replace(txtWeightfiealdIdentification.Text.ToString, "'", "''") & "','" & Replace(cmbSecondfeildnameandlength.Text, "'", "''") & "','" & Replace(cmbthirdfeildnameandlenghth.Text, "'", "''") & "','" & Replace(cmbfourthfeildvalueandlength.Text, "'", "''") & "'," & Val(txtconversionfactor.Text) & "," & Val(txtSecondFeidlenght.Text) & "," & Val(txtthirdfeildlengh.Text) & "," & Val(txtfourthfeildlength.Text) & ",'" & Replace(txtQuery.Text, "'", "''") & "','" & Replace(txtBarcodeString.Text.ToString, "'", "''") & "','" & Replace(txtcheckdigitidentificationvalue.Text.ToString, "'", "''") & "','" & Replace(cmbInvSecondfeildname.Text, "'", "''") & "','" & Replace(cmbInvThirdFieldname.Text, "'", "''") & "'," & Val(txtInvSecondfeildlength.Text) & "," & Val(txtInvThirdFeildlength.Text) & ",'" & Replace(txtBDevicemodelNo.Text.ToString, "'", "''") & "','" & Replace(txtInDeviceModelNo.Text.ToString, "'", "''") & "'," & IIf(tgsInvoiceNoScaning.Checked = True, 1, 0) & ",'" & Replace(txtInvString.Text.ToString, "'", "''") & "','" & Replace(cmbSixthfeildvalueandlength.Text, "'", "''") & "'," & Val(txtSixthfeildlength.Text) & ",'" & Replace(StrComputerName, "'", "''") & "')")
            Else
                ' The update sets the same columns as the insert and rewrites ComputerName with
                ' the value used in the lookup, so the row still matches later lookups.
                rs.Execute("update tblDeviceConfig set BlnBarcode=" & IIf(tgsBarcodeScaning.Checked = True, 1, 0) & ",BCQtyFieldVal='" & Replace(txtQtyFieldIdentificationValue.Text.ToString, "'", "''") & "',BCWeightFieldVal='" & Replace(txtWeightfiealdIdentification.Text.ToString, "'", "''") & "',SecondFieldVal='" & Replace(cmbSecondfeildnameandlength.Text, "'", "''") & "',ThirdFieldVal='" & Replace(cmbthirdfeildnameandlenghth.Text, "'", "''") & "',FourthFieldVal='" & Replace(cmbfourthfeildvalueandlength.Text, "'", "''") & "',ConversionFactor=" & Val(txtconversionfactor.Text) & ",SecondFieldLen=" & Val(txtSecondFeidlenght.Text) & ",ThirdFieldLen=" & Val(txtthirdfeildlengh.Text) & ",FourthFieldLen=" & Val(txtfourthfeildlength.Text) & ",QueryForCSV='" & Replace(txtQuery.Text, "'", "''") & "',BCString='" & Replace(txtBarcodeString.Text.ToString, "'", "''") & "',INcheckDigit='" & Replace(txtcheckdigitidentificationvalue.Text.ToString, "'", "''") & "',INSecondFieldVal='" & Replace(cmbInvSecondfeildname.Text, "'", "''") & "',INThirdFieldVal='" & Replace(cmbInvThirdFieldname.Text, "'", "''") & "',INSecondFieldLen= " & Val(txtInvSecondfeildlength.Text) & ",INThirdFieldLen= " & Val(txtInvThirdFeildlength.Text) & ",BDeviceModelNo='" & Replace(txtBDevicemodelNo.Text.ToString, "'", "''") & "',INDeviceModelNo='" & Replace(txtInDeviceModelNo.Text.ToString, "'", "''") & "',blnInvoice=" & IIf(tgsInvoiceNoScaning.Checked = True, 1, 0) & ",InString='" & Replace(txtInvString.Text.ToString, "'", "''") & "',SixthFieldVal='" & Replace(cmbSixthfeildvalueandlength.Text, "'", "''") & "',SixthFieldLen = " & Val(txtSixthfeildlength.Text) & ",ComputerName ='" & Replace(StrComputerName, "'", "''") & "' where TerminalConfigID=" & TerminalConfigID & "")
            End If
            ' Controls are cleared and the form closed only if the SQL above did not throw.
            clearcontrol1()
            Me.Close()
        Catch ex As Exception
            ' Any failure above, including a SQL error, lands here and the form stays open with
            ' its entries intact.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub BtnPoleSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPoleSave.Click
        Try
            ' A character width that Val reads as 0 (blank, "0" or non-numeric text) is replaced
            ' with 20 in the textbox itself, so the SQL below stores 20.
            If Val(TxtCharacterWidth.Text) = 0 Then TxtCharacterWidth.Text = 20
            If Val(lblComputer.Tag) = 0 Then
                StrComputerName = lblComputer.Text
            Else
                StrComputerName = ""
            End If
            ' This is the same key lookup as the barcode save, so both handlers read and write the
            ' same row for a given voucher type and computer.
            TerminalConfigID = Val(GetTableValue("tblDeviceConfig", "TerminalConfigID", " where vchtypeID = " & VchTyeId & " and ComputerName = '" & Replace(StrComputerName, "'", "''") & "'"))

            If TerminalConfigID = 0 Then
                ' TestMessage has its apostrophes removed rather than doubled, so "Don't" is
                ' stored as "Dont". Baud rate and display lines are stored as numbers through Val;
                ' port, data bits, parity, stop bits and flow control are stored as text.
                rs.Execute("insert into tblDeviceConfig(vchtypeID,PDPORT,PDBPS,PDdatabits,PDParity,PDStopBits,PDFlowControl,blnPole,CharacterWidth,TestMessage,ComputerName,PDDisplayLine)values(" & VchTyeId & ",'" & Replace(cmbPolePort.Text, "'", "''") & "'," & Val(cmbPoleBitsPerSecond.Text) & ",'" & Replace(cmbPoleDataBits.Text, "'", "''") & "','" & Replace(cmbPoleParity.Text, "'", "''") & "','" & Replace(cmbPoleStopBits.Text, "'", "''") & "','" & Replace(cmbPoleFlowControl.Text, "'", "''") & "'," & IIf(tgsPoledisplay.Checked = True, 1, 0) & ", " & Val(TxtCharacterWidth.Text) & ", '" & Replace(TxtTestMessage.Text, "'", "") & "','" & Replace(StrComputerName, "'", "''") & "'," & Val(txtPoleDisplayLines.Text) & ")")
            Else
                ' The update writes the same pole columns as the insert and strips apostrophes
                ' from the test message in the same way.
                rs.Execute("update tblDeviceConfig  set PDPORT='" & Replace(cmbPolePort.Text, "'", "''") & "',PDBPS=" & Val(cmbPoleBitsPerSecond.Text) & ",PDdatabits='" & Replace(cmbPoleDataBits.Text, "'", "''") & "',PDParity='" & Replace(cmbPoleParity.Text, "'", "''") & "',PDStopBits='" & Replace(cmbPoleStopBits.Text, "'", "''") & "',PDFlowControl='" & Replace(cmbPoleFlowControl.Text, "'", "''") & "',blnPole=" & IIf(tgsPoledisplay.Checked = True, 1, 0) & ",CharacterWidth=" & Val(TxtCharacterWidth.Text) & ",TestMessage='" & Replace(TxtTestMessage.Text, "'", "") & "',ComputerName = '" & Replace(StrComputerName, "'", "''") & "' , PDDisplayLine =" & Val(txtPoleDisplayLines.Text) & " where TerminalConfigID=" & TerminalConfigID & "")
            End If

            ' This uses clearcontrol3, not the clearcontrol1 used by the barcode save, and runs
            ' only after the write succeeds.
            clearcontrol3()
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
