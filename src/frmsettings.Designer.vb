Partial Class frmsettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanel3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.txtSearchSettings = New DCSCustomControls.TextBoxDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.dgvSettings = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tabSettings = New System.Windows.Forms.TabControl()
        Me.tbGeneral = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbState = New DCSCustomControls.ComboBoxDCS()
        Me.txtContactPersonUnicodeName = New DCSCustomControls.TextBoxDCS()
        Me.txtcontactPersonName = New DCSCustomControls.TextBoxDCS()
        Me.txtPostalCode = New DCSCustomControls.TextBoxDCS()
        Me.lblContactPersonUnicodeName = New DCSCustomControls.LabelDCS()
        Me.lblContactPersonName = New DCSCustomControls.LabelDCS()
        Me.lblpostalCode = New DCSCustomControls.LabelDCS()
        Me.lblCountry = New DCSCustomControls.LabelDCS()
        Me.lblState = New DCSCustomControls.LabelDCS()
        Me.lblCity = New DCSCustomControls.LabelDCS()
        Me.lblNobileNumbers = New DCSCustomControls.LabelDCS()
        Me.lblLandPhoneNumbers = New DCSCustomControls.LabelDCS()
        Me.lblRegistrationNumbers = New DCSCustomControls.LabelDCS()
        Me.txtFax = New DCSCustomControls.TextBoxDCS()
        Me.txtEmail = New DCSCustomControls.TextBoxDCS()
        Me.lblFax = New DCSCustomControls.LabelDCS()
        Me.lblEmail = New DCSCustomControls.LabelDCS()
        Me.txtCStNum = New DCSCustomControls.TextBoxDCS()
        Me.txtGStNumber = New DCSCustomControls.TextBoxDCS()
        Me.txtaddress = New DCSCustomControls.TextBoxDCS()
        Me.lblCSTNumber = New DCSCustomControls.LabelDCS()
        Me.lblTinGSTNumber = New DCSCustomControls.LabelDCS()
        Me.lblAddress = New DCSCustomControls.LabelDCS()
        Me.txtCompanyName = New DCSCustomControls.TextBoxDCS()
        Me.lblFyEnding = New DCSCustomControls.LabelDCS()
        Me.lblCompanyName = New DCSCustomControls.LabelDCS()
        Me.lblFyStarting = New DCSCustomControls.LabelDCS()
        Me.txtRegistrationNumbers = New DCSCustomControls.TextBoxDCS()
        Me.txtLandPhoneNumber = New DCSCustomControls.TextBoxDCS()
        Me.txtMobileNumbers = New DCSCustomControls.TextBoxDCS()
        Me.txtCity = New DCSCustomControls.TextBoxDCS()
        Me.dtpfyStart = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpfyEnd = New DCSCustomControls.DateTimePickerDCS()
        Me.cmbCountry = New DCSCustomControls.ComboBoxDCS()
        Me.tbMasters = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tgsCustomerCardOffers = New JCS.ToggleSwitch()
        Me.tgsUnit = New JCS.ToggleSwitch()
        Me.tgsArea = New JCS.ToggleSwitch()
        Me.lblArea = New DCSCustomControls.LabelDCS()
        Me.tgsSMS = New JCS.ToggleSwitch()
        Me.lblSMS = New DCSCustomControls.LabelDCS()
        Me.lblCostCenter = New DCSCustomControls.LabelDCS()
        Me.tgsCostCentre = New JCS.ToggleSwitch()
        Me.lblUnitConversion = New DCSCustomControls.LabelDCS()
        Me.cmbTaxAndDuties = New System.Windows.Forms.ComboBox()
        Me.lblTaxAndDutiesSettings = New DCSCustomControls.LabelDCS()
        Me.lblCustomerCard = New DCSCustomControls.LabelDCS()
        Me.lblAgent = New DCSCustomControls.LabelDCS()
        Me.tgsAgent = New JCS.ToggleSwitch()
        Me.lblSerielNoTracking = New DCSCustomControls.LabelDCS()
        Me.tgsSerialNotracking = New JCS.ToggleSwitch()
        Me.lblPriceList = New DCSCustomControls.LabelDCS()
        Me.tgsPriceList = New JCS.ToggleSwitch()
        Me.dgvPricelist = New System.Windows.Forms.DataGridView()
        Me.tbLanguage = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel13 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblLanguage = New DCSCustomControls.LabelDCS()
        Me.txtLanguageTest = New DCSCustomControls.TextBoxDCS()
        Me.cmbLanguage = New DCSCustomControls.ComboBoxDCS()
        Me.lblLanguagetest = New DCSCustomControls.LabelDCS()
        Me.lblLanguageRightToleft = New DCSCustomControls.LabelDCS()
        Me.tgsLanguageRightToleft = New JCS.ToggleSwitch()
        Me.btCReateLanguage = New System.Windows.Forms.Button()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.cmbAlternateLanguage = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.cboFormatText = New DCSCustomControls.ComboBoxDCS()
        Me.tgsUnicodeAutoConvert = New JCS.ToggleSwitch()
        Me.LabelDCS17 = New DCSCustomControls.LabelDCS()
        Me.tbCurrency = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel8 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanel9 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbCommaSeparated = New DCSCustomControls.ComboBoxDCS()
        Me.cmbQtyDecimalFormat = New DCSCustomControls.ComboBoxDCS()
        Me.lblDecimalSettings = New DCSCustomControls.LabelDCS()
        Me.lblQTYDecimalFormat = New DCSCustomControls.LabelDCS()
        Me.lblCommaSeperation = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanel10 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbInWords = New DCSCustomControls.ComboBoxDCS()
        Me.lblCurrencySettings = New DCSCustomControls.LabelDCS()
        Me.lblCurrencyDecimals = New DCSCustomControls.LabelDCS()
        Me.cmbCurrencyDecimals = New DCSCustomControls.ComboBoxDCS()
        Me.lblInwords = New DCSCustomControls.LabelDCS()
        Me.lblMajorCurrency = New DCSCustomControls.LabelDCS()
        Me.lblMinorCurrency = New DCSCustomControls.LabelDCS()
        Me.txtMajorCurrency = New DCSCustomControls.TextBoxDCS()
        Me.txtMinorCurrency = New DCSCustomControls.TextBoxDCS()
        Me.tgsMultiCurrency = New JCS.ToggleSwitch()
        Me.tgsMiddleEastCurrency = New JCS.ToggleSwitch()
        Me.txtMajorCurrencySymbol = New DCSCustomControls.TextBoxDCS()
        Me.txtMinorCurrencySymbol = New DCSCustomControls.TextBoxDCS()
        Me.lblMajorCurrencySymbol = New DCSCustomControls.LabelDCS()
        Me.lblMinorCurrencySymbol = New DCSCustomControls.LabelDCS()
        Me.lblMultiCurrency = New DCSCustomControls.LabelDCS()
        Me.lblMiddleEastCurrency = New DCSCustomControls.LabelDCS()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.txtDenominations = New DCSCustomControls.TextBoxDCS()
        Me.tbTaxRate = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvVouchertype = New System.Windows.Forms.DataGridView()
        Me.tplBatch = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblbarcodeprefix = New DCSCustomControls.LabelDCS()
        Me.txtBarcodeprefix = New DCSCustomControls.TextBoxDCS()
        Me.lblExpiry = New DCSCustomControls.LabelDCS()
        Me.tgsExpiry = New JCS.ToggleSwitch()
        Me.tgsBarCode = New JCS.ToggleSwitch()
        Me.lblBarcodeEnable = New DCSCustomControls.LabelDCS()
        Me.lblVoucherType = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.tgsOrderprocessingMode = New JCS.ToggleSwitch()
        Me.QuotationProcessingMode = New JCS.ToggleSwitch()
        Me.tbAccounts = New System.Windows.Forms.TabPage()
        Me.panelAccounts = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tgsVerticalStatements = New JCS.ToggleSwitch()
        Me.lblCustomerAccountGroup = New DCSCustomControls.LabelDCS()
        Me.lblDayBookPrefix = New DCSCustomControls.LabelDCS()
        Me.tgsDayBookPrefix = New JCS.ToggleSwitch()
        Me.lblVerticalstatements = New DCSCustomControls.LabelDCS()
        Me.lblSupplierAccountGroups = New DCSCustomControls.LabelDCS()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.chkLCustomerAccGrps = New DCSCustomControls.CheckedListBoxDCS()
        Me.chkLSupplierAccgrps = New DCSCustomControls.CheckedListBoxDCS()
        Me.tbReports = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel14 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbDefaultDatePeriodForReport = New System.Windows.Forms.ComboBox()
        Me.lblDefaultDatePeriodForReport = New DCSCustomControls.LabelDCS()
        Me.tbAesthetics = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel15 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblFontName = New DCSCustomControls.LabelDCS()
        Me.lblwindowBlackColor = New DCSCustomControls.LabelDCS()
        Me.lblFontSize = New DCSCustomControls.LabelDCS()
        Me.txtFontSize = New DCSCustomControls.LabelDCS()
        Me.txtFontName = New DCSCustomControls.LabelDCS()
        Me.BtnFont = New System.Windows.Forms.Button()
        Me.lblWindowFontColor = New DCSCustomControls.LabelDCS()
        Me.lblContrastBackColor = New DCSCustomControls.LabelDCS()
        Me.lblContrastFontColor = New DCSCustomControls.LabelDCS()
        Me.lblTitleBarColor = New DCSCustomControls.LabelDCS()
        Me.lblFocusForeColor = New DCSCustomControls.LabelDCS()
        Me.lblfocusBackColor = New DCSCustomControls.LabelDCS()
        Me.lblButtonHover = New DCSCustomControls.LabelDCS()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.tbEMail = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel12 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblEmailIDPWD = New DCSCustomControls.LabelDCS()
        Me.lblEmailID = New DCSCustomControls.LabelDCS()
        Me.lblPassword = New DCSCustomControls.LabelDCS()
        Me.txtEmailIDToSentMaills = New DCSCustomControls.TextBoxDCS()
        Me.txtPasswordofEmail = New DCSCustomControls.TextBoxDCS()
        Me.lblSignature = New DCSCustomControls.LabelDCS()
        Me.lblBody = New DCSCustomControls.LabelDCS()
        Me.txtAPIClientID = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.txtSecretKey = New DCSCustomControls.TextBoxDCS()
        Me.linkYOutube = New System.Windows.Forms.LinkLabel()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.MobileApp = New System.Windows.Forms.TabPage()
        Me.tlpMobileApp = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS16 = New DCSCustomControls.LabelDCS()
        Me.lblStep2 = New DCSCustomControls.LabelDCS()
        Me.lblStep1 = New DCSCustomControls.LabelDCS()
        Me.lblStep1a = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.buttonCheckMObileRegistration = New System.Windows.Forms.Button()
        Me.txtRegdMobNo = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.lstMobiles = New DCSCustomControls.CheckedListBoxDCS()
        Me.tgsCloudSettings = New JCS.ToggleSwitch()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.lblStep3 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.btnSaveAppSettings = New System.Windows.Forms.Button()
        Me.tbBackup = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.chkAutobackup = New System.Windows.Forms.CheckBox()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.cboBackupInterval = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS12 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS13 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS14 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS15 = New DCSCustomControls.LabelDCS()
        Me.txtBackupPath1 = New DCSCustomControls.TextBoxDCS()
        Me.txtBackupPath2 = New DCSCustomControls.TextBoxDCS()
        Me.txtBackupPath3 = New DCSCustomControls.TextBoxDCS()
        Me.txtBackupPath4 = New DCSCustomControls.TextBoxDCS()
        Me.btnbrowsebackup1 = New System.Windows.Forms.Button()
        Me.btnbrowsebackup2 = New System.Windows.Forms.Button()
        Me.btnbrowsebackup3 = New System.Windows.Forms.Button()
        Me.btnbrowsebackup4 = New System.Windows.Forms.Button()
        Me.lblApplicationSettings = New DCSCustomControls.LabelDCS()
        Me.OPFMailAttachment = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dgvSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSettings.SuspendLayout()
        Me.tbGeneral.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tbMasters.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dgvPricelist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbLanguage.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.tbCurrency.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.tbTaxRate.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        CType(Me.dgvVouchertype, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tplBatch.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        Me.tbAccounts.SuspendLayout()
        Me.panelAccounts.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.tbReports.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.tbAesthetics.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.tbEMail.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.MobileApp.SuspendLayout()
        Me.tlpMobileApp.SuspendLayout()
        Me.TableLayoutPanelDCS3.SuspendLayout()
        Me.tbBackup.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.84416!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.15585!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvSettings, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tabSettings, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblApplicationSettings, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.566108!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 91.43389!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1033, 537)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.0625!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.9375!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 205.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.CmdClose, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtSearchSettings, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSave, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(269, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(761, 39)
        Me.TableLayoutPanel3.TabIndex = 7
        '
        'CmdClose
        '
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdClose.Image = Global.ZensaNo.My.Resources.Resources.close21
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(442, 3)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(110, 33)
        Me.CmdClose.TabIndex = 27
        Me.CmdClose.Text = "Close"
        Me.CmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'txtSearchSettings
        '
        Me.txtSearchSettings.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearchSettings.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtSearchSettings.DecimalPlaces = 0
        Me.txtSearchSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchSettings.FocusBackColor = System.Drawing.Color.White
        Me.txtSearchSettings.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearchSettings.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearchSettings.ForeColor = System.Drawing.Color.Silver
        Me.txtSearchSettings.InlineText = "Serach Settings Here"
        Me.txtSearchSettings.IsNegativeAllowed = False
        Me.txtSearchSettings.Location = New System.Drawing.Point(3, 3)
        Me.txtSearchSettings.MaxLines = 0.0R
        Me.txtSearchSettings.MaxValue = 0.0R
        Me.txtSearchSettings.MinValue = 0.0R
        Me.txtSearchSettings.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearchSettings.Name = "txtSearchSettings"
        Me.txtSearchSettings.ShowSearchButton = True
        Me.txtSearchSettings.Size = New System.Drawing.Size(433, 25)
        Me.txtSearchSettings.SuppressNavigation = False
        Me.txtSearchSettings.TabIndex = 26
        Me.txtSearchSettings.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnicodeText
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = Global.ZensaNo.My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(558, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(200, 33)
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "Save Settings"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'dgvSettings
        '
        Me.dgvSettings.AllowUserToOrderColumns = True
        Me.dgvSettings.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvSettings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSettings.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvSettings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSettings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.dgvSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSettings.Location = New System.Drawing.Point(3, 49)
        Me.dgvSettings.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvSettings.MinimumSize = New System.Drawing.Size(12, 0)
        Me.dgvSettings.Name = "dgvSettings"
        Me.dgvSettings.ReadOnly = True
        Me.dgvSettings.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvSettings.RowHeadersVisible = False
        Me.dgvSettings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvSettings.Size = New System.Drawing.Size(260, 484)
        Me.dgvSettings.TabIndex = 5
        '
        'Column1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.MediumTurquoise
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column1.HeaderText = "Setttings"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.tbGeneral)
        Me.tabSettings.Controls.Add(Me.tbMasters)
        Me.tabSettings.Controls.Add(Me.tbLanguage)
        Me.tabSettings.Controls.Add(Me.tbCurrency)
        Me.tabSettings.Controls.Add(Me.tbTaxRate)
        Me.tabSettings.Controls.Add(Me.tbAccounts)
        Me.tabSettings.Controls.Add(Me.tbReports)
        Me.tabSettings.Controls.Add(Me.tbAesthetics)
        Me.tabSettings.Controls.Add(Me.tbEMail)
        Me.tabSettings.Controls.Add(Me.MobileApp)
        Me.tabSettings.Controls.Add(Me.tbBackup)
        Me.tabSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSettings.HotTrack = True
        Me.tabSettings.Location = New System.Drawing.Point(269, 48)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.SelectedIndex = 0
        Me.tabSettings.Size = New System.Drawing.Size(761, 486)
        Me.tabSettings.TabIndex = 6
        '
        'tbGeneral
        '
        Me.tbGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbGeneral.Controls.Add(Me.TableLayoutPanel2)
        Me.tbGeneral.Location = New System.Drawing.Point(4, 26)
        Me.tbGeneral.Name = "tbGeneral"
        Me.tbGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tbGeneral.Size = New System.Drawing.Size(753, 456)
        Me.tbGeneral.TabIndex = 0
        Me.tbGeneral.Text = "General"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.43796!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.56204!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 294.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmbState, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.txtContactPersonUnicodeName, 2, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcontactPersonName, 1, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPostalCode, 0, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.lblContactPersonUnicodeName, 2, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.lblContactPersonName, 1, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.lblpostalCode, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCountry, 2, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.lblState, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCity, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.lblNobileNumbers, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblLandPhoneNumbers, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblRegistrationNumbers, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtFax, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtEmail, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblFax, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblEmail, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCStNum, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtGStNumber, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtaddress, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCSTNumber, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTinGSTNumber, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAddress, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCompanyName, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblFyEnding, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCompanyName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblFyStarting, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtRegistrationNumbers, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLandPhoneNumber, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMobileNumbers, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCity, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpfyStart, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpfyEnd, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbCountry, 1, 9)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 12
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.12641!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.12641!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.997743!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.706546!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(747, 450)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'cmbState
        '
        Me.cmbState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.FocusBackColor = System.Drawing.Color.White
        Me.cmbState.FocusForeColor = System.Drawing.Color.Black
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Location = New System.Drawing.Point(322, 334)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(127, 25)
        Me.cmbState.StrictItemSelect = False
        Me.cmbState.SuppressNavigation = False
        Me.cmbState.TabIndex = 34
        '
        'txtContactPersonUnicodeName
        '
        Me.txtContactPersonUnicodeName.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactPersonUnicodeName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtContactPersonUnicodeName.DecimalPlaces = 0
        Me.txtContactPersonUnicodeName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtContactPersonUnicodeName.FocusBackColor = System.Drawing.Color.White
        Me.txtContactPersonUnicodeName.FocusForeColor = System.Drawing.Color.Black
        Me.txtContactPersonUnicodeName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtContactPersonUnicodeName.ForeColor = System.Drawing.Color.Silver
        Me.txtContactPersonUnicodeName.InlineText = "Enter regional Language"
        Me.txtContactPersonUnicodeName.IsNegativeAllowed = False
        Me.txtContactPersonUnicodeName.Location = New System.Drawing.Point(455, 408)
        Me.txtContactPersonUnicodeName.MaxLength = 50
        Me.txtContactPersonUnicodeName.MaxLines = 0.0R
        Me.txtContactPersonUnicodeName.MaxValue = 0.0R
        Me.txtContactPersonUnicodeName.MinValue = 0.0R
        Me.txtContactPersonUnicodeName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtContactPersonUnicodeName.Name = "txtContactPersonUnicodeName"
        Me.txtContactPersonUnicodeName.ShowSearchButton = False
        Me.txtContactPersonUnicodeName.Size = New System.Drawing.Size(289, 25)
        Me.txtContactPersonUnicodeName.SuppressNavigation = False
        Me.txtContactPersonUnicodeName.TabIndex = 17
        Me.txtContactPersonUnicodeName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnicodeText
        '
        'txtcontactPersonName
        '
        Me.txtcontactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtcontactPersonName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtcontactPersonName.DecimalPlaces = 0
        Me.txtcontactPersonName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcontactPersonName.FocusBackColor = System.Drawing.Color.White
        Me.txtcontactPersonName.FocusForeColor = System.Drawing.Color.Black
        Me.txtcontactPersonName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtcontactPersonName.ForeColor = System.Drawing.Color.Silver
        Me.txtcontactPersonName.InlineText = "Regional Language"
        Me.txtcontactPersonName.IsNegativeAllowed = False
        Me.txtcontactPersonName.Location = New System.Drawing.Point(322, 408)
        Me.txtcontactPersonName.MaxLength = 50
        Me.txtcontactPersonName.MaxLines = 0.0R
        Me.txtcontactPersonName.MaxValue = 0.0R
        Me.txtcontactPersonName.MinValue = 0.0R
        Me.txtcontactPersonName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtcontactPersonName.Name = "txtcontactPersonName"
        Me.txtcontactPersonName.ShowSearchButton = False
        Me.txtcontactPersonName.Size = New System.Drawing.Size(127, 25)
        Me.txtcontactPersonName.SuppressNavigation = False
        Me.txtcontactPersonName.TabIndex = 16
        Me.txtcontactPersonName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnicodeText
        '
        'txtPostalCode
        '
        Me.txtPostalCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPostalCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtPostalCode.DecimalPlaces = 0
        Me.txtPostalCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPostalCode.FocusBackColor = System.Drawing.Color.White
        Me.txtPostalCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtPostalCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPostalCode.ForeColor = System.Drawing.Color.Silver
        Me.txtPostalCode.InlineText = "Enter Postal Code "
        Me.txtPostalCode.IsNegativeAllowed = False
        Me.txtPostalCode.Location = New System.Drawing.Point(3, 408)
        Me.txtPostalCode.MaxLines = 0.0R
        Me.txtPostalCode.MaxValue = 0.0R
        Me.txtPostalCode.MinValue = 0.0R
        Me.txtPostalCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.ShowSearchButton = False
        Me.txtPostalCode.Size = New System.Drawing.Size(313, 25)
        Me.txtPostalCode.SuppressNavigation = False
        Me.txtPostalCode.TabIndex = 5
        Me.txtPostalCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnicodeText
        '
        'lblContactPersonUnicodeName
        '
        Me.lblContactPersonUnicodeName.AutoSize = True
        Me.lblContactPersonUnicodeName.DisableRightButtonSwap = False
        Me.lblContactPersonUnicodeName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblContactPersonUnicodeName.Location = New System.Drawing.Point(455, 388)
        Me.lblContactPersonUnicodeName.Name = "lblContactPersonUnicodeName"
        Me.lblContactPersonUnicodeName.SecondaryText = Nothing
        Me.lblContactPersonUnicodeName.Size = New System.Drawing.Size(289, 17)
        Me.lblContactPersonUnicodeName.TabIndex = 32
        Me.lblContactPersonUnicodeName.Text = "Contact Person's Unicode Name"
        '
        'lblContactPersonName
        '
        Me.lblContactPersonName.AutoSize = True
        Me.lblContactPersonName.DisableRightButtonSwap = False
        Me.lblContactPersonName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblContactPersonName.Location = New System.Drawing.Point(322, 371)
        Me.lblContactPersonName.Name = "lblContactPersonName"
        Me.lblContactPersonName.SecondaryText = Nothing
        Me.lblContactPersonName.Size = New System.Drawing.Size(127, 34)
        Me.lblContactPersonName.TabIndex = 31
        Me.lblContactPersonName.Text = "Contact Person's Name"
        '
        'lblpostalCode
        '
        Me.lblpostalCode.AutoSize = True
        Me.lblpostalCode.DisableRightButtonSwap = False
        Me.lblpostalCode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblpostalCode.Location = New System.Drawing.Point(3, 388)
        Me.lblpostalCode.Name = "lblpostalCode"
        Me.lblpostalCode.SecondaryText = Nothing
        Me.lblpostalCode.Size = New System.Drawing.Size(313, 17)
        Me.lblpostalCode.TabIndex = 30
        Me.lblpostalCode.Text = "Postal Code:"
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.DisableRightButtonSwap = False
        Me.lblCountry.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCountry.Location = New System.Drawing.Point(455, 314)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.SecondaryText = Nothing
        Me.lblCountry.Size = New System.Drawing.Size(289, 17)
        Me.lblCountry.TabIndex = 26
        Me.lblCountry.Text = "Country:"
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.DisableRightButtonSwap = False
        Me.lblState.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblState.Location = New System.Drawing.Point(322, 314)
        Me.lblState.Name = "lblState"
        Me.lblState.SecondaryText = Nothing
        Me.lblState.Size = New System.Drawing.Size(127, 17)
        Me.lblState.TabIndex = 25
        Me.lblState.Text = "State:"
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.DisableRightButtonSwap = False
        Me.lblCity.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCity.Location = New System.Drawing.Point(3, 314)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.SecondaryText = Nothing
        Me.lblCity.Size = New System.Drawing.Size(313, 17)
        Me.lblCity.TabIndex = 24
        Me.lblCity.Text = "City:"
        '
        'lblNobileNumbers
        '
        Me.lblNobileNumbers.AutoSize = True
        Me.lblNobileNumbers.DisableRightButtonSwap = False
        Me.lblNobileNumbers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNobileNumbers.Location = New System.Drawing.Point(455, 240)
        Me.lblNobileNumbers.Name = "lblNobileNumbers"
        Me.lblNobileNumbers.SecondaryText = Nothing
        Me.lblNobileNumbers.Size = New System.Drawing.Size(289, 17)
        Me.lblNobileNumbers.TabIndex = 20
        Me.lblNobileNumbers.Text = "Mobile Number:"
        '
        'lblLandPhoneNumbers
        '
        Me.lblLandPhoneNumbers.AutoSize = True
        Me.lblLandPhoneNumbers.DisableRightButtonSwap = False
        Me.lblLandPhoneNumbers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLandPhoneNumbers.Location = New System.Drawing.Point(322, 223)
        Me.lblLandPhoneNumbers.Name = "lblLandPhoneNumbers"
        Me.lblLandPhoneNumbers.SecondaryText = Nothing
        Me.lblLandPhoneNumbers.Size = New System.Drawing.Size(127, 34)
        Me.lblLandPhoneNumbers.TabIndex = 19
        Me.lblLandPhoneNumbers.Text = "Land Phone Numbers:"
        '
        'lblRegistrationNumbers
        '
        Me.lblRegistrationNumbers.AutoSize = True
        Me.lblRegistrationNumbers.DisableRightButtonSwap = False
        Me.lblRegistrationNumbers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblRegistrationNumbers.Location = New System.Drawing.Point(3, 240)
        Me.lblRegistrationNumbers.Name = "lblRegistrationNumbers"
        Me.lblRegistrationNumbers.SecondaryText = Nothing
        Me.lblRegistrationNumbers.Size = New System.Drawing.Size(313, 17)
        Me.lblRegistrationNumbers.TabIndex = 18
        Me.lblRegistrationNumbers.Text = "Registration Numbers:"
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtFax.DecimalPlaces = 0
        Me.txtFax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFax.FocusBackColor = System.Drawing.Color.White
        Me.txtFax.FocusForeColor = System.Drawing.Color.Black
        Me.txtFax.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtFax.ForeColor = System.Drawing.Color.Silver
        Me.txtFax.InlineText = "EnterFax Number If any"
        Me.txtFax.IsNegativeAllowed = False
        Me.txtFax.Location = New System.Drawing.Point(455, 188)
        Me.txtFax.MaxLength = 50
        Me.txtFax.MaxLines = 0.0R
        Me.txtFax.MaxValue = 0.0R
        Me.txtFax.MinValue = 0.0R
        Me.txtFax.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.ShowSearchButton = False
        Me.txtFax.Size = New System.Drawing.Size(289, 25)
        Me.txtFax.SuppressNavigation = False
        Me.txtFax.TabIndex = 11
        Me.txtFax.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnicodeText
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.EMailID
        Me.txtEmail.DecimalPlaces = 0
        Me.txtEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmail.FocusBackColor = System.Drawing.Color.White
        Me.txtEmail.FocusForeColor = System.Drawing.Color.Black
        Me.txtEmail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtEmail.ForeColor = System.Drawing.Color.Silver
        Me.txtEmail.InlineText = "Enter Company Email Address ( eg someone@gmail.com)"
        Me.txtEmail.IsNegativeAllowed = False
        Me.txtEmail.Location = New System.Drawing.Point(322, 188)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.MaxLines = 0.0R
        Me.txtEmail.MaxValue = 0.0R
        Me.txtEmail.MinValue = 0.0R
        Me.txtEmail.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ShowSearchButton = False
        Me.txtEmail.Size = New System.Drawing.Size(127, 25)
        Me.txtEmail.SuppressNavigation = False
        Me.txtEmail.TabIndex = 10
        Me.txtEmail.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnicodeText
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.DisableRightButtonSwap = False
        Me.lblFax.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFax.Location = New System.Drawing.Point(455, 168)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.SecondaryText = Nothing
        Me.lblFax.Size = New System.Drawing.Size(289, 17)
        Me.lblFax.TabIndex = 14
        Me.lblFax.Text = "Fax"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.DisableRightButtonSwap = False
        Me.lblEmail.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEmail.Location = New System.Drawing.Point(322, 168)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.SecondaryText = Nothing
        Me.lblEmail.Size = New System.Drawing.Size(127, 17)
        Me.lblEmail.TabIndex = 13
        Me.lblEmail.Text = "Email :"
        '
        'txtCStNum
        '
        Me.txtCStNum.BackColor = System.Drawing.SystemColors.Window
        Me.txtCStNum.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtCStNum.DecimalPlaces = 0
        Me.txtCStNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCStNum.FocusBackColor = System.Drawing.Color.White
        Me.txtCStNum.FocusForeColor = System.Drawing.Color.Black
        Me.txtCStNum.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCStNum.ForeColor = System.Drawing.Color.Silver
        Me.txtCStNum.InlineText = "Enter CST NUmber received from Authority"
        Me.txtCStNum.IsNegativeAllowed = False
        Me.txtCStNum.Location = New System.Drawing.Point(455, 114)
        Me.txtCStNum.MaxLength = 50
        Me.txtCStNum.MaxLines = 0.0R
        Me.txtCStNum.MaxValue = 0.0R
        Me.txtCStNum.MinValue = 0.0R
        Me.txtCStNum.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCStNum.Name = "txtCStNum"
        Me.txtCStNum.ShowSearchButton = False
        Me.txtCStNum.Size = New System.Drawing.Size(289, 25)
        Me.txtCStNum.SuppressNavigation = False
        Me.txtCStNum.TabIndex = 9
        Me.txtCStNum.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnicodeText
        '
        'txtGStNumber
        '
        Me.txtGStNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtGStNumber.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtGStNumber.DecimalPlaces = 0
        Me.txtGStNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGStNumber.FocusBackColor = System.Drawing.Color.White
        Me.txtGStNumber.FocusForeColor = System.Drawing.Color.Black
        Me.txtGStNumber.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGStNumber.ForeColor = System.Drawing.Color.Silver
        Me.txtGStNumber.InlineText = "Enter TIN or GST number If any "
        Me.txtGStNumber.IsNegativeAllowed = False
        Me.txtGStNumber.Location = New System.Drawing.Point(322, 114)
        Me.txtGStNumber.MaxLength = 50
        Me.txtGStNumber.MaxLines = 0.0R
        Me.txtGStNumber.MaxValue = 0.0R
        Me.txtGStNumber.MinValue = 0.0R
        Me.txtGStNumber.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGStNumber.Name = "txtGStNumber"
        Me.txtGStNumber.ShowSearchButton = False
        Me.txtGStNumber.Size = New System.Drawing.Size(127, 25)
        Me.txtGStNumber.SuppressNavigation = False
        Me.txtGStNumber.TabIndex = 8
        Me.txtGStNumber.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnicodeText
        '
        'txtaddress
        '
        Me.txtaddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtaddress.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtaddress.DecimalPlaces = 0
        Me.txtaddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtaddress.FocusBackColor = System.Drawing.Color.White
        Me.txtaddress.FocusForeColor = System.Drawing.Color.Black
        Me.txtaddress.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtaddress.ForeColor = System.Drawing.Color.Silver
        Me.txtaddress.InlineText = "Enter Your company Address here. Multi Line  "
        Me.txtaddress.IsNegativeAllowed = False
        Me.txtaddress.Location = New System.Drawing.Point(3, 114)
        Me.txtaddress.MaxLength = 500
        Me.txtaddress.MaxLines = 4.0R
        Me.txtaddress.MaxValue = 0.0R
        Me.txtaddress.MinValue = 0.0R
        Me.txtaddress.Multiline = True
        Me.txtaddress.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtaddress.Name = "txtaddress"
        Me.TableLayoutPanel2.SetRowSpan(Me.txtaddress, 3)
        Me.txtaddress.ShowSearchButton = False
        Me.txtaddress.Size = New System.Drawing.Size(313, 104)
        Me.txtaddress.SuppressNavigation = False
        Me.txtaddress.TabIndex = 2
        Me.txtaddress.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnicodeText
        '
        'lblCSTNumber
        '
        Me.lblCSTNumber.AutoSize = True
        Me.lblCSTNumber.DisableRightButtonSwap = False
        Me.lblCSTNumber.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCSTNumber.Location = New System.Drawing.Point(455, 94)
        Me.lblCSTNumber.Name = "lblCSTNumber"
        Me.lblCSTNumber.SecondaryText = Nothing
        Me.lblCSTNumber.Size = New System.Drawing.Size(289, 17)
        Me.lblCSTNumber.TabIndex = 8
        Me.lblCSTNumber.Text = "E Commerce No"
        '
        'lblTinGSTNumber
        '
        Me.lblTinGSTNumber.AutoSize = True
        Me.lblTinGSTNumber.DisableRightButtonSwap = False
        Me.lblTinGSTNumber.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTinGSTNumber.Location = New System.Drawing.Point(322, 94)
        Me.lblTinGSTNumber.Name = "lblTinGSTNumber"
        Me.lblTinGSTNumber.SecondaryText = Nothing
        Me.lblTinGSTNumber.Size = New System.Drawing.Size(127, 17)
        Me.lblTinGSTNumber.TabIndex = 7
        Me.lblTinGSTNumber.Text = "VAT or TRN No "
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.DisableRightButtonSwap = False
        Me.lblAddress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAddress.Location = New System.Drawing.Point(3, 94)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.SecondaryText = Nothing
        Me.lblAddress.Size = New System.Drawing.Size(313, 17)
        Me.lblAddress.TabIndex = 6
        Me.lblAddress.Text = "Address:"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtCompanyName.DecimalPlaces = 0
        Me.txtCompanyName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCompanyName.FocusBackColor = System.Drawing.Color.White
        Me.txtCompanyName.FocusForeColor = System.Drawing.Color.Black
        Me.txtCompanyName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
