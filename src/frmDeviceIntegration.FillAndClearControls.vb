' Edits serial-device and scanner settings for the form. btnsave_Click writes the weighing-machine
' serial settings into tblDeviceConfig, keyed by voucher type and computer name, through the
' shared recordset rs. FillControls loads defaults, the COM port lists and the computer list. Each
' clearcontrol routine restores one group of controls. disablecontrol turns each group on or off
' from its toggle and rebuilds the preview strings. FillControls should run first, because it
' fills the port combos and sets lblComputer.Tag, and btnsave_Click reads that Tag to choose
' between the machine-specific row and the all-machines row.
Imports System.Math
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports ThoughtWorks.QRCode.Codec.Util

Partial Public Class frmDeviceIntegration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The target row is chosen by lblComputer.Tag. A Tag of 0 saves under the name shown in
    ''' lblComputer. Any other value saves under an empty computer name, so the row holds the shared
    ''' settings. The row is then inserted or updated, and the form closes.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            If Val(lblComputer.Tag) = 0 Then
                StrComputerName = lblComputer.Text
            Else
                StrComputerName = ""
            End If
            ' Single quotes are doubled so that a name containing a quote stays inside the SQL
            ' literal. Val turns an empty or non-numeric lookup result into 0, and the next test
            ' treats 0 as "no row yet".
            TerminalConfigID = Val(GetTableValue("tblDeviceConfig", "TerminalConfigID", " where vchtypeID = " & VchTyeId & " And computerName = '" & Replace(StrComputerName, "'", "''") & "'"))
            If TerminalConfigID = 0 Then
                ' The baud rate passes through Val, so non-numeric text such as "abc" is stored as
                ' 0. The other serial values are stored as quoted text, and the toggle is stored
                ' as 1 or 0.
                rs.Execute("insert into tblDeviceConfig(vchtypeID,WMPORT,WMBPS,WMdatabits,WMParity,WMStopBits,WMFlowControl,blnWeighingmachine,ComputerName)values(" & VchTyeId & ",'" & Replace(cmbPort.Text, "'", "''") & "'," & Val(cmbBitsPersecond.Text) & ",'" & Replace(cmbdatabits.Text, "'", "''") & "','" & Replace(cmbparity.Text, "'", "''") & "','" & Replace(cmbstopbits.Text, "'", "''") & "','" & Replace(cmbflowcontrol.Text, "'", "''") & "'," & IIf(tgsWM.Checked = True, 1, 0) & ",'" & Replace(StrComputerName, "'", "''") & "')")
            Else
                ' The update is keyed by TerminalConfigID. ComputerName is rewritten with the same
                ' value used in the lookup, so the row keeps matching that lookup on later saves.
                rs.Execute("Update tblDeviceConfig set WMPORT='" & Replace(cmbPort.Text, "'", "''") & "',WMBPS=" & Val(cmbBitsPersecond.Text) & ",WMdatabits='" & Replace(cmbdatabits.Text, "'", "''") & "',WMParity='" & Replace(cmbparity.Text, "'", "''") & "',WMStopBits='" & Replace(cmbstopbits.Text, "'", "''") & "',WMFlowControl='" & Replace(cmbflowcontrol.Text, "'", "''") & "',blnWeighingmachine=" & IIf(tgsWM.Checked = True, 1, 0) & ",ComputerName = '" & Replace(StrComputerName, "'", "''") & "' where TerminalConfigID=" & TerminalConfigID)
            End If
            ' The serial combos and the weighing toggle are reset before the form closes. The port
            ' combo is left as it is.
            clearcontrol2()
            Me.Close()
        Catch ex As Exception
            ' On any exception the message is shown and Me.Close is skipped, so the form stays
            ' open with its values intact.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub
    ''' <summary>
    ''' Every group receives the same defaults that the clearcontrol routines use. Setting
    ''' SelectedIndex above a combo's item count throws. For example, index 3 needs at least four
    ''' items. The Catch then skips every later assignment, including the port and computer lists.
    ''' </summary>
    Sub FillControls()
        Try
            txtconversionfactor.Text = "1000"
            txtQtyFieldIdentificationValue.Text = "111"
            txtWeightfiealdIdentification.Text = "222"
            cmbSecondfeildnameandlength.SelectedIndex = 0
            cmbthirdfeildnameandlenghth.SelectedIndex = 1
            cmbfourthfeildvalueandlength.SelectedIndex = 2
            cmbSixthfeildvalueandlength.SelectedIndex = 3
            txtcheckdigitidentificationvalue.Text = "##"
            cmbInvFirstfeildname.SelectedIndex = 0
            cmbInvSecondfeildname.SelectedIndex = 1
            cmbInvThirdFieldname.SelectedIndex = 2
            ' Integers are assigned straight to Text and rely on implicit conversion to String.
            txtInvFirstfeildlength.Text = 2
            txtInvSecondfeildlength.Text = 4
            txtInvThirdFeildlength.Text = 6

            cmbBitsPersecond.SelectedIndex = 0
            cmbdatabits.SelectedIndex = 0
            cmbparity.SelectedIndex = 0
            cmbflowcontrol.SelectedIndex = 0
            cmbstopbits.SelectedIndex = 0

            cmbPoleBitsPerSecond.SelectedIndex = 0
            cmbPoleDataBits.SelectedIndex = 0
            cmbPoleParity.SelectedIndex = 0
            cmbPoleFlowControl.SelectedIndex = 0
            cmbPoleStopBits.SelectedIndex = 0

            TxtCharacterWidth.Text = 20
            txtPoleDisplayLines.Text = 2

            ' Items are appended, not replaced. Each call therefore adds COM1 through COM16 again
            ' to both port combos.
            For i As Integer = 1 To 16
                cmbPort.Items.Add("COM" & i)
                cmbPolePort.Items.Add("COM" & i)
            Next i
            ' Index 0 is COM1 only if both port combos were empty before the loop.
            cmbPolePort.SelectedIndex = 0
            cmbPort.SelectedIndex = 0
            txtSecondFeidlenght.Text = "5"
            txtthirdfeildlengh.Text = "4"
            txtfourthfeildlength.Text = "2"
            txtSixthfeildlength.Text = "2"

            txtconversionfactorQR.Text = "1000"
            txtQtyFieldIdentificationValueQR.Text = "111"
            txtWeightfiealdIdentificationQR.Text = "222"
            cmbSecondfeildnameandlengthQR.SelectedIndex = 0
            cmbthirdfeildnameandlenghthQR.SelectedIndex = 1
            cmbfourthfeildvalueandlengthQR.SelectedIndex = 2
            cmbSixthfeildvalueandlengthQR.SelectedIndex = 3
            txtQRCodeCheckDigit.Text = "$$"
            txtSecondFeidlenghtQR.Text = "5"
            txtthirdfeildlenghQR.Text = "4"
            txtfourthfeildlengthQR.Text = "2"
            txtSixthfeildlengthQR.Text = "2"
            ' A Tag of 0 marks the local machine as the save target. btnsave_Click reads this Tag
            ' and the label text.
            lblComputer.Text = ""
            lblComputer.Tag = 0
            lblComputer.Text = DCSApp.StrComputerName
            lstComputerName.Items.Clear()
            ' The list is rebuilt in this order: the all-machines entry, then the local machine,
            ' then every other machine found in the table.
            lstComputerName.AddItem("Settings for All Machines (Not Machine Specific)", 10100, "10100")
            lstComputerName.AddItem(DCSApp.StrComputerName, 0, "0")

            ' The local machine is excluded because it was already added. Blank names are excluded
            ' because they are the all-machines rows. Together these keep each name in the list
            ' once. The Id and ItemData columns are constants that the loop does not read.
            rs.Open("Select distinct ComputerName , 0 as Id , 0 as ItemData from tblDeviceConfig where ComputerName <> '" & Replace(DCSApp.StrComputerName, "'", "''") & "' and ComputerName <> ''")
            ' rs is the same recordset object that btnsave_Click uses to Execute its insert or
            ' update.
            Do Until rs.eof
                lstComputerName.AddItem(rs("computerName"), 0, "0")
                rs.MoveNext()
            Loop

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Restores the invoice-number defaults from FillControls and empties the model number and the
    ''' preview string. Switching the invoice toggle off lets disablecontrol disable the group on
    ''' its next run.
    ''' </summary>
    Sub clearcontrolInv()
        Try
            txtcheckdigitidentificationvalue.Text = "##"
            cmbInvFirstfeildname.SelectedIndex = 0
            cmbInvSecondfeildname.SelectedIndex = 1
            cmbInvThirdFieldname.SelectedIndex = 2
            txtInvFirstfeildlength.Text = 2
            txtInvSecondfeildlength.Text = 4
            txtInvThirdFeildlength.Text = 6
            txtInDeviceModelNo.Text = ""
            txtInvString.Text = ""
            tgsInvoiceNoScaning.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Restores the QR defaults and clears the model number and the QR string. Besides the QR
    ''' toggle, it also switches off the barcode and invoice toggles, though their fields keep their
    ''' values.
    ''' </summary>
    Sub clearcontrolQR()
        Try
            txtconversionfactorQR.Text = "1000"
            txtQtyFieldIdentificationValueQR.Text = "111"
            txtWeightfiealdIdentificationQR.Text = "222"
            cmbSecondfeildnameandlengthQR.SelectedIndex = 0
            cmbthirdfeildnameandlenghthQR.SelectedIndex = 1
            cmbfourthfeildvalueandlengthQR.SelectedIndex = 2
            cmbSixthfeildvalueandlengthQR.SelectedIndex = 3
            txtQRCodeCheckDigit.Text = "$$"
            txtSecondFeidlenghtQR.Text = "5"
            txtthirdfeildlenghQR.Text = "4"
            txtfourthfeildlengthQR.Text = "2"
            txtSixthfeildlengthQR.Text = "2"
            txtDeviceModelNoQR.Text = ""
            txtQRcodeString.Text = ""
            tgsBarcodeScaning.Checked = False
            tgsInvoiceNoScaning.Checked = False
            tgsQRCODEScaning.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Restores the barcode defaults. It also resets txtcheckdigitidentificationvalue and the
    ''' invoice toggle, which disablecontrol handles with the invoice group.
    ''' </summary>
    Sub clearcontrol1()
        Try
            txtconversionfactor.Text = "1000"
            txtQtyFieldIdentificationValue.Text = "111"
            txtWeightfiealdIdentification.Text = "222"
            cmbSecondfeildnameandlength.SelectedIndex = 0
            cmbthirdfeildnameandlenghth.SelectedIndex = 1
            cmbfourthfeildvalueandlength.SelectedIndex = 2
            cmbSixthfeildvalueandlength.SelectedIndex = 3
            txtcheckdigitidentificationvalue.Text = "##"

            txtSecondFeidlenght.Text = "5"
            txtthirdfeildlengh.Text = "4"
            txtfourthfeildlength.Text = "2"
            txtSixthfeildlength.Text = "2"
            txtBDevicemodelNo.Text = ""
            txtBarcodeString.Text = ""
            txtQuery.Text = ""
            tgsBarcodeScaning.Checked = False
            tgsInvoiceNoScaning.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Resets the weighing-machine serial settings and switches its toggle off. The selected COM
    ''' port is kept.
    ''' </summary>
    Sub clearcontrol2()
        Try
            cmbBitsPersecond.SelectedIndex = 0
            cmbdatabits.SelectedIndex = 0
            cmbparity.SelectedIndex = 0
            cmbflowcontrol.SelectedIndex = 0
            cmbstopbits.SelectedIndex = 0
            tgsWM.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Restores the pole-display defaults, including a fixed test message, a width of 20 and 2
    ''' lines, and switches the pole-display toggle off.
    ''' </summary>
    Sub clearcontrol3()
        Try
            cmbPoleBitsPerSecond.SelectedIndex = 0
            cmbPoleDataBits.SelectedIndex = 0
            cmbPoleParity.SelectedIndex = 0
            cmbPoleFlowControl.SelectedIndex = 0
            cmbPoleStopBits.SelectedIndex = 0
            TxtTestMessage.Text = "IxmeDor"
            TxtCharacterWidth.Text = 20
            txtPoleDisplayLines.Text = 2
            tgsPoledisplay.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Five groups are handled in turn: barcode, QR, invoice, weighing machine and pole display.
    ''' Each toggle enables or disables its group. In the barcode, QR and invoice groups the
    ''' field-name combos stay disabled even when the group is on, so only the lengths and
    ''' identifiers are editable. Turning a group on rebuilds its preview string from the current
    ''' values, and turning it off empties that string. Each ElseIf on Checked = True behaves as a
    ''' plain Else.
    ''' </summary>
    Sub disablecontrol()
        Try
            If tgsBarcodeScaning.Checked = False Then
                txtBDevicemodelNo.Enabled = False
                txtQtyFieldIdentificationValue.Enabled = False
                txtWeightfiealdIdentification.Enabled = False
                cmbSecondfeildnameandlength.Enabled = False
                txtSecondFeidlenght.Enabled = False
                cmbthirdfeildnameandlenghth.Enabled = False
                txtthirdfeildlengh.Enabled = False
                cmbfourthfeildvalueandlength.Enabled = False
                txtfourthfeildlength.Enabled = False
                cmbSixthfeildvalueandlength.Enabled = False
                txtSixthfeildlength.Enabled = False
                txtconversionfactor.Enabled = False
                txtBarcodeString.Enabled = False
                txtBarcodeString.Text = ""
            ElseIf tgsBarcodeScaning.Checked = True Then
                txtBDevicemodelNo.Enabled = True
                txtQtyFieldIdentificationValue.Enabled = True
                txtWeightfiealdIdentification.Enabled = True
                cmbSecondfeildnameandlength.Enabled = False
                txtSecondFeidlenght.Enabled = True
                cmbthirdfeildnameandlenghth.Enabled = False
                txtthirdfeildlengh.Enabled = True
                cmbfourthfeildvalueandlength.Enabled = False
                txtfourthfeildlength.Enabled = True
                cmbSixthfeildvalueandlength.Enabled = False
                txtSixthfeildlength.Enabled = True
                txtconversionfactor.Enabled = True
                txtBarcodeString.Enabled = True

                ' The barcode preview is recomputed from the current field values each time this
                ' routine runs, replacing any manual edit.
                txtBarcodeString.Text = GETtxtBarcodeString()

            End If
            If tgsQRCODEScaning.Checked = False Then
                txtDeviceModelNoQR.Enabled = False
                txtQRCodeCheckDigit.Enabled = False
                txtQtyFieldIdentificationValueQR.Enabled = False
                txtWeightfiealdIdentificationQR.Enabled = False
                cmbSecondfeildnameandlengthQR.Enabled = False
                txtSecondFeidlenghtQR.Enabled = False
                cmbthirdfeildnameandlenghthQR.Enabled = False
                txtthirdfeildlenghQR.Enabled = False
                cmbfourthfeildvalueandlengthQR.Enabled = False
                txtfourthfeildlengthQR.Enabled = False
                cmbSixthfeildvalueandlengthQR.Enabled = False
                txtSixthfeildlengthQR.Enabled = False
                txtconversionfactorQR.Enabled = False
                txtQRcodeString.Enabled = False
                txtQRcodeString.Text = ""
            ElseIf tgsQRCODEScaning.Checked = True Then
                txtDeviceModelNoQR.Enabled = True
                txtQRCodeCheckDigit.Enabled = True
                txtQtyFieldIdentificationValueQR.Enabled = True
                txtWeightfiealdIdentificationQR.Enabled = True
                cmbSecondfeildnameandlengthQR.Enabled = False
                txtSecondFeidlenghtQR.Enabled = True
                cmbthirdfeildnameandlenghthQR.Enabled = False
                txtthirdfeildlenghQR.Enabled = True
                cmbfourthfeildvalueandlengthQR.Enabled = False
                txtfourthfeildlengthQR.Enabled = True
                cmbSixthfeildvalueandlengthQR.Enabled = False
                txtSixthfeildlengthQR.Enabled = True
                txtconversionfactorQR.Enabled = True
                txtQRcodeString.Enabled = True

                ' The QR preview comes from its own builder, so its fields stay separate from the
                ' barcode ones.
                txtQRcodeString.Text = GETtxtBarcodeStringQR()
            End If

            If tgsInvoiceNoScaning.Checked = False Then
                txtInDeviceModelNo.Enabled = False
                txtcheckdigitidentificationvalue.Enabled = False
                txtInvSecondfeildlength.Enabled = False
                cmbInvSecondfeildname.Enabled = False
                cmbInvThirdFieldname.Enabled = False
                txtInvThirdFeildlength.Enabled = False
                cmbInvFirstfeildname.Enabled = False
                txtInvFirstfeildlength.Enabled = False
                txtInvString.Text = ""
            ElseIf tgsInvoiceNoScaning.Checked = True Then
                txtInDeviceModelNo.Enabled = True
                txtcheckdigitidentificationvalue.Enabled = True
                txtInvSecondfeildlength.Enabled = True
                cmbInvSecondfeildname.Enabled = False
                cmbInvThirdFieldname.Enabled = False
                txtInvThirdFeildlength.Enabled = True
                cmbInvFirstfeildname.Enabled = False
                txtInvFirstfeildlength.Enabled = True
                Dim StrInvString As String = ""

                StrInvString = txtcheckdigitidentificationvalue.Text & "=" & Len(txtcheckdigitidentificationvalue.Text).ToString
                If cmbInvFirstfeildname.Text.ToUpper <> "<NONE>" Then
                    StrInvString = StrInvString & "," & cmbInvFirstfeildname.Text & "=" & txtInvFirstfeildlength.Text
                End If
                If cmbInvSecondfeildname.Text.ToUpper <> "<NONE>" Then
                    StrInvString = StrInvString & "," & cmbInvSecondfeildname.Text & "=" & txtInvSecondfeildlength.Text
                End If
                If cmbInvThirdFieldname.Text.ToUpper <> "<NONE>" Then
                    StrInvString = StrInvString & "," & cmbInvThirdFieldname.Text & "=" & txtInvThirdFeildlength.Text
                End If

                txtInvString.Text = StrInvString
            End If

            ' The port combo is switched with the other serial combos because btnsave_Click stores
            ' all of them together.
            If tgsWM.Checked = False Then
                cmbPort.Enabled = False
                cmbBitsPersecond.Enabled = False
                cmbdatabits.Enabled = False
                cmbparity.Enabled = False
                cmbstopbits.Enabled = False
                cmbflowcontrol.Enabled = False
            ElseIf tgsWM.Checked = True Then
                cmbPort.Enabled = True
                cmbBitsPersecond.Enabled = True
                cmbdatabits.Enabled = True
                cmbparity.Enabled = True
                cmbstopbits.Enabled = True
                cmbflowcontrol.Enabled = True
            End If

            ' The pole-display port, its serial settings, the character width, the line count and
            ' the test message all follow one toggle.
            If tgsPoledisplay.Checked = False Then
                cmbPolePort.Enabled = False
                cmbPoleBitsPerSecond.Enabled = False
                cmbPoleDataBits.Enabled = False
                cmbPoleParity.Enabled = False
                cmbPoleStopBits.Enabled = False
                cmbPoleFlowControl.Enabled = False
                TxtCharacterWidth.Enabled = False
                TxtTestMessage.Enabled = False
                txtPoleDisplayLines.Enabled = False
            ElseIf tgsPoledisplay.Checked = True Then
                cmbPolePort.Enabled = True
                cmbPoleBitsPerSecond.Enabled = True
                cmbPoleDataBits.Enabled = True
                cmbPoleParity.Enabled = True
                cmbPoleStopBits.Enabled = True
                cmbPoleFlowControl.Enabled = True
                TxtCharacterWidth.Enabled = True
                TxtTestMessage.Enabled = True
                txtPoleDisplayLines.Enabled = True

            End If

            If txtBarcodeString.Enabled = False Then
                txtBarcodeString.Text = ""
            End If


        Catch ex As Exception
            ' An exception stops this routine partway, so the groups after the failing step keep
            ' their previous enabled state and text.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

End Class
