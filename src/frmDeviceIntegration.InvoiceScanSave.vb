' Saves the device scanning settings for one voucher type and computer into tblDeviceConfig, and
' holds two small form handlers. The save reads the form's barcode and invoice field settings and
' looks up an existing row by voucher type and computer name. It inserts a new row when none is
' found and otherwise updates that row by its TerminalConfigID. The close button and the QR toggle
' handler have no part in the save.
Imports DCS.BarcodeFree
Imports System.Drawing.Imaging


Partial Public Class frmDeviceIntegration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is written unless an invoice device model number is entered, and the form stays open
    ''' afterwards.
    ''' </summary>
    Private Sub BtnSaveInv_Click(sender As Object, e As EventArgs) Handles BtnSaveInv.Click
        Try

            ' Trim means a model number made only of spaces is also rejected.
            If Trim(txtInDeviceModelNo.Text.ToString) = "" Then
                MessageBox.Show("Enter Device Model No")
                txtInDeviceModelNo.Focus()
                Exit Sub
            End If

            ' When the label's Tag reads as 0, the settings are tied to the computer name shown in
            ' the label. Otherwise the name is blank, so the row is keyed by voucher type alone
            ' with an empty ComputerName.
            If Val(lblComputer.Tag) = 0 Then
                StrComputerName = lblComputer.Text
            Else
                StrComputerName = ""
            End If

            ' A lookup result that Val reads as 0 means no row exists yet. Quotes in the name are
            ' doubled so it stays inside the SQL string literal, for example O'Neil becomes
            ' O''Neil.
            TerminalConfigID = Val(GetTableValue("tblDeviceConfig", "TerminalConfigID", " where vchtypeID = " & VchTyeId & " and ComputerName ='" & Replace(StrComputerName, "'", "''") & "'"))

            ' A disabled barcode string box is cleared first, so its old text is not stored in
            ' BCString.
            If txtBarcodeString.Enabled = False Then
                txtBarcodeString.Text = ""
            End If

            If TerminalConfigID = 0 Then
                ' The toggles are stored as 1 or 0. Numeric boxes pass through Val, so "12abc" is
                ' saved as 12. Text values have their single quotes doubled. INFirstFieldlen
                ' receives the Val result written as a quoted literal.
                rs.Execute("insert into tblDeviceConfig(vchtypeID,BlnBarcode,BCQtyFieldVal,BCWeightFieldVal,SecondFieldVal,ThirdFieldVal,FourthFieldVal,ConversionFactor,SecondFieldLen,ThirdFieldLen,FourthFieldLen,QueryForCSV,BCString,INcheckDigit,INSecondFieldVal,INThirdFieldVal,INSecondFieldLen,INThirdFieldLen,BDeviceModelNo,INDeviceModelNo,blnInvoice,InString,SixthFieldVal,SixthFieldLen,ComputerName,INFirstFieldlen,INFirstFieldVal)values(" & VchTyeId & "," & IIf(tgsBarcodeScaning.Checked = True, 1, 0) & ",'" & Replace(txtQtyFieldIdentificationValue.Text.ToString, "'", "''") & "','" & Replace(txtWeightfiealdIdentification.Text.ToString, "'", "''") & "','" & Replace(cmbSecondfeildnameandlength.Text, "'", "''") & "','" & Replace(cmbthirdfeildnameandlenghth.Text, "'", "''") & "','" & Replace(cmbfourthfeildvalueandlength.Text, "'", "''") & "'," & Val(txtconversionfactor.Text) & "," & Val(txtSecondFeidlenght.Text) & "," & Val(txtthirdfeildlengh.Text) & "," & Val(txtfourthfeildlength.Text) & ",'" & Replace(txtQuery.Text, "'", "''") & "','" & Replace(txtBarcodeString.Text.ToString, "'", "''") & "','" & Replace(txtcheckdigitidentificationvalue.Text.ToString, "'", "''") & "','" & Replace(cmbInvSecondfeildname.Text, "'", "''") & "','" & Replace(cmbInvThirdFieldname.Text, "'", "''") & "'," & Val(txtInvSecondfeildlength.Text) & "," & Val(txtInvThirdFeildlength.Text) & ",'" & Replace(txtBDevicemodelNo.Text.ToString, "'", "''") & "','" & Replace(txtInDeviceModelNo.Text.ToString, "'", "''") & "'," & IIf(tgsInvoiceNoScaning.Checked = True, 1, 0) & ",'" & Replace(txtInvString.Text.ToString, "'", "''") & "','" & Replace(cmbSixthfeildvalueandlength.Text, "'", "''") & "'," & Val(txtSixthfeildlength.Text) & ",'" & Replace(StrComputerName, "'", "''") & "','" & Val(txtInvFirstfeildlength.Text) & "','" & Replace(cmbInvFirstfeildname.Text, "'", "''") & "')")
            Else
                ' The same settings overwrite the row found by TerminalConfigID, and vchtypeID is
                ' left unchanged. Here INFirstFieldlen takes the raw box text with quotes doubled,
                ' not a Val result.
                rs.Execute("update tblDeviceConfig set BlnBarcode=" & IIf(tgsBarcodeScaning.Checked = True, 1, 0) & ",BCQtyFieldVal='" & Replace(txtQtyFieldIdentificationValue.Text.ToString, "'", "''") & "',BCWeightFieldVal='" & Replace(txtWeightfiealdIdentification.Text.ToString, "'", "''") & "',SecondFieldVal='" & Replace(cmbSecondfeildnameandlength.Text, "'", "''") & "',ThirdFieldVal='" & Replace(cmbthirdfeildnameandlenghth.Text, "'", "''") & "',FourthFieldVal='" & Replace(cmbfourthfeildvalueandlength.Text, "'", "''") & "',ConversionFactor=" & Val(txtconversionfactor.Text) & ",SecondFieldLen=" & Val(txtSecondFeidlenght.Text) & ",ThirdFieldLen=" & Val(txtthirdfeildlengh.Text) & ",FourthFieldLen=" & Val(txtfourthfeildlength.Text) & ",QueryForCSV='" & Replace(txtQuery.Text, "'", "''") & "',BCString='" & Replace(txtBarcodeString.Text.ToString, "'", "''") & "',INcheckDigit='" & Replace(txtcheckdigitidentificationvalue.Text.ToString, "'", "''") & "',INSecondFieldVal='" & Replace(cmbInvSecondfeildname.Text, "'", "''") & "',INThirdFieldVal='" & Replace(cmbInvThirdFieldname.Text, "'", "''") & "',INSecondFieldLen= " & Val(txtInvSecondfeildlength.Text) & ",INThirdFieldLen= " & Val(txtInvThirdFeildlength.Text) & ",BDeviceModelNo='" & Replace(txtBDevicemodelNo.Text.ToString, "'", "''") & "',INDeviceModelNo='" & Replace(txtInDeviceModelNo.Text.ToString, "'", "''") & "',blnInvoice=" & IIf(tgsInvoiceNoScaning.Checked = True, 1, 0) & ",InString='" & Replace(txtInvString.Text.ToString, "'", "''") & "',SixthFieldVal='" & Replace(cmbSixthfeildvalueandlength.Text, "'", "''") & "',SixthFieldLen = " & Val(txtSixthfeildlength.Text) & ",ComputerName ='" & Replace(StrComputerName, "'", "''") & "',INFirstFieldVal='" & Replace(cmbInvFirstfeildname.Text, "'", "''") & "',INFirstFieldlen='" & Replace(txtInvFirstfeildlength.Text, "'", "''") & "'  where TerminalConfigID=" & TerminalConfigID)
            End If

            ' The form is reset and closed only after the insert or update has run. Any exception
            ' skips both steps.
            clearcontrolInv()
            Close()

        Catch ex As Exception
            ' Database or conversion errors are shown as a warning titled with the product name.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btnCloseQRCode_Click(sender As Object, e As EventArgs) Handles btnCloseQRCode.Click
        Close()
    End Sub

    Private Sub tgsQRCODEScaning_CheckedChanged(sender As Object, e As EventArgs) Handles tgsQRCODEScaning.CheckedChanged
        ' disablecontrol runs whenever the QR toggle changes state, whether it is switched on or
        ' off.
        disablecontrol()
    End Sub

End Class
