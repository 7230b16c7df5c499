Partial Class frmDeviceIntegration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanelDCS6 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS32 = New DCSCustomControls.LabelDCS()
        Me.lstComputerName = New DCSCustomControls.ListBoxDCS()
        Me.lblComputer = New DCSCustomControls.LabelDCS()
        Me.tbccontrol = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblBarcodeScaning = New DCSCustomControls.LabelDCS()
        Me.tgsBarcodeScaning = New JCS.ToggleSwitch()
        Me.lblDevicemodelno1 = New DCSCustomControls.LabelDCS()
        Me.txtBDevicemodelNo = New DCSCustomControls.TextBoxDCS()
        Me.lblQtyfiledIdentificationValue = New DCSCustomControls.LabelDCS()
        Me.txtQtyFieldIdentificationValue = New DCSCustomControls.TextBoxDCS()
        Me.lblweightfeildIdentification = New DCSCustomControls.LabelDCS()
        Me.txtWeightfiealdIdentification = New DCSCustomControls.TextBoxDCS()
        Me.lblfieldName = New DCSCustomControls.LabelDCS()
        Me.lblLength = New DCSCustomControls.LabelDCS()
        Me.lblsecondfeildnameandlength = New DCSCustomControls.LabelDCS()
        Me.cmbSecondfeildnameandlength = New DCSCustomControls.ComboBoxDCS()
        Me.txtSecondFeidlenght = New DCSCustomControls.TextBoxDCS()
        Me.lblthirdfeildnameandlenth = New DCSCustomControls.LabelDCS()
        Me.cmbthirdfeildnameandlenghth = New DCSCustomControls.ComboBoxDCS()
        Me.txtthirdfeildlengh = New DCSCustomControls.TextBoxDCS()
        Me.lblfourthfieldnameandlength = New DCSCustomControls.LabelDCS()
        Me.cmbfourthfeildvalueandlength = New DCSCustomControls.ComboBoxDCS()
        Me.txtfourthfeildlength = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.cmbSixthfeildvalueandlength = New DCSCustomControls.ComboBoxDCS()
        Me.txtSixthfeildlength = New DCSCustomControls.TextBoxDCS()
        Me.lblconversionfactor = New DCSCustomControls.LabelDCS()
        Me.txtconversionfactor = New DCSCustomControls.TextBoxDCS()
        Me.lblqueryforcsv = New DCSCustomControls.LabelDCS()
        Me.txtQuery = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.txtBarcodeString = New DCSCustomControls.TextBoxDCS()
        Me.lblSampleFormat = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanel2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.BtnSaveWMWBarCode = New System.Windows.Forms.Button()
        Me.btnCloseWMWBarCode = New System.Windows.Forms.Button()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblInvoiceScaning = New DCSCustomControls.LabelDCS()
        Me.tgsInvoiceNoScaning = New JCS.ToggleSwitch()
        Me.lblInvDeviceModelNo = New DCSCustomControls.LabelDCS()
        Me.txtInDeviceModelNo = New DCSCustomControls.TextBoxDCS()
        Me.lblCheckDigitIdentificationvalue = New DCSCustomControls.LabelDCS()
        Me.txtcheckdigitidentificationvalue = New DCSCustomControls.TextBoxDCS()
        Me.lblInvFeildName = New DCSCustomControls.LabelDCS()
        Me.lblInvLength = New DCSCustomControls.LabelDCS()
        Me.lblInvFirstFeildnameandlength = New DCSCustomControls.LabelDCS()
        Me.cmbInvFirstfeildname = New DCSCustomControls.ComboBoxDCS()
        Me.txtInvFirstfeildlength = New DCSCustomControls.TextBoxDCS()
        Me.lblInvSecondfeildnameandlength = New DCSCustomControls.LabelDCS()
        Me.cmbInvSecondfeildname = New DCSCustomControls.ComboBoxDCS()
        Me.txtInvSecondfeildlength = New DCSCustomControls.TextBoxDCS()
        Me.lblInvthirdfieldnameandlenth = New DCSCustomControls.LabelDCS()
        Me.cmbInvThirdFieldname = New DCSCustomControls.ComboBoxDCS()
        Me.txtInvThirdFeildlength = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS15 = New DCSCustomControls.LabelDCS()
        Me.txtInvString = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.BtnSaveInv = New System.Windows.Forms.Button()
        Me.btncloseInvNo = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS23 = New DCSCustomControls.LabelDCS()
        Me.tgsQRCODEScaning = New JCS.ToggleSwitch()
        Me.LabelDCS22 = New DCSCustomControls.LabelDCS()
        Me.txtDeviceModelNoQR = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS26 = New DCSCustomControls.LabelDCS()
        Me.txtQRCodeCheckDigit = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.txtQtyFieldIdentificationValueQR = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.txtWeightfiealdIdentificationQR = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS12 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS13 = New DCSCustomControls.LabelDCS()
        Me.cmbSecondfeildnameandlengthQR = New DCSCustomControls.ComboBoxDCS()
        Me.txtSecondFeidlenghtQR = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS14 = New DCSCustomControls.LabelDCS()
        Me.cmbthirdfeildnameandlenghthQR = New DCSCustomControls.ComboBoxDCS()
        Me.txtthirdfeildlenghQR = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS16 = New DCSCustomControls.LabelDCS()
        Me.cmbfourthfeildvalueandlengthQR = New DCSCustomControls.ComboBoxDCS()
        Me.txtfourthfeildlengthQR = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS24 = New DCSCustomControls.LabelDCS()
        Me.cmbSixthfeildvalueandlengthQR = New DCSCustomControls.ComboBoxDCS()
        Me.txtSixthfeildlengthQR = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS19 = New DCSCustomControls.LabelDCS()
        Me.txtconversionfactorQR = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS21 = New DCSCustomControls.LabelDCS()
        Me.txtQRcodeString = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.BtnSaveQRCode = New System.Windows.Forms.Button()
        Me.btnCloseQRCode = New System.Windows.Forms.Button()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.TextBoxDCS1 = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS17 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS18 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS20 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS25 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS27 = New DCSCustomControls.LabelDCS()
        Me.MainTable = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSelectWeighingmachineenable = New DCSCustomControls.LabelDCS()
        Me.tgsWM = New JCS.ToggleSwitch()
        Me.lblPort = New DCSCustomControls.LabelDCS()
        Me.cmbPort = New DCSCustomControls.ComboBoxDCS()
        Me.lblBitsPerSecond = New DCSCustomControls.LabelDCS()
        Me.cmbBitsPersecond = New DCSCustomControls.ComboBoxDCS()
        Me.lblDataBits = New DCSCustomControls.LabelDCS()
        Me.cmbdatabits = New DCSCustomControls.ComboBoxDCS()
        Me.lblParity = New DCSCustomControls.LabelDCS()
        Me.cmbparity = New DCSCustomControls.ComboBoxDCS()
        Me.lblStopBits = New DCSCustomControls.LabelDCS()
        Me.cmbstopbits = New DCSCustomControls.ComboBoxDCS()
        Me.lblFlowControl = New System.Windows.Forms.Label()
        Me.cmbflowcontrol = New DCSCustomControls.ComboBoxDCS()
        Me.TableLayoutPanel5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnTestWeighingMachine = New System.Windows.Forms.Button()
        Me.txtReceived = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanel3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSelectPoledisplay = New DCSCustomControls.LabelDCS()
        Me.tgsPoledisplay = New JCS.ToggleSwitch()
        Me.lblPolePort = New DCSCustomControls.LabelDCS()
        Me.cmbPolePort = New DCSCustomControls.ComboBoxDCS()
        Me.lblPoleBitsPerSecond = New DCSCustomControls.LabelDCS()
        Me.cmbPoleBitsPerSecond = New DCSCustomControls.ComboBoxDCS()
        Me.lblPoleDataBits = New DCSCustomControls.LabelDCS()
        Me.cmbPoleDataBits = New DCSCustomControls.ComboBoxDCS()
        Me.lblPoleParity = New DCSCustomControls.LabelDCS()
        Me.cmbPoleParity = New DCSCustomControls.ComboBoxDCS()
        Me.lblPoleStopBits = New DCSCustomControls.LabelDCS()
        Me.cmbPoleStopBits = New DCSCustomControls.ComboBoxDCS()
        Me.lblPoleFlowControl = New System.Windows.Forms.Label()
        Me.cmbPoleFlowControl = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS28 = New DCSCustomControls.LabelDCS()
        Me.TxtCharacterWidth = New DCSCustomControls.TextBoxDCS()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPoleDisplayLines = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS29 = New DCSCustomControls.LabelDCS()
        Me.TxtTestMessage = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanel4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.BtnPoleSave = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btntestpoledisplay = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanelDCS6.SuspendLayout()
        Me.tbccontrol.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.TableLayoutPanelDCS3.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        Me.TableLayoutPanelDCS5.SuspendLayout()
        Me.MainTable.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanelDCS6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tbccontrol)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(960, 600)
        Me.SplitContainer1.SplitterDistance = 240
        Me.SplitContainer1.TabIndex = 0
        '
        'TableLayoutPanelDCS6
        '
        Me.TableLayoutPanelDCS6.ColumnCount = 1
        Me.TableLayoutPanelDCS6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS6.Controls.Add(Me.LabelDCS32, 0, 0)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.lstComputerName, 0, 1)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.lblComputer, 0, 2)
        Me.TableLayoutPanelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS6.Name = "TableLayoutPanelDCS6"
        Me.TableLayoutPanelDCS6.RowCount = 3
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.LabelDCS32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS32.Name = "LabelDCS32"
        Me.LabelDCS32.Text = "Computers"
        Me.LabelDCS32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lstComputerName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstComputerName.Name = "lstComputerName"
        Me.lblComputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblComputer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblComputer.Name = "lblComputer"
        Me.lblComputer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbccontrol
        '
        Me.tbccontrol.Controls.Add(Me.TabPage1)
        Me.tbccontrol.Controls.Add(Me.TabPage4)
        Me.tbccontrol.Controls.Add(Me.TabPage5)
        Me.tbccontrol.Controls.Add(Me.TabPage2)
        Me.tbccontrol.Controls.Add(Me.TabPage3)
        Me.tbccontrol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbccontrol.Name = "tbccontrol"
        Me.tbccontrol.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.TabPage1.Controls.Add(Me.LabelDCS7)
        Me.TabPage1.Controls.Add(Me.LabelDCS8)
        Me.TabPage1.Controls.Add(Me.LabelDCS9)
        Me.TabPage1.Controls.Add(Me.LabelDCS10)
        Me.TabPage1.Controls.Add(Me.LabelDCS11)
        Me.TabPage1.Controls.Add(Me.TextBox4)
        Me.TabPage1.Controls.Add(Me.TextBox5)
        Me.TabPage1.Controls.Add(Me.TextBox6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Weighing Scale Barcode"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Invoice No Barcode"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanelDCS4)
        Me.TabPage5.Controls.Add(Me.LabelDCS3)
        Me.TabPage5.Controls.Add(Me.TextBoxDCS1)
        Me.TabPage5.Controls.Add(Me.LabelDCS17)
        Me.TabPage5.Controls.Add(Me.LabelDCS18)
        Me.TabPage5.Controls.Add(Me.LabelDCS20)
        Me.TabPage5.Controls.Add(Me.LabelDCS25)
        Me.TabPage5.Controls.Add(Me.LabelDCS27)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "QR Code"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.MainTable)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Weighing Machine"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Pole Display"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 3
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblBarcodeScaning, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tgsBarcodeScaning, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblDevicemodelno1, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtBDevicemodelNo, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblQtyfiledIdentificationValue, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtQtyFieldIdentificationValue, 1, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblweightfeildIdentification, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtWeightfiealdIdentification, 1, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblfieldName, 1, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblLength, 2, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblsecondfeildnameandlength, 0, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbSecondfeildnameandlength, 1, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSecondFeidlenght, 2, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblthirdfeildnameandlenth, 0, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbthirdfeildnameandlenghth, 1, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtthirdfeildlengh, 2, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblfourthfieldnameandlength, 0, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbfourthfeildvalueandlength, 1, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtfourthfeildlength, 2, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS1, 0, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbSixthfeildvalueandlength, 1, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSixthfeildlength, 2, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblconversionfactor, 0, 9)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtconversionfactor, 1, 9)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblqueryforcsv, 0, 10)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtQuery, 1, 10)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS2, 0, 11)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtBarcodeString, 1, 11)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSampleFormat, 0, 12)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanel2, 1, 13)
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.txtQuery, 2)
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.txtBarcodeString, 2)
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.lblSampleFormat, 3)
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 15
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lblBarcodeScaning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBarcodeScaning.Name = "lblBarcodeScaning"
        Me.lblBarcodeScaning.Text = "Barcode Scanning"
        Me.lblBarcodeScaning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tgsBarcodeScaning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsBarcodeScaning.Name = "tgsBarcodeScaning"
        Me.tgsBarcodeScaning.OffText = "Disabled"
        Me.tgsBarcodeScaning.OnText = "Enabled"
        Me.lblDevicemodelno1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDevicemodelno1.Name = "lblDevicemodelno1"
        Me.lblDevicemodelno1.Text = "Device Model No"
        Me.lblDevicemodelno1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtBDevicemodelNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBDevicemodelNo.Name = "txtBDevicemodelNo"
        Me.lblQtyfiledIdentificationValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQtyfiledIdentificationValue.Name = "lblQtyfiledIdentificationValue"
        Me.lblQtyfiledIdentificationValue.Text = "Qty Field Identification Value"
        Me.lblQtyfiledIdentificationValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtQtyFieldIdentificationValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQtyFieldIdentificationValue.Name = "txtQtyFieldIdentificationValue"
        Me.lblweightfeildIdentification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblweightfeildIdentification.Name = "lblweightfeildIdentification"
        Me.lblweightfeildIdentification.Text = "Weight Field Identification Value"
        Me.lblweightfeildIdentification.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtWeightfiealdIdentification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWeightfiealdIdentification.Name = "txtWeightfiealdIdentification"
        Me.lblfieldName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblfieldName.Name = "lblfieldName"
        Me.lblfieldName.Text = "Field Name"
        Me.lblfieldName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Text = "Length"
        Me.lblLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblsecondfeildnameandlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblsecondfeildnameandlength.Name = "lblsecondfeildnameandlength"
        Me.lblsecondfeildnameandlength.Text = "Second Field"
        Me.lblsecondfeildnameandlength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbSecondfeildnameandlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSecondfeildnameandlength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecondfeildnameandlength.Items.AddRange(New Object() {"Batch", "Weight", "Rate", "RateDecimal", "<NONE>"})
        Me.cmbSecondfeildnameandlength.Name = "cmbSecondfeildnameandlength"
        Me.txtSecondFeidlenght.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSecondFeidlenght.Name = "txtSecondFeidlenght"
        Me.lblthirdfeildnameandlenth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblthirdfeildnameandlenth.Name = "lblthirdfeildnameandlenth"
        Me.lblthirdfeildnameandlenth.Text = "Third Field"
        Me.lblthirdfeildnameandlenth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbthirdfeildnameandlenghth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbthirdfeildnameandlenghth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbthirdfeildnameandlenghth.Items.AddRange(New Object() {"Batch", "Weight", "Rate", "RateDecimal", "<NONE>"})
        Me.cmbthirdfeildnameandlenghth.Name = "cmbthirdfeildnameandlenghth"
        Me.txtthirdfeildlengh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtthirdfeildlengh.Name = "txtthirdfeildlengh"
        Me.lblfourthfieldnameandlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblfourthfieldnameandlength.Name = "lblfourthfieldnameandlength"
        Me.lblfourthfieldnameandlength.Text = "Fourth Field"
        Me.lblfourthfieldnameandlength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbfourthfeildvalueandlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbfourthfeildvalueandlength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfourthfeildvalueandlength.Items.AddRange(New Object() {"Batch", "Weight", "Rate", "RateDecimal", "<NONE>"})
        Me.cmbfourthfeildvalueandlength.Name = "cmbfourthfeildvalueandlength"
        Me.txtfourthfeildlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfourthfeildlength.Name = "txtfourthfeildlength"
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.Text = "Sixth Field"
        Me.LabelDCS1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbSixthfeildvalueandlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSixthfeildvalueandlength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSixthfeildvalueandlength.Items.AddRange(New Object() {"Batch", "Weight", "Rate", "RateDecimal", "<NONE>"})
        Me.cmbSixthfeildvalueandlength.Name = "cmbSixthfeildvalueandlength"
        Me.txtSixthfeildlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSixthfeildlength.Name = "txtSixthfeildlength"
        Me.lblconversionfactor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblconversionfactor.Name = "lblconversionfactor"
        Me.lblconversionfactor.Text = "Conversion Factor"
        Me.lblconversionfactor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtconversionfactor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtconversionfactor.Name = "txtconversionfactor"
        Me.lblqueryforcsv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblqueryforcsv.Name = "lblqueryforcsv"
        Me.lblqueryforcsv.Text = "Query for CSV"
        Me.lblqueryforcsv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtQuery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQuery.Name = "txtQuery"
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.Text = "Barcode String"
        Me.LabelDCS2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtBarcodeString.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBarcodeString.Name = "txtBarcodeString"
        Me.lblSampleFormat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSampleFormat.Name = "lblSampleFormat"
        Me.lblSampleFormat.Text = "Format: QtyId/WeightId,Field=Length,..."
        Me.lblSampleFormat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.BtnSaveWMWBarCode, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCloseWMWBarCode, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.BtnSaveWMWBarCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSaveWMWBarCode.Name = "BtnSaveWMWBarCode"
        Me.BtnSaveWMWBarCode.Text = "Save"
        Me.BtnSaveWMWBarCode.UseVisualStyleBackColor = True
        Me.btnCloseWMWBarCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseWMWBarCode.Name = "btnCloseWMWBarCode"
        Me.btnCloseWMWBarCode.Text = "Close"
        Me.btnCloseWMWBarCode.UseVisualStyleBackColor = True
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS7.Visible = False
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS8.Visible = False
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS9.Visible = False
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS10.Visible = False
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS11.Visible = False
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Visible = False
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Visible = False
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Visible = False
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 3
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInvoiceScaning, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.tgsInvoiceNoScaning, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInvDeviceModelNo, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtInDeviceModelNo, 1, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblCheckDigitIdentificationvalue, 0, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtcheckdigitidentificationvalue, 1, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInvFeildName, 1, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInvLength, 2, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInvFirstFeildnameandlength, 0, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cmbInvFirstfeildname, 1, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtInvFirstfeildlength, 2, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInvSecondfeildnameandlength, 0, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cmbInvSecondfeildname, 1, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtInvSecondfeildlength, 2, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInvthirdfieldnameandlenth, 0, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cmbInvThirdFieldname, 1, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtInvThirdFeildlength, 2, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS15, 0, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtInvString, 1, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.TableLayoutPanelDCS3, 1, 8)
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtInvString, 2)
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.TableLayoutPanelDCS3, 2)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 10
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lblInvoiceScaning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInvoiceScaning.Name = "lblInvoiceScaning"
        Me.lblInvoiceScaning.Text = "Invoice No Scanning"
        Me.lblInvoiceScaning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tgsInvoiceNoScaning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsInvoiceNoScaning.Name = "tgsInvoiceNoScaning"
        Me.tgsInvoiceNoScaning.OffText = "Disabled"
        Me.tgsInvoiceNoScaning.OnText = "Enabled"
        Me.lblInvDeviceModelNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInvDeviceModelNo.Name = "lblInvDeviceModelNo"
        Me.lblInvDeviceModelNo.Text = "Device Model No"
        Me.lblInvDeviceModelNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtInDeviceModelNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInDeviceModelNo.Name = "txtInDeviceModelNo"
        Me.lblCheckDigitIdentificationvalue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCheckDigitIdentificationvalue.Name = "lblCheckDigitIdentificationvalue"
        Me.lblCheckDigitIdentificationvalue.Text = "Check Digit Identification Value"
        Me.lblCheckDigitIdentificationvalue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtcheckdigitidentificationvalue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcheckdigitidentificationvalue.Name = "txtcheckdigitidentificationvalue"
        Me.lblInvFeildName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInvFeildName.Name = "lblInvFeildName"
        Me.lblInvFeildName.Text = "Field Name"
        Me.lblInvFeildName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInvLength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInvLength.Name = "lblInvLength"
        Me.lblInvLength.Text = "Length"
        Me.lblInvLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInvFirstFeildnameandlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInvFirstFeildnameandlength.Name = "lblInvFirstFeildnameandlength"
        Me.lblInvFirstFeildnameandlength.Text = "First Field"
        Me.lblInvFirstFeildnameandlength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbInvFirstfeildname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbInvFirstfeildname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvFirstfeildname.Items.AddRange(New Object() {"MachineNo", "BillNo", "BillDate", "<NONE>"})
        Me.cmbInvFirstfeildname.Name = "cmbInvFirstfeildname"
        Me.txtInvFirstfeildlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInvFirstfeildlength.Name = "txtInvFirstfeildlength"
        Me.lblInvSecondfeildnameandlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInvSecondfeildnameandlength.Name = "lblInvSecondfeildnameandlength"
        Me.lblInvSecondfeildnameandlength.Text = "Second Field"
        Me.lblInvSecondfeildnameandlength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbInvSecondfeildname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbInvSecondfeildname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvSecondfeildname.Items.AddRange(New Object() {"MachineNo", "BillNo", "BillDate", "<NONE>"})
        Me.cmbInvSecondfeildname.Name = "cmbInvSecondfeildname"
        Me.txtInvSecondfeildlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInvSecondfeildlength.Name = "txtInvSecondfeildlength"
        Me.lblInvthirdfieldnameandlenth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInvthirdfieldnameandlenth.Name = "lblInvthirdfieldnameandlenth"
        Me.lblInvthirdfieldnameandlenth.Text = "Third Field"
        Me.lblInvthirdfieldnameandlenth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbInvThirdFieldname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbInvThirdFieldname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvThirdFieldname.Items.AddRange(New Object() {"MachineNo", "BillNo", "BillDate", "<NONE>"})
        Me.cmbInvThirdFieldname.Name = "cmbInvThirdFieldname"
        Me.txtInvThirdFeildlength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInvThirdFeildlength.Name = "txtInvThirdFeildlength"
        Me.LabelDCS15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS15.Name = "LabelDCS15"
        Me.LabelDCS15.Text = "Invoice String"
        Me.LabelDCS15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtInvString.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInvString.Name = "txtInvString"
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 2
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.BtnSaveInv, 0, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.btncloseInvNo, 1, 0)
        Me.TableLayoutPanelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 1
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.BtnSaveInv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSaveInv.Name = "BtnSaveInv"
        Me.BtnSaveInv.Text = "Save"
        Me.BtnSaveInv.UseVisualStyleBackColor = True
        Me.btncloseInvNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btncloseInvNo.Name = "btncloseInvNo"
        Me.btncloseInvNo.Text = "Close"
        Me.btncloseInvNo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 3
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS23, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.tgsQRCODEScaning, 1, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS22, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtDeviceModelNoQR, 1, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS26, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtQRCodeCheckDigit, 1, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS4, 0, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtQtyFieldIdentificationValueQR, 1, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS5, 0, 4)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtWeightfiealdIdentificationQR, 1, 4)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS6, 1, 5)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS12, 2, 5)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS13, 0, 6)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cmbSecondfeildnameandlengthQR, 1, 6)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtSecondFeidlenghtQR, 2, 6)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS14, 0, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cmbthirdfeildnameandlenghthQR, 1, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtthirdfeildlenghQR, 2, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS16, 0, 8)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cmbfourthfeildvalueandlengthQR, 1, 8)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtfourthfeildlengthQR, 2, 8)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS24, 0, 9)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cmbSixthfeildvalueandlengthQR, 1, 9)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtSixthfeildlengthQR, 2, 9)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS19, 0, 10)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtconversionfactorQR, 1, 10)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS21, 0, 11)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtQRcodeString, 1, 11)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.TableLayoutPanelDCS5, 1, 12)
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.txtQRcodeString, 2)
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.TableLayoutPanelDCS5, 2)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 14
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LabelDCS23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS23.Name = "LabelDCS23"
        Me.LabelDCS23.Text = "QR Code Scanning"
        Me.LabelDCS23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tgsQRCODEScaning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsQRCODEScaning.Name = "tgsQRCODEScaning"
        Me.tgsQRCODEScaning.OffText = "Disabled"
        Me.tgsQRCODEScaning.OnText = "Enabled"
        Me.LabelDCS22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS22.Name = "LabelDCS22"
        Me.LabelDCS22.Text = "Device Model No"
        Me.LabelDCS22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtDeviceModelNoQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDeviceModelNoQR.Name = "txtDeviceModelNoQR"
        Me.LabelDCS26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS26.Name = "LabelDCS26"
        Me.LabelDCS26.Text = "QR Code Identification"
        Me.LabelDCS26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtQRCodeCheckDigit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQRCodeCheckDigit.Name = "txtQRCodeCheckDigit"
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.Text = "Qty Field Identification Value"
        Me.LabelDCS4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtQtyFieldIdentificationValueQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQtyFieldIdentificationValueQR.Name = "txtQtyFieldIdentificationValueQR"
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.Text = "Weight Field Identification Value"
        Me.LabelDCS5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtWeightfiealdIdentificationQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWeightfiealdIdentificationQR.Name = "txtWeightfiealdIdentificationQR"
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.Text = "Field Name"
        Me.LabelDCS6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS12.Name = "LabelDCS12"
        Me.LabelDCS12.Text = "Length"
        Me.LabelDCS12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS13.Name = "LabelDCS13"
        Me.LabelDCS13.Text = "Second Field"
        Me.LabelDCS13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbSecondfeildnameandlengthQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSecondfeildnameandlengthQR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecondfeildnameandlengthQR.Items.AddRange(New Object() {"Batch", "Weight", "Rate", "RateDecimal", "<NONE>"})
        Me.cmbSecondfeildnameandlengthQR.Name = "cmbSecondfeildnameandlengthQR"
        Me.txtSecondFeidlenghtQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSecondFeidlenghtQR.Name = "txtSecondFeidlenghtQR"
        Me.LabelDCS14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS14.Name = "LabelDCS14"
        Me.LabelDCS14.Text = "Third Field"
        Me.LabelDCS14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbthirdfeildnameandlenghthQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbthirdfeildnameandlenghthQR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbthirdfeildnameandlenghthQR.Items.AddRange(New Object() {"Batch", "Weight", "Rate", "RateDecimal", "<NONE>"})
        Me.cmbthirdfeildnameandlenghthQR.Name = "cmbthirdfeildnameandlenghthQR"
        Me.txtthirdfeildlenghQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtthirdfeildlenghQR.Name = "txtthirdfeildlenghQR"
        Me.LabelDCS16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS16.Name = "LabelDCS16"
        Me.LabelDCS16.Text = "Fourth Field"
        Me.LabelDCS16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbfourthfeildvalueandlengthQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbfourthfeildvalueandlengthQR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfourthfeildvalueandlengthQR.Items.AddRange(New Object() {"Batch", "Weight", "Rate", "RateDecimal", "<NONE>"})
        Me.cmbfourthfeildvalueandlengthQR.Name = "cmbfourthfeildvalueandlengthQR"
        Me.txtfourthfeildlengthQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfourthfeildlengthQR.Name = "txtfourthfeildlengthQR"
        Me.LabelDCS24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS24.Name = "LabelDCS24"
        Me.LabelDCS24.Text = "Sixth Field"
        Me.LabelDCS24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbSixthfeildvalueandlengthQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSixthfeildvalueandlengthQR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSixthfeildvalueandlengthQR.Items.AddRange(New Object() {"Batch", "Weight", "Rate", "RateDecimal", "<NONE>"})
        Me.cmbSixthfeildvalueandlengthQR.Name = "cmbSixthfeildvalueandlengthQR"
        Me.txtSixthfeildlengthQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSixthfeildlengthQR.Name = "txtSixthfeildlengthQR"
        Me.LabelDCS19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS19.Name = "LabelDCS19"
        Me.LabelDCS19.Text = "Conversion Factor"
        Me.LabelDCS19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtconversionfactorQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtconversionfactorQR.Name = "txtconversionfactorQR"
        Me.LabelDCS21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS21.Name = "LabelDCS21"
        Me.LabelDCS21.Text = "QR Code String"
        Me.LabelDCS21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtQRcodeString.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQRcodeString.Name = "txtQRcodeString"
        '
        'TableLayoutPanelDCS5
        '
        Me.TableLayoutPanelDCS5.ColumnCount = 2
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS5.Controls.Add(Me.BtnSaveQRCode, 0, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnCloseQRCode, 1, 0)
        Me.TableLayoutPanelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        Me.TableLayoutPanelDCS5.RowCount = 1
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.BtnSaveQRCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSaveQRCode.Name = "BtnSaveQRCode"
        Me.BtnSaveQRCode.Text = "Save"
        Me.BtnSaveQRCode.UseVisualStyleBackColor = True
        Me.btnCloseQRCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseQRCode.Name = "btnCloseQRCode"
        Me.btnCloseQRCode.Text = "Close"
        Me.btnCloseQRCode.UseVisualStyleBackColor = True
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS3.Visible = False
        Me.TextBoxDCS1.Name = "TextBoxDCS1"
        Me.TextBoxDCS1.Visible = False
        Me.LabelDCS17.Name = "LabelDCS17"
        Me.LabelDCS17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS17.Visible = False
        Me.LabelDCS18.Name = "LabelDCS18"
        Me.LabelDCS18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS18.Visible = False
        Me.LabelDCS20.Name = "LabelDCS20"
        Me.LabelDCS20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS20.Visible = False
        Me.LabelDCS25.Name = "LabelDCS25"
        Me.LabelDCS25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS25.Visible = False
        Me.LabelDCS27.Name = "LabelDCS27"
        Me.LabelDCS27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelDCS27.Visible = False
        '
        'MainTable
        '
        Me.MainTable.ColumnCount = 2
        Me.MainTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.MainTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainTable.Controls.Add(Me.lblSelectWeighingmachineenable, 0, 0)
        Me.MainTable.Controls.Add(Me.tgsWM, 1, 0)
        Me.MainTable.Controls.Add(Me.lblPort, 0, 1)
        Me.MainTable.Controls.Add(Me.cmbPort, 1, 1)
        Me.MainTable.Controls.Add(Me.lblBitsPerSecond, 0, 2)
        Me.MainTable.Controls.Add(Me.cmbBitsPersecond, 1, 2)
        Me.MainTable.Controls.Add(Me.lblDataBits, 0, 3)
        Me.MainTable.Controls.Add(Me.cmbdatabits, 1, 3)
        Me.MainTable.Controls.Add(Me.lblParity, 0, 4)
        Me.MainTable.Controls.Add(Me.cmbparity, 1, 4)
        Me.MainTable.Controls.Add(Me.lblStopBits, 0, 5)
        Me.MainTable.Controls.Add(Me.cmbstopbits, 1, 5)
        Me.MainTable.Controls.Add(Me.lblFlowControl, 0, 6)
        Me.MainTable.Controls.Add(Me.cmbflowcontrol, 1, 6)
        Me.MainTable.Controls.Add(Me.TableLayoutPanel5, 0, 7)
        Me.MainTable.Controls.Add(Me.txtReceived, 1, 7)
        Me.MainTable.Controls.Add(Me.TableLayoutPanel3, 1, 8)
        Me.MainTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTable.Name = "MainTable"
        Me.MainTable.RowCount = 10
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lblSelectWeighingmachineenable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSelectWeighingmachineenable.Name = "lblSelectWeighingmachineenable"
        Me.lblSelectWeighingmachineenable.Text = "Weighing Machine"
        Me.lblSelectWeighingmachineenable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tgsWM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsWM.Name = "tgsWM"
        Me.tgsWM.OffText = "Disabled"
        Me.tgsWM.OnText = "Enabled"
        Me.lblPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Text = "Port"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cmbPort.Name = "cmbPort"
        Me.lblBitsPerSecond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBitsPerSecond.Name = "lblBitsPerSecond"
        Me.lblBitsPerSecond.Text = "Bits per Second"
        Me.lblBitsPerSecond.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbBitsPersecond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBitsPersecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBitsPersecond.Items.AddRange(New Object() {"9600", "1200", "2400", "4800", "19200", "38400", "57600", "115200"})
        Me.cmbBitsPersecond.Name = "cmbBitsPersecond"
        Me.lblDataBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataBits.Name = "lblDataBits"
        Me.lblDataBits.Text = "Data Bits"
        Me.lblDataBits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbdatabits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbdatabits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdatabits.Items.AddRange(New Object() {"8", "7", "6", "5"})
        Me.cmbdatabits.Name = "cmbdatabits"
        Me.lblParity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Text = "Parity"
        Me.lblParity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbparity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbparity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbparity.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.cmbparity.Name = "cmbparity"
        Me.lblStopBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStopBits.Name = "lblStopBits"
        Me.lblStopBits.Text = "Stop Bits"
        Me.lblStopBits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbstopbits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbstopbits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstopbits.Items.AddRange(New Object() {"1", "1.5", "2"})
        Me.cmbstopbits.Name = "cmbstopbits"
        Me.lblFlowControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFlowControl.Name = "lblFlowControl"
        Me.lblFlowControl.Text = "Flow Control"
        Me.lblFlowControl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbflowcontrol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbflowcontrol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbflowcontrol.Items.AddRange(New Object() {"None", "XOnXOff", "RequestToSend", "RequestToSendXOnXOff"})
        Me.cmbflowcontrol.Name = "cmbflowcontrol"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnTestWeighingMachine, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.btnTestWeighingMachine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestWeighingMachine.Name = "btnTestWeighingMachine"
        Me.btnTestWeighingMachine.Text = "Test Port"
        Me.btnTestWeighingMachine.UseVisualStyleBackColor = True
        Me.txtReceived.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReceived.ReadOnly = True
        Me.txtReceived.Name = "txtReceived"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnsave, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button2, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.btnsave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblSelectPoledisplay, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tgsPoledisplay, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPolePort, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPolePort, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPoleBitsPerSecond, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPoleBitsPerSecond, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPoleDataBits, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPoleDataBits, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPoleParity, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPoleParity, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPoleStopBits, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPoleStopBits, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPoleFlowControl, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbPoleFlowControl, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelDCS28, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtCharacterWidth, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPoleDisplayLines, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelDCS29, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtTestMessage, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 1, 10)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lblSelectPoledisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSelectPoledisplay.Name = "lblSelectPoledisplay"
        Me.lblSelectPoledisplay.Text = "Pole Display"
        Me.lblSelectPoledisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tgsPoledisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsPoledisplay.Name = "tgsPoledisplay"
        Me.tgsPoledisplay.OffText = "Disabled"
        Me.tgsPoledisplay.OnText = "Enabled"
        Me.lblPolePort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPolePort.Name = "lblPolePort"
        Me.lblPolePort.Text = "Port"
        Me.lblPolePort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbPolePort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPolePort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cmbPolePort.Name = "cmbPolePort"
        Me.lblPoleBitsPerSecond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPoleBitsPerSecond.Name = "lblPoleBitsPerSecond"
        Me.lblPoleBitsPerSecond.Text = "Bits per Second"
        Me.lblPoleBitsPerSecond.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbPoleBitsPerSecond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPoleBitsPerSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPoleBitsPerSecond.Items.AddRange(New Object() {"9600", "1200", "2400", "4800", "19200", "38400", "57600", "115200"})
        Me.cmbPoleBitsPerSecond.Name = "cmbPoleBitsPerSecond"
        Me.lblPoleDataBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPoleDataBits.Name = "lblPoleDataBits"
        Me.lblPoleDataBits.Text = "Data Bits"
        Me.lblPoleDataBits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbPoleDataBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPoleDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPoleDataBits.Items.AddRange(New Object() {"8", "7", "6", "5"})
        Me.cmbPoleDataBits.Name = "cmbPoleDataBits"
        Me.lblPoleParity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPoleParity.Name = "lblPoleParity"
        Me.lblPoleParity.Text = "Parity"
        Me.lblPoleParity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbPoleParity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPoleParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPoleParity.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.cmbPoleParity.Name = "cmbPoleParity"
        Me.lblPoleStopBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPoleStopBits.Name = "lblPoleStopBits"
        Me.lblPoleStopBits.Text = "Stop Bits"
        Me.lblPoleStopBits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbPoleStopBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPoleStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPoleStopBits.Items.AddRange(New Object() {"1", "1.5", "2"})
        Me.cmbPoleStopBits.Name = "cmbPoleStopBits"
        Me.lblPoleFlowControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPoleFlowControl.Name = "lblPoleFlowControl"
        Me.lblPoleFlowControl.Text = "Flow Control"
        Me.lblPoleFlowControl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbPoleFlowControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPoleFlowControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPoleFlowControl.Items.AddRange(New Object() {"None", "XOnXOff", "RequestToSend", "RequestToSendXOnXOff"})
        Me.cmbPoleFlowControl.Name = "cmbPoleFlowControl"
        Me.LabelDCS28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS28.Name = "LabelDCS28"
        Me.LabelDCS28.Text = "Character Width"
        Me.LabelDCS28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TxtCharacterWidth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtCharacterWidth.Name = "TxtCharacterWidth"
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Display Lines"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtPoleDisplayLines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPoleDisplayLines.Name = "txtPoleDisplayLines"
        Me.LabelDCS29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS29.Name = "LabelDCS29"
        Me.LabelDCS29.Text = "Test Message"
        Me.LabelDCS29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TxtTestMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtTestMessage.Name = "TxtTestMessage"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.BtnPoleSave, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button4, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btntestpoledisplay, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.BtnPoleSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnPoleSave.Name = "BtnPoleSave"
        Me.BtnPoleSave.Text = "Save"
        Me.BtnPoleSave.UseVisualStyleBackColor = True
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        Me.btntestpoledisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btntestpoledisplay.Name = "btntestpoledisplay"
        Me.btntestpoledisplay.Text = "Test Display"
        Me.btntestpoledisplay.UseVisualStyleBackColor = True
        Me.Timer1.Interval = 200
        '
        'frmDeviceIntegration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 600)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmDeviceIntegration"
        Me.ShowIcon = False
        Me.Text = "Device Integration"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanelDCS6.ResumeLayout(False)
        Me.TableLayoutPanelDCS6.PerformLayout()
        Me.tbccontrol.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        Me.TableLayoutPanelDCS5.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.PerformLayout()
        Me.MainTable.ResumeLayout(False)
        Me.MainTable.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
End Class
