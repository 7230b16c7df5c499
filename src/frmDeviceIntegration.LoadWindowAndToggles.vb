' Partial class of the device-integration settings form that loads one voucher type's saved
' scanner, weighing-machine and pole-display settings into its controls and rebuilds the encoded
' field strings as the user edits them. loadwindow reads the stored row for a voucher type, fills
' the barcode, invoice, QR, weighing-machine and pole-display fields, falls back to clearing
' everything when nothing is stored, and then chooses a tab through FnFocus. The GET… functions
' and the invoice handler assemble comma-separated "name=length" layout strings from the field
' combos and length boxes. The toggle handlers send every on/off change to disablecontrol and
' keystrokes to KeyDownCode, and several buttons simply close the form.
Partial Public Class frmDeviceIntegration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the saved configuration for vchtypeid and sets up the tabs. Strtype names the machine
    ''' kind, and SqlComputerName is appended raw to the query's WHERE clause. Any exception is
    ''' shown in full through MsgBox and is not rethrown, so a failed load leaves the controls
    ''' partly filled.
    ''' </summary>
    Public Sub loadwindow(ByVal vchtypeid As Integer, ByVal Strtype As String, Optional ByVal SqlComputerName As String = "")
        Try

            Dim indexno As Integer = 0
            ' A zero id loads nothing, leaves the controls as they are and skips the tab logic, so
            ' indexno stays 0 and FnFocus opens the first tab.
            If vchtypeid = 0 Then
            Else
                VchTyeId = vchtypeid

                ' SqlComputerName follows the id directly with no separator, so any extra
                ' condition it carries must begin with its own space and keyword. With the default
                ' empty string, only the id filters the rows.
                rs.Open("select * from tblDeviceConfig where vchtypeID=" & vchtypeid & SqlComputerName)

                If Not rs.eof Then
                    ' Each toggle is changed only when its column is non-empty. Val turns the text
                    ' into a number, and any non-zero value switches the toggle on. For example,
                    ' "0" gives off, "1" or "2" gives on, and "" leaves the current state
                    ' unchanged.
                    If Not rs.fields("BlnBarcode") = "" Then tgsBarcodeScaning.Checked = IIf(Val(rs.fields("BlnBarcode")) = 0, 0, 1)
                    If Not rs.fields("blnPole") = "" Then tgsPoledisplay.Checked = IIf(Val(rs.fields("blnPole")) = 0, 0, 1)
                    If Not rs.fields("blnWeighingmachine") = "" Then tgsWM.Checked = IIf(Val(rs.fields("blnWeighingmachine")) = 0, 0, 1)
                    If Not rs.fields("blnInvoice") = "" Then tgsInvoiceNoScaning.Checked = IIf(Val(rs.fields("blnInvoice")) = 0, 0, 1)
                    If Not rs.fields("blnQRCode") = "" Then tgsQRCODEScaning.Checked = IIf(Val(rs.fields("blnQRCode")) = 0, 0, 1)
                    ' These columns are assigned without & "", unlike the combo values below,
                    ' which are concatenated with "" so that a DBNull column becomes an empty
                    ' string.
                    txtQtyFieldIdentificationValue.Text = rs.Item("BCQtyFieldVal")
                    txtWeightfiealdIdentification.Text = rs.Item("BCWeightFieldVal")
                    cmbSecondfeildnameandlength.Text = rs.Item("SecondFieldVal") & ""
                    cmbthirdfeildnameandlenghth.Text = rs.Item("ThirdFieldVal") & ""
                    cmbfourthfeildvalueandlength.Text = rs.Item("FourthFieldVal") & ""
                    cmbSixthfeildvalueandlength.Text = rs.Item("SixthFieldVal") & ""

                    'old database no need to make combobox blank, to set default value
                    If cmbSecondfeildnameandlength.Text = "" Then cmbSecondfeildnameandlength.Text = "Batch"
                    If cmbthirdfeildnameandlenghth.Text = "" Then cmbthirdfeildnameandlenghth.Text = "Weight"
                    If cmbfourthfeildvalueandlength.Text = "" Then cmbfourthfeildvalueandlength.Text = "Rate"
                    If cmbSixthfeildvalueandlength.Text = "" Then cmbSixthfeildvalueandlength.Text = "RateDecimal"
                    ' Val makes each length or factor numeric before it is shown. For example,
                    ' "12" stays "12", while a blank or non-numeric value shows as "0".
                    txtconversionfactor.Text = Val(rs.Item("ConversionFactor"))
                    txtSecondFeidlenght.Text = Val(rs.Item("SecondFieldLen"))
                    txtthirdfeildlengh.Text = Val(rs.Item("ThirdFieldLen"))
                    txtfourthfeildlength.Text = Val(rs.Item("FourthFieldLen"))
                    txtSixthfeildlength.Text = Val(rs.Item("SixthFieldLen"))
                    txtQuery.Text = rs.Item("QueryForCSV")
                    txtBarcodeString.Text = rs.Item("BCString")
                    'invoice number
                    txtcheckdigitidentificationvalue.Text = rs.Item("INcheckDigit")

                    ' Invoice-number layout: up to three named fields, each with a length.
                    ' txtcheckdigitidentificationvalue_TextChanged later combines them into
                    ' txtInvString.
                    cmbInvFirstfeildname.Text = rs.Item("INFirstFieldVal")
                    txtInvFirstfeildlength.Text = Val(rs.Item("INFirstFieldLen"))

                    cmbInvSecondfeildname.Text = rs.Item("INSecondFieldVal")
                    cmbInvThirdFieldname.Text = rs.Item("INThirdFieldVal")
                    txtInvSecondfeildlength.Text = Val(rs.Item("INSecondFieldLen"))
                    txtInvThirdFeildlength.Text = Val(rs.Item("INThirdFieldLen"))
                    txtBDevicemodelNo.Text = rs.Item("BDeviceModelNo")
                    txtInDeviceModelNo.Text = rs.Item("INDeviceModelNo")
                    ' Serial settings for the pole display (PD…) and the weighing machine (WM…)
                    ' are copied as text into their combos.
                    cmbPolePort.Text = rs.Item("PDPORT")
                    cmbPoleBitsPerSecond.Text = rs.Item("PDBPS")
                    cmbPoleDataBits.Text = rs.Item("PDdatabits")
                    cmbPoleParity.Text = rs.Item("PDParity")
                    cmbPoleStopBits.Text = rs.Item("PDStopBits")
                    cmbPoleFlowControl.Text = rs.Item("PDFlowControl")
                    cmbPort.Text = rs.Item("WMPORT")
                    cmbBitsPersecond.Text = rs.Item("WMBPS")
                    cmbdatabits.Text = rs.Item("WMdatabits")
                    cmbparity.Text = rs.Item("WMParity")
                    cmbstopbits.Text = rs.Item("WMStopBits")
                    cmbflowcontrol.Text = rs.Item("WMFlowControl")

                    TxtTestMessage.Text = rs.Item("TestMessage") & ""
                    TxtCharacterWidth.Text = Val(rs.Item("CharacterWidth"))
                    txtPoleDisplayLines.Text = Val(rs.Item("PDDisplayLine"))


                    'QR FIELD
                    txtDeviceModelNoQR.Text = rs.Item("QRDeviceModel")
                    ' The QR block repeats the barcode block column for column with a QR suffix,
                    ' including the same fallback defaults when a combo comes back empty.
                    txtQRCodeCheckDigit.Text = rs.Item("QRCodeIdentify")
                    txtQtyFieldIdentificationValueQR.Text = rs.Item("BCQtyFieldValQR")
                    txtWeightfiealdIdentificationQR.Text = rs.Item("BCWeightFieldValQR")
                    cmbSecondfeildnameandlengthQR.Text = rs.Item("SecondFieldValQR") & ""
                    cmbthirdfeildnameandlenghthQR.Text = rs.Item("ThirdFieldValQR") & ""
                    cmbfourthfeildvalueandlengthQR.Text = rs.Item("FourthFieldValQR") & ""
                    cmbSixthfeildvalueandlengthQR.Text = rs.Item("SixthFieldValQR") & ""

                    'old database no need to make combobox blank, to set default value
                    If cmbSecondfeildnameandlengthQR.Text = "" Then cmbSecondfeildnameandlengthQR.Text = "Batch"
                    If cmbthirdfeildnameandlenghthQR.Text = "" Then cmbthirdfeildnameandlenghthQR.Text = "Weight"
                    If cmbfourthfeildvalueandlengthQR.Text = "" Then cmbfourthfeildvalueandlengthQR.Text = "Rate"
                    If cmbSixthfeildvalueandlengthQR.Text = "" Then cmbSixthfeildvalueandlengthQR.Text = "RateDecimal"
                    txtconversionfactorQR.Text = Val(rs.Item("ConversionFactorQR"))
                    txtSecondFeidlenghtQR.Text = Val(rs.Item("SecondFieldLenQR"))
                    txtthirdfeildlenghQR.Text = Val(rs.Item("ThirdFieldLenQR"))
                    txtfourthfeildlengthQR.Text = Val(rs.Item("FourthFieldLenQR"))
                    txtSixthfeildlengthQR.Text = Val(rs.Item("SixthFieldLenQR"))
                    txtQRcodeString.Text = rs.Item("QRCodeString")
                Else
                    ' When no row is stored for this voucher type, every section is reset and the
                    ' controls are disabled through the shared helpers.
                    clearcontrol1()
                    clearcontrol2()
                    clearcontrol3()
                    clearcontrolInv()
                    clearcontrolQR()
                    disablecontrol()

                End If
                ' Stored in the form-level TypeOfMachine after the row is loaded.
                TypeOfMachine = Strtype
                ' The first enabled toggle in the order barcode, invoice, QR, weighing machine,
                ' pole display decides indexno. If none is on, indexno keeps 0.
                If tgsBarcodeScaning.Checked Then
                    indexno = 0
                ElseIf tgsInvoiceNoScaning.Checked Then
                    indexno = 1
                ElseIf tgsQRCODEScaning.Checked Then
                    indexno = 2
                ElseIf tgsWM.Checked Then
                    indexno = 3
                ElseIf tgsPoledisplay.Checked Then
                    indexno = 4
                End If

                ' Strtype maps to a tab index: WMB=0, WMBINV=1, WMBQR=2, WM=3, P=4. Any other
                ' value leaves the current tab selected.
                If Strtype = "WMB" Then
                    tbccontrol.SelectedIndex = 0
                ElseIf Strtype = "WMBINV" Then
                    tbccontrol.SelectedIndex = 1
                ElseIf Strtype = "WMBQR" Then
                    tbccontrol.SelectedIndex = 2
                ElseIf Strtype = "WM" Then
                    tbccontrol.SelectedIndex = 3
                ElseIf Strtype = "P" Then
                    tbccontrol.SelectedIndex = 4

                End If

            End If

            ' This runs after the Strtype choice and replaces it. For example, with Strtype "P"
            ' the form first switches to tab 4, but if barcode scanning is on, FnFocus(0) ends on
            ' tab 0.
            FnFocus(indexno)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Declared as a Function but returns no value, so callers use it only for its side effect. An
    ''' index that tbccontrol does not contain makes SelectTab throw, and the error is shown as a
    ''' warning instead of reaching loadwindow.
    ''' </summary>
    Private Function FnFocus(ByVal intFocus As Integer)
        Try
            tbccontrol.SelectTab(intFocus)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function


    ''' <summary>
    ''' Like Button4, Button2 and btncloseInvNo, this handler only closes the form.
    ''' </summary>
    Private Sub btnCloseWMWBarCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseWMWBarCode.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the barcode layout string whenever the quantity identifier changes.
    ''' </summary>
    Private Sub txtQtyFieldIdentificationValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQtyFieldIdentificationValue.TextChanged

        ' With On Error Resume Next, a failing line is skipped and the handler carries on. This
        ' matters if ActiveControl is Nothing, for example.
        On Error Resume Next
        ' Reacts only when the user is editing this box. Text set from code while another control
        ' has focus, as in loadwindow, does not trigger a rebuild.
        If sender.name <> Me.ActiveControl.Name Then Exit Sub

        txtBarcodeString.Text = GETtxtBarcodeString()

        ' A disabled barcode string box is cleared instead of showing the rebuilt layout.
        If txtBarcodeString.Enabled = False Then txtBarcodeString.Text = ""

        ' The warning comes after the string has been rebuilt, so a short identifier still reaches
        ' txtBarcodeString. For example, "12" shows the five-second notice, and "123" does not.
        If Len(sender.Text) < 3 Then
            NotifyIcon("Weighing Machine Qty Field", "Need to give three digit identificaion field for qty field", 5000)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Builds "qty/weight" and then adds ",name=length" for each of the four combos not set to
    ''' &lt;NONE&gt;, compared case-insensitively. For example, 123 and 456 with Batch=4, third
    ''' &lt;None&gt;, Rate=5 and RateDecimal=2 give "123/456,Batch=4,Rate=5,RateDecimal=2". If an
    ''' exception occurs, the text built so far is returned.
    ''' </summary>
    Private Function GETtxtBarcodeString() As String
        Try
            GETtxtBarcodeString = ""
            GETtxtBarcodeString = txtQtyFieldIdentificationValue.Text.ToString & "/" & txtWeightfiealdIdentification.Text.ToString
            If cmbSecondfeildnameandlength.Text.ToUpper <> "<NONE>" Then GETtxtBarcodeString = GETtxtBarcodeString & "," & cmbSecondfeildnameandlength.Text.ToString & "=" & txtSecondFeidlenght.Text
            If cmbthirdfeildnameandlenghth.Text.ToUpper <> "<NONE>" Then GETtxtBarcodeString = GETtxtBarcodeString & "," & cmbthirdfeildnameandlenghth.Text.ToString & "=" & txtthirdfeildlengh.Text
            If cmbfourthfeildvalueandlength.Text.ToUpper <> "<NONE>" Then GETtxtBarcodeString = GETtxtBarcodeString & "," & cmbfourthfeildvalueandlength.Text.ToString & "=" & txtfourthfeildlength.Text
            If cmbSixthfeildvalueandlength.Text.ToUpper <> "<NONE>" Then GETtxtBarcodeString = GETtxtBarcodeString & "," & cmbSixthfeildvalueandlength.Text.ToString & "=" & txtSixthfeildlength.Text
            GETtxtBarcodeString = GETtxtBarcodeString
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Same layout as GETtxtBarcodeString, with the QR identifier placed in front. For example,
    ''' "QR", "11" and "22" with only Batch=4 active give "QR,11/22,Batch=4".
    ''' </summary>
    Private Function GETtxtBarcodeStringQR() As String
        Try
            GETtxtBarcodeStringQR = ""
            GETtxtBarcodeStringQR = txtQRCodeCheckDigit.Text & "," & txtQtyFieldIdentificationValueQR.Text.ToString & "/" & txtWeightfiealdIdentificationQR.Text.ToString
            If cmbSecondfeildnameandlengthQR.Text.ToUpper <> "<NONE>" Then GETtxtBarcodeStringQR = GETtxtBarcodeStringQR & "," & cmbSecondfeildnameandlengthQR.Text.ToString & "=" & txtSecondFeidlenghtQR.Text
            If cmbthirdfeildnameandlenghthQR.Text.ToUpper <> "<NONE>" Then GETtxtBarcodeStringQR = GETtxtBarcodeStringQR & "," & cmbthirdfeildnameandlenghthQR.Text.ToString & "=" & txtthirdfeildlenghQR.Text
            If cmbfourthfeildvalueandlengthQR.Text.ToUpper <> "<NONE>" Then GETtxtBarcodeStringQR = GETtxtBarcodeStringQR & "," & cmbfourthfeildvalueandlengthQR.Text.ToString & "=" & txtfourthfeildlengthQR.Text
            If cmbSixthfeildvalueandlengthQR.Text.ToUpper <> "<NONE>" Then GETtxtBarcodeStringQR = GETtxtBarcodeStringQR & "," & cmbSixthfeildvalueandlengthQR.Text.ToString & "=" & txtSixthfeildlengthQR.Text
            GETtxtBarcodeStringQR = GETtxtBarcodeStringQR
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Wired to txtInvFirstfeildlength.TextChanged, so txtInvString is rebuilt only when the first
    ''' invoice field length changes. Edits to the other invoice controls do not refresh it on their
    ''' own.
    ''' </summary>
    Private Sub txtcheckdigitidentificationvalue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvFirstfeildlength.TextChanged
        Try
            Dim invString As String = ""
            ' The check-digit text is paired with its own character count. For example, "INV"
            ' becomes "INV=3", and adding First field "Bill" with length 6 gives "INV=3,Bill=6".
            invString = txtcheckdigitidentificationvalue.Text & "=" & Len(txtcheckdigitidentificationvalue.Text).ToString
            If cmbInvFirstfeildname.Text.ToUpper <> "<NONE>" Then invString = invString & "," & cmbInvFirstfeildname.Text & "=" & txtInvFirstfeildlength.Text
            If cmbInvSecondfeildname.Text.ToUpper <> "<NONE>" Then invString = invString & "," & cmbInvSecondfeildname.Text & "=" & txtInvSecondfeildlength.Text
            If cmbInvThirdFieldname.Text.ToUpper <> "<NONE>" Then invString = invString & "," & cmbInvThirdFieldname.Text & "=" & txtInvThirdFeildlength.Text
            txtInvString.Text = invString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#Region "Common"

    ''' <summary>
    ''' Every toggle change, whether made by the user or from code, goes through disablecontrol, so
    ''' the enabled state of the inputs follows the current toggles.
    ''' </summary>
    Private Sub tgsBarcodeScaning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsBarcodeScaning.CheckedChanged
        disablecontrol()
    End Sub
    Private Sub tgsInvoiceNoScaning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsInvoiceNoScaning.CheckedChanged
        disablecontrol()
    End Sub

    Private Sub tgsPoledisplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsPoledisplay.CheckedChanged
        disablecontrol()
    End Sub

    Private Sub tgsWM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsWM.CheckedChanged
        disablecontrol()
    End Sub

    ''' <summary>
    ''' Key presses on the toggles are passed to the shared KeyDownCode handler with their event
    ''' arguments.
    ''' </summary>
    Private Sub tgsBarcodeScaning_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsBarcodeScaning.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsInvoiceNoScaning_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsInvoiceNoScaning.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsWM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsWM.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsPoledisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsPoledisplay.KeyDown
        KeyDownCode(e)
    End Sub
    Private Sub btncloseInvNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncloseInvNo.Click
        Me.Close()
    End Sub


#End Region

End Class
