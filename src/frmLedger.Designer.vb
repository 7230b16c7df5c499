Partial Class frmLedger
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLedger))
        ImageList1 = New System.Windows.Forms.ImageList(components)
        ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(components)
        TabControl1 = New System.Windows.Forms.TabControl()
        General = New System.Windows.Forms.TabPage()
        PANELOpeningBalance = New System.Windows.Forms.Panel()
        TableLayoutPanelDCS5 = New DCSCustomControls.TableLayoutPanelDCS()
        lblopenning = New System.Windows.Forms.Label()
        btnOkOpen = New System.Windows.Forms.Button()
        BtnCancel = New System.Windows.Forms.Button()
        lblTotalAmount = New System.Windows.Forms.Label()
        lblAmount = New System.Windows.Forms.Label()
        dgvOpening = New System.Windows.Forms.DataGridView()
        CostCentre = New System.Windows.Forms.DataGridViewComboBoxColumn()
        VchDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Credit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Debit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        TableLayoutPanelDCS6 = New DCSCustomControls.TableLayoutPanelDCS()
        tlpLedger = New DCSCustomControls.TableLayoutPanelDCS()
        lblACgroupTree = New DCSCustomControls.LabelDCS()
        LabelDCS1 = New DCSCustomControls.LabelDCS()
        txtSGSTPer = New DCSCustomControls.TextBoxDCS()
        txtCGSTPer = New DCSCustomControls.TextBoxDCS()
        lblSGST = New System.Windows.Forms.Label()
        txtIGSTPer = New DCSCustomControls.TextBoxDCS()
        txtTransComn = New DCSCustomControls.TextBoxDCS()
        lblCGST = New System.Windows.Forms.Label()
        tgsblnCoupon = New JCS.ToggleSwitch()
        lblTransCommsn = New DCSCustomControls.LabelDCS()
        lblIGST = New System.Windows.Forms.Label()
        tgsBlnWallet = New JCS.ToggleSwitch()
        lblCouponLedger = New DCSCustomControls.LabelDCS()
        tgsblnBank = New JCS.ToggleSwitch()
        tgsblnBillWise = New JCS.ToggleSwitch()
        TgsSmswelcom = New JCS.ToggleSwitch()
        cboSMSSchID = New DCSCustomControls.ComboBoxDCS()
        DTPDOB = New DCSCustomControls.DateTimePickerDCS()
        lblBirthday = New DCSCustomControls.LabelDCS()
        txtTDS = New DCSCustomControls.TextBoxDCS()
        lblTDS = New DCSCustomControls.LabelDCS()
        lblSendWelcomeSMS = New DCSCustomControls.LabelDCS()
        lblSMSScheme = New DCSCustomControls.LabelDCS()
        lblWalletLedger = New DCSCustomControls.LabelDCS()
        txtBankNote = New DCSCustomControls.TextBoxDCS()
        lblName = New DCSCustomControls.LabelDCS()
        lblBankLedger = New DCSCustomControls.LabelDCS()
        txtBankIFSCCode = New DCSCustomControls.TextBoxDCS()
        lblBankNote = New DCSCustomControls.LabelDCS()
        lblBillWiseDiscount = New DCSCustomControls.LabelDCS()
        txtName = New DCSCustomControls.TextBoxDCS()
        lblAliasName = New DCSCustomControls.LabelDCS()
        txtAliasName = New DCSCustomControls.TextBoxDCS()
        lblBankIFSC = New DCSCustomControls.LabelDCS()
        lblUnicodename = New DCSCustomControls.LabelDCS()
        txtLedgerNameUnicode = New DCSCustomControls.TextBoxDCS()
        lblACgroup = New DCSCustomControls.LabelDCS()
        cboPriceList = New DCSCustomControls.ComboBoxDCS()
        lblPriceList = New DCSCustomControls.LabelDCS()
        lblLandPhone = New DCSCustomControls.LabelDCS()
        txtBankAccountNo = New DCSCustomControls.TextBoxDCS()
        lblBankACNo = New DCSCustomControls.LabelDCS()
        txtPhone = New DCSCustomControls.TextBoxDCS()
        txtContactPerson = New DCSCustomControls.TextBoxDCS()
        lblMobileNumber = New DCSCustomControls.LabelDCS()
        lblContactPerson = New DCSCustomControls.LabelDCS()
        txtDLNo = New DCSCustomControls.TextBoxDCS()
        lblDlNo = New DCSCustomControls.LabelDCS()
        trvAccountGroup = New System.Windows.Forms.TreeView()
        txtmobile = New DCSCustomControls.TextBoxDCS()
        txtCreditdays = New DCSCustomControls.TextBoxDCS()
        lblCreditDays = New DCSCustomControls.LabelDCS()
        cboAccountGroup = New DCSCustomControls.ComboBoxDCS()
        lblunicodeAliasename = New DCSCustomControls.LabelDCS()
        txtOpen = New DCSCustomControls.TextBoxDCS()
        lblOpeningBalance = New DCSCustomControls.LabelDCS()
        txtTaxNo = New DCSCustomControls.TextBoxDCS()
        txtLedgerAliasNameUnicode = New DCSCustomControls.TextBoxDCS()
        lblTaxRegnNumber = New DCSCustomControls.LabelDCS()
        txtaddress = New DCSCustomControls.TextBoxDCS()
        lblOpType = New DCSCustomControls.LabelDCS()
        cmbState = New DCSCustomControls.ComboBoxDCS()
        lblState = New DCSCustomControls.LabelDCS()
        lblWhatsApp = New DCSCustomControls.LabelDCS()
        txtWhatsAppNo = New DCSCustomControls.TextBoxDCS()
        lblArea = New DCSCustomControls.LabelDCS()
        lblEmail = New DCSCustomControls.LabelDCS()
        CboArea = New DCSCustomControls.ComboBoxDCS()
        txtEmail = New DCSCustomControls.TextBoxDCS()
        lblDIscPerOnBill = New DCSCustomControls.LabelDCS()
        lblCreditAmount = New DCSCustomControls.LabelDCS()
        txtDiscountBill = New DCSCustomControls.TextBoxDCS()
        txtCreditlimit = New DCSCustomControls.TextBoxDCS()
        cboHNSCODE = New DCSCustomControls.ComboBoxDCS()
        cboTaxParameterType = New DCSCustomControls.ComboBoxDCS()
        lblHSNCODE = New DCSCustomControls.LabelDCS()
        lblTaxParameter = New DCSCustomControls.LabelDCS()
        lblDiffOpn = New DCSCustomControls.LabelDCS()
        lblAdddress = New DCSCustomControls.LabelDCS()
        lblCustomerCard = New DCSCustomControls.LabelDCS()
        cboCustomerCard = New DCSCustomControls.ComboBoxDCS()
        btnNewState = New System.Windows.Forms.Button()
        btnNewArea = New System.Windows.Forms.Button()
        cboDRCR = New DCSCustomControls.ComboBoxDCS()
        FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        btnSave = New System.Windows.Forms.Button()
        CmdClose = New System.Windows.Forms.Button()
        Button3 = New System.Windows.Forms.Button()
        cmdSearch = New System.Windows.Forms.Button()
        btnMasterSettings = New System.Windows.Forms.Button()
        TGSActive = New JCS.ToggleSwitch()
        Advanced = New System.Windows.Forms.TabPage()
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        LabelDCS2 = New DCSCustomControls.LabelDCS()
        cboTaxParameter = New DCSCustomControls.ComboBoxDCS()
        TabControl1.SuspendLayout()
        General.SuspendLayout()
        PANELOpeningBalance.SuspendLayout()
        TableLayoutPanelDCS5.SuspendLayout()
        CType(dgvOpening, System.ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanelDCS6.SuspendLayout()
        tlpLedger.SuspendLayout()
        FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ImageList1.TransparentColor = System.Drawing.Color.Transparent
        ImageList1.Images.SetKeyName(0, "small right arrow.png")
        ImageList1.Images.SetKeyName(1, "small down arrow.png")
        '
        'ContextMenuStrip1
        '
        ContextMenuStrip1.Name = "ContextMenuStrip1"
        ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'TabControl1
        '
        TabControl1.Controls.Add(General)
        TabControl1.Controls.Add(Advanced)
        TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        TabControl1.Location = New System.Drawing.Point(0, 0)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New System.Drawing.Size(588, 547)
        TabControl1.TabIndex = 1
        '
        'General
        '
        General.Controls.Add(PANELOpeningBalance)
        General.Controls.Add(TableLayoutPanelDCS6)
        General.Location = New System.Drawing.Point(4, 26)
        General.Name = "General"
        General.Padding = New System.Windows.Forms.Padding(3)
        General.Size = New System.Drawing.Size(580, 517)
        General.TabIndex = 0
        General.Text = "General"
        General.UseVisualStyleBackColor = True
        '
        'PANELOpeningBalance
        '
        PANELOpeningBalance.Controls.Add(TableLayoutPanelDCS5)
        PANELOpeningBalance.Location = New System.Drawing.Point(270, 69)
        PANELOpeningBalance.Name = "PANELOpeningBalance"
        PANELOpeningBalance.Size = New System.Drawing.Size(310, 246)
        PANELOpeningBalance.TabIndex = 22
        '
        'TableLayoutPanelDCS5
        '
        TableLayoutPanelDCS5.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        TableLayoutPanelDCS5.ColumnCount = 3
        TableLayoutPanelDCS5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 57.53425!))
        TableLayoutPanelDCS5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 21.57534!))
        TableLayoutPanelDCS5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.89041!))
        TableLayoutPanelDCS5.Controls.Add(lblopenning, 0, 0)
        TableLayoutPanelDCS5.Controls.Add(btnOkOpen, 1, 3)
        TableLayoutPanelDCS5.Controls.Add(BtnCancel, 2, 3)
        TableLayoutPanelDCS5.Controls.Add(lblTotalAmount, 2, 2)
        TableLayoutPanelDCS5.Controls.Add(lblAmount, 1, 2)
        TableLayoutPanelDCS5.Controls.Add(dgvOpening, 0, 1)
        TableLayoutPanelDCS5.Dock = DockStyle.Fill
        TableLayoutPanelDCS5.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        TableLayoutPanelDCS5.RowCount = 4
        TableLayoutPanelDCS5.RowStyles.Add(New RowStyle(SizeType.Absolute, 20.0!))
        TableLayoutPanelDCS5.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        TableLayoutPanelDCS5.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        TableLayoutPanelDCS5.RowStyles.Add(New RowStyle(SizeType.Absolute, 43.0!))
        TableLayoutPanelDCS5.Size = New System.Drawing.Size(310, 246)
        TableLayoutPanelDCS5.TabIndex = 0
        '
        'lblopenning
        '
        lblopenning.AutoSize = True
        TableLayoutPanelDCS5.SetColumnSpan(lblopenning, 4)
        lblopenning.Dock = DockStyle.Fill
        lblopenning.Location = New System.Drawing.Point(4, 1)
        lblopenning.Name = "lblopenning"
        lblopenning.Size = New System.Drawing.Size(302, 20)
        lblopenning.TabIndex = 1
        lblopenning.Text = "Opening Balance"
        lblopenning.TextAlign = ContentAlignment.MiddleLeft
        '
        'btnOkOpen
        '
        btnOkOpen.DialogResult = DialogResult.Cancel
        btnOkOpen.Dock = DockStyle.Fill
        btnOkOpen.FlatStyle = FlatStyle.Flat
        btnOkOpen.Image = My.Resources.Resources.ok
        btnOkOpen.ImageAlign = ContentAlignment.MiddleLeft
        btnOkOpen.Location = New System.Drawing.Point(181, 205)
        btnOkOpen.Name = "btnOkOpen"
        btnOkOpen.Size = New System.Drawing.Size(60, 37)
        btnOkOpen.TabIndex = 30
        btnOkOpen.Text = "OK"
        btnOkOpen.TextAlign = ContentAlignment.MiddleRight
        btnOkOpen.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        BtnCancel.DialogResult = DialogResult.Cancel
        BtnCancel.Dock = DockStyle.Fill
        BtnCancel.FlatStyle = FlatStyle.Flat
        BtnCancel.Image = My.Resources.Resources.close_NW
        BtnCancel.ImageAlign = ContentAlignment.MiddleLeft
        BtnCancel.Location = New System.Drawing.Point(248, 205)
        BtnCancel.Name = "BtnCancel"
        BtnCancel.Size = New System.Drawing.Size(58, 37)
        BtnCancel.TabIndex = 33
        BtnCancel.Text = "Cancel"
        BtnCancel.TextAlign = ContentAlignment.MiddleRight
        BtnCancel.UseVisualStyleBackColor = True
        '
        'lblTotalAmount
        '
        lblTotalAmount.AutoSize = True
        lblTotalAmount.Dock = DockStyle.Fill
        lblTotalAmount.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblTotalAmount.Location = New System.Drawing.Point(248, 171)
        lblTotalAmount.Name = "lblTotalAmount"
        lblTotalAmount.Size = New System.Drawing.Size(58, 30)
        lblTotalAmount.TabIndex = 32
        lblTotalAmount.Text = "0"
        lblTotalAmount.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblAmount
        '
        lblAmount.AutoSize = True
        lblAmount.Dock = DockStyle.Right
        lblAmount.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblAmount.Location = New System.Drawing.Point(184, 171)
        lblAmount.Name = "lblAmount"
        lblAmount.Size = New System.Drawing.Size(57, 30)
        lblAmount.TabIndex = 31
        lblAmount.Text = "Amount "
        lblAmount.TextAlign = ContentAlignment.MiddleCenter
        '
        'dgvOpening
        '
        dgvOpening.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvOpening.Columns.AddRange(New DataGridViewColumn() {CostCentre, VchDate, Credit, Debit})
        TableLayoutPanelDCS5.SetColumnSpan(dgvOpening, 3)
        dgvOpening.Dock = DockStyle.Fill
        dgvOpening.Location = New System.Drawing.Point(4, 25)
        dgvOpening.Name = "dgvOpening"
        dgvOpening.Size = New System.Drawing.Size(302, 142)
        dgvOpening.TabIndex = 34
        '
        'CostCentre
        '
        CostCentre.HeaderText = "CostCenter"
        CostCentre.Name = "CostCentre"
        '
        'VchDate
        '
        VchDate.HeaderText = "VchDate"
        VchDate.Name = "VchDate"
        VchDate.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'Credit
        '
        Credit.HeaderText = "Credit"
        Credit.Name = "Credit"
        Credit.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'Debit
        '
        Debit.HeaderText = "Debit"
        Debit.Name = "Debit"
        Debit.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanelDCS6
        '
        TableLayoutPanelDCS6.ColumnCount = 1
        TableLayoutPanelDCS6.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 82.35294!))
        TableLayoutPanelDCS6.Controls.Add(tlpLedger, 0, 0)
        TableLayoutPanelDCS6.Controls.Add(FlowLayoutPanel1, 0, 1)
        TableLayoutPanelDCS6.Dock = DockStyle.Fill
        TableLayoutPanelDCS6.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanelDCS6.Name = "TableLayoutPanelDCS6"
        TableLayoutPanelDCS6.RowCount = 2
        TableLayoutPanelDCS6.RowStyles.Add(New RowStyle(SizeType.Percent, 88.83495!))
        TableLayoutPanelDCS6.RowStyles.Add(New RowStyle(SizeType.Percent, 11.16505!))
        TableLayoutPanelDCS6.Size = New System.Drawing.Size(574, 511)
        TableLayoutPanelDCS6.TabIndex = 23
        '
        'tlpLedger
        '
        tlpLedger.AutoScroll = True
        tlpLedger.ColumnCount = 3
        tlpLedger.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 210.0!))
        tlpLedger.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        tlpLedger.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 40.0!))
        tlpLedger.Controls.Add(cboTaxParameter, 1, 37)
        tlpLedger.Controls.Add(LabelDCS2, 0, 37)
        tlpLedger.Controls.Add(lblACgroupTree, 0, 5)
        tlpLedger.Controls.Add(LabelDCS1, 0, 7)
        tlpLedger.Controls.Add(txtSGSTPer, 1, 41)
        tlpLedger.Controls.Add(txtCGSTPer, 1, 40)
        tlpLedger.Controls.Add(lblSGST, 0, 41)
        tlpLedger.Controls.Add(txtIGSTPer, 1, 39)
        tlpLedger.Controls.Add(txtTransComn, 1, 31)
        tlpLedger.Controls.Add(lblCGST, 0, 40)
        tlpLedger.Controls.Add(tgsblnCoupon, 1, 30)
        tlpLedger.Controls.Add(lblTransCommsn, 0, 31)
        tlpLedger.Controls.Add(lblIGST, 0, 39)
        tlpLedger.Controls.Add(tgsBlnWallet, 1, 29)
        tlpLedger.Controls.Add(lblCouponLedger, 0, 30)
        tlpLedger.Controls.Add(tgsblnBank, 1, 28)
        tlpLedger.Controls.Add(tgsblnBillWise, 1, 27)
        tlpLedger.Controls.Add(TgsSmswelcom, 1, 33)
        tlpLedger.Controls.Add(cboSMSSchID, 1, 32)
        tlpLedger.Controls.Add(DTPDOB, 1, 35)
        tlpLedger.Controls.Add(lblBirthday, 0, 35)
        tlpLedger.Controls.Add(txtTDS, 1, 34)
        tlpLedger.Controls.Add(lblTDS, 0, 34)
        tlpLedger.Controls.Add(lblSendWelcomeSMS, 0, 33)
        tlpLedger.Controls.Add(lblSMSScheme, 0, 32)
        tlpLedger.Controls.Add(lblWalletLedger, 0, 29)
        tlpLedger.Controls.Add(txtBankNote, 1, 26)
        tlpLedger.Controls.Add(lblName, 0, 0)
        tlpLedger.Controls.Add(lblBankLedger, 0, 28)
        tlpLedger.Controls.Add(txtBankIFSCCode, 1, 25)
        tlpLedger.Controls.Add(lblBankNote, 0, 26)
        tlpLedger.Controls.Add(lblBillWiseDiscount, 0, 27)
        tlpLedger.Controls.Add(txtName, 1, 0)
        tlpLedger.Controls.Add(lblAliasName, 0, 1)
        tlpLedger.Controls.Add(txtAliasName, 1, 1)
        tlpLedger.Controls.Add(lblBankIFSC, 0, 25)
        tlpLedger.Controls.Add(lblUnicodename, 0, 2)
        tlpLedger.Controls.Add(txtLedgerNameUnicode, 1, 2)
        tlpLedger.Controls.Add(lblACgroup, 0, 4)
        tlpLedger.Controls.Add(cboPriceList, 1, 22)
        tlpLedger.Controls.Add(lblPriceList, 0, 22)
        tlpLedger.Controls.Add(lblLandPhone, 0, 12)
        tlpLedger.Controls.Add(txtBankAccountNo, 1, 24)
        tlpLedger.Controls.Add(lblBankACNo, 0, 24)
        tlpLedger.Controls.Add(txtPhone, 1, 12)
        tlpLedger.Controls.Add(txtContactPerson, 1, 13)
        tlpLedger.Controls.Add(lblMobileNumber, 0, 11)
        tlpLedger.Controls.Add(lblContactPerson, 0, 13)
        tlpLedger.Controls.Add(txtDLNo, 1, 20)
        tlpLedger.Controls.Add(lblDlNo, 0, 20)
        tlpLedger.Controls.Add(trvAccountGroup, 1, 5)
        tlpLedger.Controls.Add(txtmobile, 1, 11)
        tlpLedger.Controls.Add(txtCreditdays, 1, 18)
        tlpLedger.Controls.Add(lblCreditDays, 0, 18)
        tlpLedger.Controls.Add(cboAccountGroup, 1, 4)
        tlpLedger.Controls.Add(lblunicodeAliasename, 0, 3)
        tlpLedger.Controls.Add(txtOpen, 1, 8)
        tlpLedger.Controls.Add(lblOpeningBalance, 0, 8)
        tlpLedger.Controls.Add(txtTaxNo, 1, 10)
        tlpLedger.Controls.Add(txtLedgerAliasNameUnicode, 1, 3)
        tlpLedger.Controls.Add(lblTaxRegnNumber, 0, 10)
        tlpLedger.Controls.Add(txtaddress, 1, 6)
        tlpLedger.Controls.Add(lblOpType, 0, 9)
        tlpLedger.Controls.Add(cmbState, 1, 16)
        tlpLedger.Controls.Add(lblState, 0, 16)
        tlpLedger.Controls.Add(lblWhatsApp, 0, 14)
        tlpLedger.Controls.Add(txtWhatsAppNo, 1, 14)
        tlpLedger.Controls.Add(lblArea, 0, 17)
        tlpLedger.Controls.Add(lblEmail, 0, 15)
        tlpLedger.Controls.Add(CboArea, 1, 17)
        tlpLedger.Controls.Add(txtEmail, 1, 15)
        tlpLedger.Controls.Add(lblDIscPerOnBill, 0, 21)
        tlpLedger.Controls.Add(lblCreditAmount, 0, 19)
        tlpLedger.Controls.Add(txtDiscountBill, 1, 21)
        tlpLedger.Controls.Add(txtCreditlimit, 1, 19)
        tlpLedger.Controls.Add(cboHNSCODE, 1, 38)
        tlpLedger.Controls.Add(cboTaxParameterType, 1, 36)
        tlpLedger.Controls.Add(lblHSNCODE, 0, 38)
        tlpLedger.Controls.Add(lblTaxParameter, 0, 36)
        tlpLedger.Controls.Add(lblDiffOpn, 1, 7)
        tlpLedger.Controls.Add(lblAdddress, 0, 6)
        tlpLedger.Controls.Add(lblCustomerCard, 0, 23)
        tlpLedger.Controls.Add(cboCustomerCard, 1, 23)
        tlpLedger.Controls.Add(btnNewState, 2, 16)
        tlpLedger.Controls.Add(btnNewArea, 2, 17)
        tlpLedger.Controls.Add(cboDRCR, 1, 9)
        tlpLedger.Dock = DockStyle.Fill
        tlpLedger.Location = New System.Drawing.Point(3, 3)
        tlpLedger.Name = "tlpLedger"
        tlpLedger.RowCount = 43
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 90.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 60.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        tlpLedger.RowStyles.Add(New RowStyle(SizeType.Absolute, 20.0!))
        tlpLedger.Size = New System.Drawing.Size(568, 447)
        tlpLedger.TabIndex = 0
        '
        'lblACgroupTree
        '
        lblACgroupTree.AutoSize = True
        lblACgroupTree.DisableRightButtonSwap = False
        lblACgroupTree.Dock = DockStyle.Top
        lblACgroupTree.Location = New System.Drawing.Point(3, 150)
        lblACgroupTree.Name = "lblACgroupTree"
        lblACgroupTree.SecondaryText = Nothing
        lblACgroupTree.Size = New System.Drawing.Size(204, 17)
        lblACgroupTree.TabIndex = 6
        lblACgroupTree.Text = "Account GroupTree"
        '
        'LabelDCS1
        '
        LabelDCS1.AutoSize = True
        LabelDCS1.DisableRightButtonSwap = False
        LabelDCS1.Dock = DockStyle.Fill
        LabelDCS1.Location = New System.Drawing.Point(3, 300)
        LabelDCS1.Name = "LabelDCS1"
        LabelDCS1.SecondaryText = Nothing
        LabelDCS1.Size = New System.Drawing.Size(204, 30)
        LabelDCS1.TabIndex = 8
        LabelDCS1.Text = "Difference in Opening Balance"
        '
        'txtSGSTPer
        '
        txtSGSTPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtSGSTPer.DecimalPlaces = 2
        txtSGSTPer.Dock = DockStyle.Fill
        txtSGSTPer.Enabled = False
        txtSGSTPer.FocusBackColor = System.Drawing.Color.White
        txtSGSTPer.FocusForeColor = System.Drawing.Color.Black
        txtSGSTPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtSGSTPer.ForeColor = System.Drawing.Color.Silver
        txtSGSTPer.InlineText = Nothing
        txtSGSTPer.IsNegativeAllowed = False
        txtSGSTPer.Location = New System.Drawing.Point(213, 1323)
        txtSGSTPer.MaxLength = 10
        txtSGSTPer.MaxLines = 0R
        txtSGSTPer.MaxValue = 0R
        txtSGSTPer.MinValue = 0R
        txtSGSTPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtSGSTPer.Name = "txtSGSTPer"
        txtSGSTPer.ShowSearchButton = False
        txtSGSTPer.Size = New System.Drawing.Size(312, 25)
        txtSGSTPer.SuppressNavigation = False
        txtSGSTPer.TabIndex = 31
        txtSGSTPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'txtCGSTPer
        '
        txtCGSTPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtCGSTPer.DecimalPlaces = 2
        txtCGSTPer.Dock = DockStyle.Fill
        txtCGSTPer.Enabled = False
        txtCGSTPer.FocusBackColor = System.Drawing.Color.White
        txtCGSTPer.FocusForeColor = System.Drawing.Color.Black
        txtCGSTPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtCGSTPer.ForeColor = System.Drawing.Color.Silver
        txtCGSTPer.InlineText = Nothing
        txtCGSTPer.IsNegativeAllowed = False
        txtCGSTPer.Location = New System.Drawing.Point(213, 1293)
        txtCGSTPer.MaxLength = 10
        txtCGSTPer.MaxLines = 0R
        txtCGSTPer.MaxValue = 0R
        txtCGSTPer.MinValue = 0R
        txtCGSTPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtCGSTPer.Name = "txtCGSTPer"
        txtCGSTPer.ShowSearchButton = False
        txtCGSTPer.Size = New System.Drawing.Size(312, 25)
        txtCGSTPer.SuppressNavigation = False
        txtCGSTPer.TabIndex = 30
        txtCGSTPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblSGST
        '
        lblSGST.AutoSize = True
        lblSGST.Dock = DockStyle.Fill
        lblSGST.Location = New System.Drawing.Point(3, 1320)
        lblSGST.Name = "lblSGST"
        lblSGST.Size = New System.Drawing.Size(204, 30)
        lblSGST.TabIndex = 30
        lblSGST.Text = "SGST"
        lblSGST.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtIGSTPer
        '
        txtIGSTPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtIGSTPer.DecimalPlaces = 2
        txtIGSTPer.Dock = DockStyle.Fill
        txtIGSTPer.Enabled = False
        txtIGSTPer.FocusBackColor = System.Drawing.Color.White
        txtIGSTPer.FocusForeColor = System.Drawing.Color.Black
        txtIGSTPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtIGSTPer.ForeColor = System.Drawing.Color.Silver
        txtIGSTPer.InlineText = Nothing
        txtIGSTPer.IsNegativeAllowed = False
        txtIGSTPer.Location = New System.Drawing.Point(213, 1263)
        txtIGSTPer.MaxLength = 10
        txtIGSTPer.MaxLines = 0R
        txtIGSTPer.MaxValue = 0R
        txtIGSTPer.MinValue = 0R
        txtIGSTPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtIGSTPer.Name = "txtIGSTPer"
        txtIGSTPer.ShowSearchButton = False
        txtIGSTPer.Size = New System.Drawing.Size(312, 25)
        txtIGSTPer.SuppressNavigation = False
        txtIGSTPer.TabIndex = 29
        txtIGSTPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'txtTransComn
        '
        txtTransComn.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtTransComn.DecimalPlaces = 2
        txtTransComn.Dock = DockStyle.Fill
        txtTransComn.FocusBackColor = System.Drawing.Color.White
        txtTransComn.FocusForeColor = System.Drawing.Color.Black
        txtTransComn.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtTransComn.ForeColor = System.Drawing.Color.Silver
        txtTransComn.InlineText = "Enter Transation Commision"
        txtTransComn.IsNegativeAllowed = False
        txtTransComn.Location = New System.Drawing.Point(213, 1023)
        txtTransComn.MaxLength = 50
        txtTransComn.MaxLines = 0R
        txtTransComn.MaxValue = 0R
        txtTransComn.MinValue = 0R
        txtTransComn.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtTransComn.Name = "txtTransComn"
        txtTransComn.ShowSearchButton = False
        txtTransComn.Size = New System.Drawing.Size(312, 25)
        txtTransComn.SuppressNavigation = False
        txtTransComn.TabIndex = 31
        txtTransComn.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        txtTransComn.Visible = False
        '
        'lblCGST
        '
        lblCGST.AutoSize = True
        lblCGST.Dock = DockStyle.Fill
        lblCGST.Location = New System.Drawing.Point(3, 1290)
        lblCGST.Name = "lblCGST"
        lblCGST.Size = New System.Drawing.Size(204, 30)
        lblCGST.TabIndex = 29
        lblCGST.Text = "CGST"
        lblCGST.TextAlign = ContentAlignment.MiddleLeft
        '
        'tgsblnCoupon
        '
        tgsblnCoupon.Dock = DockStyle.Fill
        tgsblnCoupon.Location = New System.Drawing.Point(213, 993)
        tgsblnCoupon.Name = "tgsblnCoupon"
        tgsblnCoupon.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tgsblnCoupon.OffText = "Disable"
        tgsblnCoupon.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tgsblnCoupon.OnText = "Enable"
        tgsblnCoupon.Size = New System.Drawing.Size(312, 24)
        tgsblnCoupon.TabIndex = 30
        '
        'lblTransCommsn
        '
        lblTransCommsn.AutoSize = True
        lblTransCommsn.DisableRightButtonSwap = False
        lblTransCommsn.Dock = DockStyle.Fill
        lblTransCommsn.Location = New System.Drawing.Point(3, 1020)
        lblTransCommsn.Name = "lblTransCommsn"
        lblTransCommsn.SecondaryText = Nothing
        lblTransCommsn.Size = New System.Drawing.Size(204, 30)
        lblTransCommsn.TabIndex = 16
        lblTransCommsn.Text = "Commision"
        lblTransCommsn.TextAlign = ContentAlignment.MiddleLeft
        lblTransCommsn.Visible = False
        '
        'lblIGST
        '
        lblIGST.AutoSize = True
        lblIGST.Dock = DockStyle.Fill
        lblIGST.Location = New System.Drawing.Point(3, 1260)
        lblIGST.Name = "lblIGST"
        lblIGST.Size = New System.Drawing.Size(204, 30)
        lblIGST.TabIndex = 28
        lblIGST.Text = "IGST"
        lblIGST.TextAlign = ContentAlignment.MiddleLeft
        '
        'tgsBlnWallet
        '
        tgsBlnWallet.Dock = DockStyle.Fill
        tgsBlnWallet.Location = New System.Drawing.Point(213, 963)
        tgsBlnWallet.Name = "tgsBlnWallet"
        tgsBlnWallet.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tgsBlnWallet.OffText = "Disable"
        tgsBlnWallet.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tgsBlnWallet.OnText = "Enable"
        tgsBlnWallet.Size = New System.Drawing.Size(312, 24)
        tgsBlnWallet.TabIndex = 29
        '
        'lblCouponLedger
        '
        lblCouponLedger.AutoSize = True
        lblCouponLedger.DisableRightButtonSwap = False
        lblCouponLedger.Dock = DockStyle.Fill
        lblCouponLedger.Location = New System.Drawing.Point(3, 990)
        lblCouponLedger.Name = "lblCouponLedger"
        lblCouponLedger.SecondaryText = Nothing
        lblCouponLedger.Size = New System.Drawing.Size(204, 30)
        lblCouponLedger.TabIndex = 14
        lblCouponLedger.Text = "Coupon   Ledger"
        lblCouponLedger.TextAlign = ContentAlignment.MiddleLeft
        '
        'tgsblnBank
        '
        tgsblnBank.Dock = DockStyle.Fill
        tgsblnBank.Location = New System.Drawing.Point(213, 933)
        tgsblnBank.Name = "tgsblnBank"
        tgsblnBank.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tgsblnBank.OffText = "Disable"
        tgsblnBank.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tgsblnBank.OnText = "Enable"
        tgsblnBank.Size = New System.Drawing.Size(312, 24)
        tgsblnBank.TabIndex = 29
        '
        'tgsblnBillWise
        '
        tgsblnBillWise.BackColor = System.Drawing.Color.Transparent
        tgsblnBillWise.Dock = DockStyle.Fill
        tgsblnBillWise.Location = New System.Drawing.Point(213, 903)
        tgsblnBillWise.Name = "tgsblnBillWise"
        tgsblnBillWise.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tgsblnBillWise.OffText = "Disable"
        tgsblnBillWise.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tgsblnBillWise.OnText = "Enable"
        tgsblnBillWise.Size = New System.Drawing.Size(312, 24)
        tgsblnBillWise.TabIndex = 28
        '
        'TgsSmswelcom
        '
        TgsSmswelcom.Dock = DockStyle.Fill
        TgsSmswelcom.Location = New System.Drawing.Point(213, 1083)
        TgsSmswelcom.Name = "TgsSmswelcom"
        TgsSmswelcom.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        TgsSmswelcom.OffText = "No"
        TgsSmswelcom.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        TgsSmswelcom.OnText = "Yes"
        TgsSmswelcom.Size = New System.Drawing.Size(312, 24)
        TgsSmswelcom.TabIndex = 33
        TgsSmswelcom.Visible = False
        '
        'cboSMSSchID
        '
        cboSMSSchID.Dock = DockStyle.Fill
        cboSMSSchID.FocusBackColor = System.Drawing.Color.White
        cboSMSSchID.FocusForeColor = System.Drawing.Color.Black
        cboSMSSchID.FormattingEnabled = True
        cboSMSSchID.Location = New System.Drawing.Point(213, 1053)
        cboSMSSchID.Name = "cboSMSSchID"
        cboSMSSchID.Size = New System.Drawing.Size(312, 25)
        cboSMSSchID.StrictItemSelect = False
        cboSMSSchID.SuppressNavigation = False
        cboSMSSchID.TabIndex = 32
        cboSMSSchID.Visible = False
        '
        'DTPDOB
        '
        DTPDOB.CustomFormat = "dd-MMM-yyyy"
        DTPDOB.Dock = DockStyle.Fill
        DTPDOB.FocusBackColor = System.Drawing.Color.White
        DTPDOB.FocusForeColor = System.Drawing.Color.Black
        DTPDOB.Format = DateTimePickerFormat.Custom
        DTPDOB.Location = New System.Drawing.Point(213, 1143)
        DTPDOB.Name = "DTPDOB"
        DTPDOB.Size = New System.Drawing.Size(312, 25)
        DTPDOB.TabIndex = 35
        DTPDOB.Value = New Date(2017, 2, 6, 0, 0, 0, 0)
        DTPDOB.ValueFormatted = New Date(2017, 2, 6, 0, 0, 0, 0)
        '
        'lblBirthday
        '
        lblBirthday.AutoSize = True
        lblBirthday.DisableRightButtonSwap = False
        lblBirthday.Dock = DockStyle.Fill
        lblBirthday.Location = New System.Drawing.Point(3, 1140)
        lblBirthday.Name = "lblBirthday"
        lblBirthday.SecondaryText = Nothing
        lblBirthday.Size = New System.Drawing.Size(204, 30)
        lblBirthday.TabIndex = 47
        lblBirthday.Text = "Birth Day"
        lblBirthday.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtTDS
        '
        txtTDS.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtTDS.DecimalPlaces = 0
        txtTDS.Dock = DockStyle.Fill
        txtTDS.FocusBackColor = System.Drawing.Color.White
        txtTDS.FocusForeColor = System.Drawing.Color.Black
        txtTDS.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtTDS.ForeColor = System.Drawing.Color.Silver
        txtTDS.InlineText = "Enter TDS"
        txtTDS.IsNegativeAllowed = False
        txtTDS.Location = New System.Drawing.Point(213, 1113)
        txtTDS.MaxLength = 50
        txtTDS.MaxLines = 0R
        txtTDS.MaxValue = 0R
        txtTDS.MinValue = 0R
        txtTDS.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtTDS.Name = "txtTDS"
        txtTDS.ShowSearchButton = False
        txtTDS.Size = New System.Drawing.Size(312, 25)
        txtTDS.SuppressNavigation = False
        txtTDS.TabIndex = 34
        txtTDS.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblTDS
        '
        lblTDS.AutoSize = True
        lblTDS.DisableRightButtonSwap = False
        lblTDS.Dock = DockStyle.Fill
        lblTDS.Location = New System.Drawing.Point(3, 1110)
        lblTDS.Name = "lblTDS"
        lblTDS.SecondaryText = Nothing
        lblTDS.Size = New System.Drawing.Size(204, 30)
        lblTDS.TabIndex = 45
        lblTDS.Text = "TDS Percentage"
        lblTDS.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblSendWelcomeSMS
        '
        lblSendWelcomeSMS.AutoSize = True
        lblSendWelcomeSMS.DisableRightButtonSwap = False
        lblSendWelcomeSMS.Dock = DockStyle.Fill
        lblSendWelcomeSMS.Location = New System.Drawing.Point(3, 1080)
        lblSendWelcomeSMS.Name = "lblSendWelcomeSMS"
        lblSendWelcomeSMS.SecondaryText = Nothing
        lblSendWelcomeSMS.Size = New System.Drawing.Size(204, 30)
        lblSendWelcomeSMS.TabIndex = 39
        lblSendWelcomeSMS.Text = "Send Welcome SMS"
        lblSendWelcomeSMS.TextAlign = ContentAlignment.MiddleLeft
        lblSendWelcomeSMS.Visible = False
        '
        'lblSMSScheme
        '
        lblSMSScheme.AutoSize = True
        lblSMSScheme.DisableRightButtonSwap = False
        lblSMSScheme.Dock = DockStyle.Fill
        lblSMSScheme.Location = New System.Drawing.Point(3, 1050)
        lblSMSScheme.Name = "lblSMSScheme"
        lblSMSScheme.SecondaryText = Nothing
        lblSMSScheme.Size = New System.Drawing.Size(204, 30)
        lblSMSScheme.TabIndex = 37
        lblSMSScheme.Text = "SMS Scheme"
        lblSMSScheme.TextAlign = ContentAlignment.MiddleLeft
        lblSMSScheme.Visible = False
        '
        'lblWalletLedger
        '
        lblWalletLedger.AutoSize = True
        lblWalletLedger.DisableRightButtonSwap = False
        lblWalletLedger.Dock = DockStyle.Fill
        lblWalletLedger.Location = New System.Drawing.Point(3, 960)
        lblWalletLedger.Name = "lblWalletLedger"
        lblWalletLedger.SecondaryText = Nothing
        lblWalletLedger.Size = New System.Drawing.Size(204, 30)
        lblWalletLedger.TabIndex = 12
        lblWalletLedger.Text = "Wallet  Ledger"
        lblWalletLedger.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtBankNote
        '
        txtBankNote.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtBankNote.DecimalPlaces = 0
        txtBankNote.Dock = DockStyle.Fill
        txtBankNote.FocusBackColor = System.Drawing.Color.White
        txtBankNote.FocusForeColor = System.Drawing.Color.Black
        txtBankNote.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtBankNote.ForeColor = System.Drawing.Color.Silver
        txtBankNote.InlineText = "Enter Bank Note"
        txtBankNote.IsNegativeAllowed = False
        txtBankNote.Location = New System.Drawing.Point(213, 873)
        txtBankNote.MaxLength = 100
        txtBankNote.MaxLines = 0R
        txtBankNote.MaxValue = 0R
        txtBankNote.MinValue = 0R
        txtBankNote.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtBankNote.Name = "txtBankNote"
        txtBankNote.ShowSearchButton = False
        txtBankNote.Size = New System.Drawing.Size(312, 25)
        txtBankNote.SuppressNavigation = False
        txtBankNote.TabIndex = 27
        txtBankNote.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblName
        '
        lblName.AutoSize = True
        lblName.DisableRightButtonSwap = False
        lblName.Dock = DockStyle.Fill
        lblName.Location = New System.Drawing.Point(3, 0)
        lblName.Name = "lblName"
        lblName.SecondaryText = Nothing
        lblName.Size = New System.Drawing.Size(204, 30)
        lblName.TabIndex = 0
        lblName.Text = "Ledger Name : "
        lblName.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblBankLedger
        '
        lblBankLedger.AutoSize = True
        lblBankLedger.DisableRightButtonSwap = False
        lblBankLedger.Dock = DockStyle.Fill
        lblBankLedger.Location = New System.Drawing.Point(3, 930)
        lblBankLedger.Name = "lblBankLedger"
        lblBankLedger.SecondaryText = Nothing
        lblBankLedger.Size = New System.Drawing.Size(204, 30)
        lblBankLedger.TabIndex = 10
        lblBankLedger.Text = "Bank Ledger"
        lblBankLedger.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtBankIFSCCode
        '
        txtBankIFSCCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtBankIFSCCode.DecimalPlaces = 0
        txtBankIFSCCode.Dock = DockStyle.Fill
        txtBankIFSCCode.FocusBackColor = System.Drawing.Color.White
        txtBankIFSCCode.FocusForeColor = System.Drawing.Color.Black
        txtBankIFSCCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtBankIFSCCode.ForeColor = System.Drawing.Color.Silver
        txtBankIFSCCode.InlineText = "Enter Bank IFSC Code"
        txtBankIFSCCode.IsNegativeAllowed = False
        txtBankIFSCCode.Location = New System.Drawing.Point(213, 843)
        txtBankIFSCCode.MaxLength = 30
        txtBankIFSCCode.MaxLines = 0R
        txtBankIFSCCode.MaxValue = 0R
        txtBankIFSCCode.MinValue = 0R
        txtBankIFSCCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtBankIFSCCode.Name = "txtBankIFSCCode"
        txtBankIFSCCode.ShowSearchButton = False
        txtBankIFSCCode.Size = New System.Drawing.Size(312, 25)
        txtBankIFSCCode.SuppressNavigation = False
        txtBankIFSCCode.TabIndex = 26
        txtBankIFSCCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblBankNote
        '
        lblBankNote.AutoSize = True
        lblBankNote.DisableRightButtonSwap = False
        lblBankNote.Dock = DockStyle.Fill
        lblBankNote.Location = New System.Drawing.Point(3, 870)
        lblBankNote.Name = "lblBankNote"
        lblBankNote.SecondaryText = Nothing
        lblBankNote.Size = New System.Drawing.Size(204, 30)
        lblBankNote.TabIndex = 36
        lblBankNote.Text = "Bank Note"
        lblBankNote.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblBillWiseDiscount
        '
        lblBillWiseDiscount.AutoSize = True
        lblBillWiseDiscount.DisableRightButtonSwap = False
        lblBillWiseDiscount.Dock = DockStyle.Fill
        lblBillWiseDiscount.Location = New System.Drawing.Point(3, 900)
        lblBillWiseDiscount.Name = "lblBillWiseDiscount"
        lblBillWiseDiscount.SecondaryText = Nothing
        lblBillWiseDiscount.Size = New System.Drawing.Size(204, 30)
        lblBillWiseDiscount.TabIndex = 8
        lblBillWiseDiscount.Text = "BillWise Discount"
        lblBillWiseDiscount.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtName
        '
        txtName.BackColor = System.Drawing.SystemColors.Window
        txtName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtName.DecimalPlaces = 0
        txtName.Dock = DockStyle.Fill
        txtName.FocusBackColor = System.Drawing.Color.White
        txtName.FocusForeColor = System.Drawing.Color.Black
        txtName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtName.ForeColor = System.Drawing.Color.Silver
        txtName.InlineText = "Enter Ledger Name"
        txtName.IsNegativeAllowed = False
        txtName.Location = New System.Drawing.Point(213, 3)
        txtName.MaxLength = 50
        txtName.MaxLines = 0R
        txtName.MaxValue = 0R
        txtName.MinValue = 0R
        txtName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtName.Name = "txtName"
        txtName.ShowSearchButton = False
        txtName.Size = New System.Drawing.Size(312, 25)
        txtName.SuppressNavigation = False
        txtName.TabIndex = 1
        txtName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblAliasName
        '
        lblAliasName.AutoSize = True
        lblAliasName.DisableRightButtonSwap = False
        lblAliasName.Dock = DockStyle.Fill
        lblAliasName.Location = New System.Drawing.Point(3, 30)
        lblAliasName.Name = "lblAliasName"
        lblAliasName.SecondaryText = Nothing
        lblAliasName.Size = New System.Drawing.Size(204, 30)
        lblAliasName.TabIndex = 2
        lblAliasName.Text = "Alias Name : Unique"
        lblAliasName.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtAliasName
        '
        txtAliasName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtAliasName.DecimalPlaces = 0
        txtAliasName.Dock = DockStyle.Fill
        txtAliasName.FocusBackColor = System.Drawing.Color.White
        txtAliasName.FocusForeColor = System.Drawing.Color.Black
        txtAliasName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtAliasName.ForeColor = System.Drawing.Color.Silver
        txtAliasName.InlineText = "Enter Alias Name"
        txtAliasName.IsNegativeAllowed = False
        txtAliasName.Location = New System.Drawing.Point(213, 33)
        txtAliasName.MaxLength = 50
        txtAliasName.MaxLines = 0R
        txtAliasName.MaxValue = 0R
        txtAliasName.MinValue = 0R
        txtAliasName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtAliasName.Name = "txtAliasName"
        txtAliasName.ShowSearchButton = False
        txtAliasName.Size = New System.Drawing.Size(312, 25)
        txtAliasName.SuppressNavigation = False
        txtAliasName.TabIndex = 2
        txtAliasName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblBankIFSC
        '
        lblBankIFSC.AutoSize = True
        lblBankIFSC.DisableRightButtonSwap = False
        lblBankIFSC.Dock = DockStyle.Fill
        lblBankIFSC.Location = New System.Drawing.Point(3, 840)
        lblBankIFSC.Name = "lblBankIFSC"
        lblBankIFSC.SecondaryText = Nothing
        lblBankIFSC.Size = New System.Drawing.Size(204, 30)
        lblBankIFSC.TabIndex = 36
        lblBankIFSC.Text = "Bank IFSC Code"
        lblBankIFSC.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblUnicodename
        '
        lblUnicodename.AutoSize = True
        lblUnicodename.DisableRightButtonSwap = False
        lblUnicodename.Dock = DockStyle.Fill
        lblUnicodename.Location = New System.Drawing.Point(3, 60)
        lblUnicodename.Name = "lblUnicodename"
        lblUnicodename.SecondaryText = Nothing
        lblUnicodename.Size = New System.Drawing.Size(204, 30)
        lblUnicodename.TabIndex = 3
        lblUnicodename.Text = "Ledger Name Unicode : "
        lblUnicodename.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtLedgerNameUnicode
        '
        txtLedgerNameUnicode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtLedgerNameUnicode.DecimalPlaces = 0
        txtLedgerNameUnicode.Dock = DockStyle.Fill
        txtLedgerNameUnicode.FocusBackColor = System.Drawing.Color.White
        txtLedgerNameUnicode.FocusForeColor = System.Drawing.Color.Black
        txtLedgerNameUnicode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtLedgerNameUnicode.ForeColor = System.Drawing.Color.Silver
        txtLedgerNameUnicode.InlineText = "Enter Ledger Name Unicode"
        txtLedgerNameUnicode.IsNegativeAllowed = False
        txtLedgerNameUnicode.Location = New System.Drawing.Point(213, 63)
        txtLedgerNameUnicode.MaxLength = 30
        txtLedgerNameUnicode.MaxLines = 0R
        txtLedgerNameUnicode.MaxValue = 0R
        txtLedgerNameUnicode.MinValue = 0R
        txtLedgerNameUnicode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtLedgerNameUnicode.Name = "txtLedgerNameUnicode"
        txtLedgerNameUnicode.ShowSearchButton = False
        txtLedgerNameUnicode.Size = New System.Drawing.Size(312, 25)
        txtLedgerNameUnicode.SuppressNavigation = False
        txtLedgerNameUnicode.TabIndex = 3
        txtLedgerNameUnicode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblACgroup
        '
        lblACgroup.AutoSize = True
        lblACgroup.DisableRightButtonSwap = False
        lblACgroup.Dock = DockStyle.Fill
        lblACgroup.Location = New System.Drawing.Point(3, 120)
        lblACgroup.Name = "lblACgroup"
        lblACgroup.SecondaryText = Nothing
        lblACgroup.Size = New System.Drawing.Size(204, 30)
        lblACgroup.TabIndex = 5
        lblACgroup.Text = "ACCOUNTGROUP"
        lblACgroup.TextAlign = ContentAlignment.MiddleLeft
        '
        'cboPriceList
        '
        cboPriceList.Dock = DockStyle.Fill
        cboPriceList.DropDownStyle = ComboBoxStyle.DropDownList
        cboPriceList.FocusBackColor = System.Drawing.Color.White
        cboPriceList.FocusForeColor = System.Drawing.Color.Black
        cboPriceList.FormattingEnabled = True
        cboPriceList.Location = New System.Drawing.Point(213, 753)
        cboPriceList.Name = "cboPriceList"
        cboPriceList.Size = New System.Drawing.Size(312, 25)
        cboPriceList.StrictItemSelect = False
        cboPriceList.SuppressNavigation = False
        cboPriceList.TabIndex = 23
        '
        'lblPriceList
        '
        lblPriceList.AutoSize = True
        lblPriceList.DisableRightButtonSwap = False
        lblPriceList.Dock = DockStyle.Fill
        lblPriceList.Location = New System.Drawing.Point(3, 750)
        lblPriceList.Name = "lblPriceList"
        lblPriceList.SecondaryText = Nothing
        lblPriceList.Size = New System.Drawing.Size(204, 30)
        lblPriceList.TabIndex = 24
        lblPriceList.Text = "Pricelist"
        lblPriceList.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblLandPhone
        '
        lblLandPhone.AutoSize = True
        lblLandPhone.DisableRightButtonSwap = False
        lblLandPhone.Dock = DockStyle.Fill
        lblLandPhone.Location = New System.Drawing.Point(3, 450)
        lblLandPhone.Name = "lblLandPhone"
        lblLandPhone.SecondaryText = Nothing
        lblLandPhone.Size = New System.Drawing.Size(204, 30)
        lblLandPhone.TabIndex = 13
        lblLandPhone.Text = "Land Phone Number"
        lblLandPhone.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtBankAccountNo
        '
        txtBankAccountNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtBankAccountNo.DecimalPlaces = 0
        txtBankAccountNo.Dock = DockStyle.Fill
        txtBankAccountNo.FocusBackColor = System.Drawing.Color.White
        txtBankAccountNo.FocusForeColor = System.Drawing.Color.Black
        txtBankAccountNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtBankAccountNo.ForeColor = System.Drawing.Color.Silver
        txtBankAccountNo.InlineText = "Enter Bank Account Number"
        txtBankAccountNo.IsNegativeAllowed = False
        txtBankAccountNo.Location = New System.Drawing.Point(213, 813)
        txtBankAccountNo.MaxLength = 30
        txtBankAccountNo.MaxLines = 0R
        txtBankAccountNo.MaxValue = 0R
        txtBankAccountNo.MinValue = 0R
        txtBankAccountNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtBankAccountNo.Name = "txtBankAccountNo"
        txtBankAccountNo.ShowSearchButton = False
        txtBankAccountNo.Size = New System.Drawing.Size(312, 25)
        txtBankAccountNo.SuppressNavigation = False
        txtBankAccountNo.TabIndex = 25
        txtBankAccountNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblBankACNo
        '
        lblBankACNo.AutoSize = True
        lblBankACNo.DisableRightButtonSwap = False
        lblBankACNo.Dock = DockStyle.Fill
        lblBankACNo.Location = New System.Drawing.Point(3, 810)
        lblBankACNo.Name = "lblBankACNo"
        lblBankACNo.SecondaryText = Nothing
        lblBankACNo.Size = New System.Drawing.Size(204, 30)
        lblBankACNo.TabIndex = 35
        lblBankACNo.Text = "Bank Account Number"
        lblBankACNo.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtPhone
        '
        txtPhone.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtPhone.DecimalPlaces = 0
        txtPhone.Dock = DockStyle.Fill
        txtPhone.FocusBackColor = System.Drawing.Color.White
        txtPhone.FocusForeColor = System.Drawing.Color.Black
        txtPhone.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtPhone.ForeColor = System.Drawing.Color.Silver
        txtPhone.InlineText = "Enter Landphone Number"
        txtPhone.IsNegativeAllowed = False
        txtPhone.Location = New System.Drawing.Point(213, 453)
        txtPhone.MaxLength = 15
        txtPhone.MaxLines = 0R
        txtPhone.MaxValue = 0R
        txtPhone.MinValue = 0R
        txtPhone.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtPhone.Name = "txtPhone"
        txtPhone.ShowSearchButton = False
        txtPhone.Size = New System.Drawing.Size(312, 25)
        txtPhone.SuppressNavigation = False
        txtPhone.TabIndex = 13
        txtPhone.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'txtContactPerson
        '
        txtContactPerson.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtContactPerson.DecimalPlaces = 0
        txtContactPerson.Dock = DockStyle.Fill
        txtContactPerson.FocusBackColor = System.Drawing.Color.White
        txtContactPerson.FocusForeColor = System.Drawing.Color.Black
        txtContactPerson.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtContactPerson.ForeColor = System.Drawing.Color.Silver
        txtContactPerson.InlineText = "Enter Contact Person "
        txtContactPerson.IsNegativeAllowed = False
        txtContactPerson.Location = New System.Drawing.Point(213, 483)
        txtContactPerson.MaxLines = 0R
        txtContactPerson.MaxValue = 0R
        txtContactPerson.MinValue = 0R
        txtContactPerson.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtContactPerson.Name = "txtContactPerson"
        txtContactPerson.ShowSearchButton = False
        txtContactPerson.Size = New System.Drawing.Size(312, 25)
        txtContactPerson.SuppressNavigation = False
        txtContactPerson.TabIndex = 14
        txtContactPerson.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblMobileNumber
        '
        lblMobileNumber.AutoSize = True
        lblMobileNumber.DisableRightButtonSwap = False
        lblMobileNumber.Dock = DockStyle.Fill
        lblMobileNumber.Location = New System.Drawing.Point(3, 420)
        lblMobileNumber.Name = "lblMobileNumber"
        lblMobileNumber.SecondaryText = Nothing
        lblMobileNumber.Size = New System.Drawing.Size(204, 30)
        lblMobileNumber.TabIndex = 12
        lblMobileNumber.Text = "Mobile Number"
        lblMobileNumber.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblContactPerson
        '
        lblContactPerson.AutoSize = True
        lblContactPerson.DisableRightButtonSwap = False
        lblContactPerson.Dock = DockStyle.Fill
        lblContactPerson.Location = New System.Drawing.Point(3, 480)
        lblContactPerson.Name = "lblContactPerson"
        lblContactPerson.SecondaryText = Nothing
        lblContactPerson.Size = New System.Drawing.Size(204, 30)
        lblContactPerson.TabIndex = 14
        lblContactPerson.Text = "Contact Person : "
        lblContactPerson.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtDLNo
        '
        txtDLNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtDLNo.DecimalPlaces = 0
        txtDLNo.Dock = DockStyle.Fill
        txtDLNo.FocusBackColor = System.Drawing.Color.White
        txtDLNo.FocusForeColor = System.Drawing.Color.Black
        txtDLNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtDLNo.ForeColor = System.Drawing.Color.Silver
        txtDLNo.InlineText = "Enter Drug Licence No"
        txtDLNo.IsNegativeAllowed = False
        txtDLNo.Location = New System.Drawing.Point(213, 693)
        txtDLNo.MaxLength = 50
        txtDLNo.MaxLines = 0R
        txtDLNo.MaxValue = 0R
        txtDLNo.MinValue = 0R
        txtDLNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtDLNo.Name = "txtDLNo"
        txtDLNo.ShowSearchButton = False
        txtDLNo.Size = New System.Drawing.Size(312, 25)
        txtDLNo.SuppressNavigation = False
        txtDLNo.TabIndex = 21
        txtDLNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblDlNo
        '
        lblDlNo.AutoSize = True
        lblDlNo.DisableRightButtonSwap = False
        lblDlNo.Dock = DockStyle.Fill
        lblDlNo.Location = New System.Drawing.Point(3, 690)
        lblDlNo.Name = "lblDlNo"
        lblDlNo.SecondaryText = Nothing
        lblDlNo.Size = New System.Drawing.Size(204, 30)
        lblDlNo.TabIndex = 21
        lblDlNo.Text = "DL Number"
        lblDlNo.TextAlign = ContentAlignment.MiddleLeft
        '
        'trvAccountGroup
        '
        trvAccountGroup.Dock = DockStyle.Fill
        trvAccountGroup.FullRowSelect = True
        trvAccountGroup.HideSelection = False
        trvAccountGroup.ImageIndex = 0
        trvAccountGroup.ImageList = ImageList1
        trvAccountGroup.Location = New System.Drawing.Point(213, 153)
        trvAccountGroup.Name = "trvAccountGroup"
        trvAccountGroup.SelectedImageIndex = 0
        trvAccountGroup.Size = New System.Drawing.Size(312, 84)
        trvAccountGroup.TabIndex = 6
        '
        'txtmobile
        '
        txtmobile.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtmobile.DecimalPlaces = 0
        txtmobile.Dock = DockStyle.Fill
        txtmobile.FocusBackColor = System.Drawing.Color.White
        txtmobile.FocusForeColor = System.Drawing.Color.Black
        txtmobile.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtmobile.ForeColor = System.Drawing.Color.Silver
        txtmobile.InlineText = "Enter Mobile Number"
        txtmobile.IsNegativeAllowed = False
        txtmobile.Location = New System.Drawing.Point(213, 423)
        txtmobile.MaxLength = 15
        txtmobile.MaxLines = 0R
        txtmobile.MaxValue = 0R
        txtmobile.MinValue = 0R
        txtmobile.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtmobile.Name = "txtmobile"
        txtmobile.ShowSearchButton = False
        txtmobile.Size = New System.Drawing.Size(312, 25)
        txtmobile.SuppressNavigation = False
        txtmobile.TabIndex = 12
        txtmobile.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'txtCreditdays
        '
        txtCreditdays.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtCreditdays.DecimalPlaces = 0
        txtCreditdays.Dock = DockStyle.Fill
        txtCreditdays.FocusBackColor = System.Drawing.Color.White
        txtCreditdays.FocusForeColor = System.Drawing.Color.Black
        txtCreditdays.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtCreditdays.ForeColor = System.Drawing.Color.Silver
        txtCreditdays.InlineText = "Enter credit Limit"
        txtCreditdays.IsNegativeAllowed = False
        txtCreditdays.Location = New System.Drawing.Point(213, 633)
        txtCreditdays.MaxLength = 5
        txtCreditdays.MaxLines = 0R
        txtCreditdays.MaxValue = 0R
        txtCreditdays.MinValue = 0R
        txtCreditdays.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtCreditdays.Name = "txtCreditdays"
        txtCreditdays.ShowSearchButton = False
        txtCreditdays.Size = New System.Drawing.Size(312, 25)
        txtCreditdays.SuppressNavigation = False
        txtCreditdays.TabIndex = 19
        txtCreditdays.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblCreditDays
        '
        lblCreditDays.AutoSize = True
        lblCreditDays.DisableRightButtonSwap = False
        lblCreditDays.Dock = DockStyle.Fill
        lblCreditDays.Location = New System.Drawing.Point(3, 630)
        lblCreditDays.Name = "lblCreditDays"
        lblCreditDays.SecondaryText = Nothing
        lblCreditDays.Size = New System.Drawing.Size(204, 30)
        lblCreditDays.TabIndex = 19
        lblCreditDays.Text = "Credit Days"
        lblCreditDays.TextAlign = ContentAlignment.MiddleLeft
        '
        'cboAccountGroup
        '
        cboAccountGroup.Dock = DockStyle.Fill
        cboAccountGroup.DropDownStyle = ComboBoxStyle.DropDownList
        cboAccountGroup.FocusBackColor = System.Drawing.Color.White
        cboAccountGroup.FocusForeColor = System.Drawing.Color.Black
        cboAccountGroup.FormattingEnabled = True
        cboAccountGroup.Items.AddRange(New Object() {"Customer", "Supplier", "ledger"})
        cboAccountGroup.Location = New System.Drawing.Point(213, 123)
        cboAccountGroup.Name = "cboAccountGroup"
        cboAccountGroup.Size = New System.Drawing.Size(312, 25)
        cboAccountGroup.StrictItemSelect = True
        cboAccountGroup.SuppressNavigation = False
        cboAccountGroup.TabIndex = 5
        '
        'lblunicodeAliasename
        '
        lblunicodeAliasename.AutoSize = True
        lblunicodeAliasename.DisableRightButtonSwap = False
        lblunicodeAliasename.Dock = DockStyle.Fill
        lblunicodeAliasename.Location = New System.Drawing.Point(3, 90)
        lblunicodeAliasename.Name = "lblunicodeAliasename"
        lblunicodeAliasename.SecondaryText = Nothing
        lblunicodeAliasename.Size = New System.Drawing.Size(204, 30)
        lblunicodeAliasename.TabIndex = 4
        lblunicodeAliasename.Text = "Ledger Alias Name Unicode :"
        lblunicodeAliasename.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtOpen
        '
        txtOpen.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtOpen.DecimalPlaces = 2
        txtOpen.Dock = DockStyle.Fill
        txtOpen.FocusBackColor = System.Drawing.Color.White
        txtOpen.FocusForeColor = System.Drawing.Color.Black
        txtOpen.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtOpen.ForeColor = System.Drawing.Color.Silver
        txtOpen.InlineText = "Enter OP Type"
        txtOpen.IsNegativeAllowed = False
        txtOpen.Location = New System.Drawing.Point(213, 333)
        txtOpen.MaxLength = 20
        txtOpen.MaxLines = 0R
        txtOpen.MaxValue = 0R
        txtOpen.MinValue = 0R
        txtOpen.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtOpen.Name = "txtOpen"
        txtOpen.ShowSearchButton = True
        txtOpen.Size = New System.Drawing.Size(312, 25)
        txtOpen.SuppressNavigation = False
        txtOpen.TabIndex = 9
        txtOpen.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblOpeningBalance
        '
        lblOpeningBalance.AutoSize = True
        lblOpeningBalance.DisableRightButtonSwap = False
        lblOpeningBalance.Dock = DockStyle.Fill
        lblOpeningBalance.Location = New System.Drawing.Point(3, 330)
        lblOpeningBalance.Name = "lblOpeningBalance"
        lblOpeningBalance.SecondaryText = Nothing
        lblOpeningBalance.Size = New System.Drawing.Size(204, 30)
        lblOpeningBalance.TabIndex = 9
        lblOpeningBalance.Text = "Opening Balance"
        lblOpeningBalance.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtTaxNo
        '
        txtTaxNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtTaxNo.DecimalPlaces = 0
        txtTaxNo.Dock = DockStyle.Fill
        txtTaxNo.FocusBackColor = System.Drawing.Color.White
        txtTaxNo.FocusForeColor = System.Drawing.Color.Black
        txtTaxNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtTaxNo.ForeColor = System.Drawing.Color.Silver
        txtTaxNo.InlineText = "Enter Tax registration No"
        txtTaxNo.IsNegativeAllowed = False
        txtTaxNo.Location = New System.Drawing.Point(213, 393)
        txtTaxNo.MaxLength = 30
        txtTaxNo.MaxLines = 0R
        txtTaxNo.MaxValue = 0R
        txtTaxNo.MinValue = 0R
        txtTaxNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtTaxNo.Name = "txtTaxNo"
        txtTaxNo.ShowSearchButton = False
        txtTaxNo.Size = New System.Drawing.Size(312, 25)
        txtTaxNo.SuppressNavigation = False
        txtTaxNo.TabIndex = 11
        txtTaxNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'txtLedgerAliasNameUnicode
        '
        txtLedgerAliasNameUnicode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtLedgerAliasNameUnicode.DecimalPlaces = 0
        txtLedgerAliasNameUnicode.Dock = DockStyle.Fill
        txtLedgerAliasNameUnicode.FocusBackColor = System.Drawing.Color.White
        txtLedgerAliasNameUnicode.FocusForeColor = System.Drawing.Color.Black
        txtLedgerAliasNameUnicode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtLedgerAliasNameUnicode.ForeColor = System.Drawing.Color.Silver
        txtLedgerAliasNameUnicode.InlineText = "Enter Ledger Alias Name Unicode"
        txtLedgerAliasNameUnicode.IsNegativeAllowed = False
        txtLedgerAliasNameUnicode.Location = New System.Drawing.Point(213, 93)
        txtLedgerAliasNameUnicode.MaxLength = 30
        txtLedgerAliasNameUnicode.MaxLines = 0R
        txtLedgerAliasNameUnicode.MaxValue = 0R
        txtLedgerAliasNameUnicode.MinValue = 0R
        txtLedgerAliasNameUnicode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtLedgerAliasNameUnicode.Name = "txtLedgerAliasNameUnicode"
        txtLedgerAliasNameUnicode.ShowSearchButton = False
        txtLedgerAliasNameUnicode.Size = New System.Drawing.Size(312, 25)
        txtLedgerAliasNameUnicode.SuppressNavigation = False
        txtLedgerAliasNameUnicode.TabIndex = 4
        txtLedgerAliasNameUnicode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblTaxRegnNumber
        '
        lblTaxRegnNumber.AutoSize = True
        lblTaxRegnNumber.DisableRightButtonSwap = False
        lblTaxRegnNumber.Dock = DockStyle.Fill
        lblTaxRegnNumber.Location = New System.Drawing.Point(3, 390)
        lblTaxRegnNumber.Name = "lblTaxRegnNumber"
        lblTaxRegnNumber.SecondaryText = Nothing
        lblTaxRegnNumber.Size = New System.Drawing.Size(204, 30)
        lblTaxRegnNumber.TabIndex = 11
        lblTaxRegnNumber.Text = "Tax Registration Number : "
        lblTaxRegnNumber.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtaddress
        '
        txtaddress.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtaddress.DecimalPlaces = 0
        txtaddress.Dock = DockStyle.Fill
        txtaddress.FocusBackColor = System.Drawing.Color.White
        txtaddress.FocusForeColor = System.Drawing.Color.Black
        txtaddress.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtaddress.ForeColor = System.Drawing.Color.Silver
        txtaddress.InlineText = "Enter Address"
        txtaddress.IsNegativeAllowed = False
        txtaddress.Location = New System.Drawing.Point(213, 243)
        txtaddress.MaxLength = 500
        txtaddress.MaxLines = 10R
        txtaddress.MaxValue = 0R
        txtaddress.MinValue = 0R
        txtaddress.Multiline = True
        txtaddress.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtaddress.Name = "txtaddress"
        txtaddress.ShowSearchButton = False
        txtaddress.Size = New System.Drawing.Size(312, 54)
        txtaddress.SuppressNavigation = False
        txtaddress.TabIndex = 7
        txtaddress.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblOpType
        '
        lblOpType.AutoSize = True
        lblOpType.DisableRightButtonSwap = False
        lblOpType.Dock = DockStyle.Fill
        lblOpType.Location = New System.Drawing.Point(3, 360)
        lblOpType.Name = "lblOpType"
        lblOpType.SecondaryText = Nothing
        lblOpType.Size = New System.Drawing.Size(204, 30)
        lblOpType.TabIndex = 10
        lblOpType.Text = "Opening Type"
        lblOpType.TextAlign = ContentAlignment.MiddleLeft
        '
        'cmbState
        '
        cmbState.Dock = DockStyle.Fill
        cmbState.DropDownStyle = ComboBoxStyle.DropDownList
        cmbState.FocusBackColor = System.Drawing.Color.White
        cmbState.FocusForeColor = System.Drawing.Color.Black
        cmbState.FormattingEnabled = True
        cmbState.Location = New System.Drawing.Point(213, 573)
        cmbState.Name = "cmbState"
        cmbState.Size = New System.Drawing.Size(312, 25)
        cmbState.StrictItemSelect = False
        cmbState.SuppressNavigation = False
        cmbState.TabIndex = 17
        '
        'lblState
        '
        lblState.AutoSize = True
        lblState.DisableRightButtonSwap = False
        lblState.Dock = DockStyle.Fill
        lblState.Location = New System.Drawing.Point(3, 570)
        lblState.Name = "lblState"
        lblState.SecondaryText = Nothing
        lblState.Size = New System.Drawing.Size(204, 30)
        lblState.TabIndex = 17
        lblState.Text = "State(New F3,Edit F4)"
        lblState.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblWhatsApp
        '
        lblWhatsApp.AutoSize = True
        lblWhatsApp.DisableRightButtonSwap = False
        lblWhatsApp.Dock = DockStyle.Fill
        lblWhatsApp.Location = New System.Drawing.Point(3, 510)
        lblWhatsApp.Name = "lblWhatsApp"
        lblWhatsApp.SecondaryText = Nothing
        lblWhatsApp.Size = New System.Drawing.Size(204, 30)
        lblWhatsApp.TabIndex = 15
        lblWhatsApp.Text = "WhatsApp Number"
        lblWhatsApp.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtWhatsAppNo
        '
        txtWhatsAppNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtWhatsAppNo.DecimalPlaces = 0
        txtWhatsAppNo.Dock = DockStyle.Fill
        txtWhatsAppNo.FocusBackColor = System.Drawing.Color.White
        txtWhatsAppNo.FocusForeColor = System.Drawing.Color.Black
        txtWhatsAppNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtWhatsAppNo.ForeColor = System.Drawing.Color.Silver
        txtWhatsAppNo.InlineText = "Enter WhatApp Number"
        txtWhatsAppNo.IsNegativeAllowed = False
        txtWhatsAppNo.Location = New System.Drawing.Point(213, 513)
        txtWhatsAppNo.MaxLength = 15
        txtWhatsAppNo.MaxLines = 0R
        txtWhatsAppNo.MaxValue = 0R
        txtWhatsAppNo.MinValue = 0R
        txtWhatsAppNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtWhatsAppNo.Name = "txtWhatsAppNo"
        txtWhatsAppNo.ShowSearchButton = False
        txtWhatsAppNo.Size = New System.Drawing.Size(312, 25)
        txtWhatsAppNo.SuppressNavigation = False
        txtWhatsAppNo.TabIndex = 15
        txtWhatsAppNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblArea
        '
        lblArea.AutoSize = True
        lblArea.DisableRightButtonSwap = False
        lblArea.Dock = DockStyle.Fill
        lblArea.Location = New System.Drawing.Point(3, 600)
        lblArea.Name = "lblArea"
        lblArea.SecondaryText = Nothing
        lblArea.Size = New System.Drawing.Size(204, 30)
        lblArea.TabIndex = 18
        lblArea.Text = "Area(New F3,Edit F4)"
        lblArea.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblEmail
        '
        lblEmail.AutoSize = True
        lblEmail.DisableRightButtonSwap = False
        lblEmail.Dock = DockStyle.Fill
        lblEmail.Location = New System.Drawing.Point(3, 540)
        lblEmail.Name = "lblEmail"
        lblEmail.SecondaryText = Nothing
        lblEmail.Size = New System.Drawing.Size(204, 30)
        lblEmail.TabIndex = 16
        lblEmail.Text = "Email"
        lblEmail.TextAlign = ContentAlignment.MiddleLeft
        '
        'CboArea
        '
        CboArea.Dock = DockStyle.Fill
        CboArea.DropDownStyle = ComboBoxStyle.DropDownList
        CboArea.FocusBackColor = System.Drawing.Color.White
        CboArea.FocusForeColor = System.Drawing.Color.Black
        CboArea.FormattingEnabled = True
        CboArea.Location = New System.Drawing.Point(213, 603)
        CboArea.Name = "CboArea"
        CboArea.Size = New System.Drawing.Size(312, 25)
        CboArea.StrictItemSelect = False
        CboArea.SuppressNavigation = False
        CboArea.TabIndex = 18
        '
        'txtEmail
        '
        txtEmail.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        txtEmail.DecimalPlaces = 0
        txtEmail.Dock = DockStyle.Fill
        txtEmail.FocusBackColor = System.Drawing.Color.White
        txtEmail.FocusForeColor = System.Drawing.Color.Black
        txtEmail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtEmail.ForeColor = System.Drawing.Color.Silver
        txtEmail.InlineText = "Enter Email Address"
        txtEmail.IsNegativeAllowed = False
        txtEmail.Location = New System.Drawing.Point(213, 543)
        txtEmail.MaxLength = 30
        txtEmail.MaxLines = 0R
        txtEmail.MaxValue = 0R
        txtEmail.MinValue = 0R
        txtEmail.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtEmail.Name = "txtEmail"
        txtEmail.ShowSearchButton = False
        txtEmail.Size = New System.Drawing.Size(312, 25)
        txtEmail.SuppressNavigation = False
        txtEmail.TabIndex = 16
        txtEmail.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'lblDIscPerOnBill
        '
        lblDIscPerOnBill.AutoSize = True
        lblDIscPerOnBill.DisableRightButtonSwap = False
        lblDIscPerOnBill.Dock = DockStyle.Fill
        lblDIscPerOnBill.Location = New System.Drawing.Point(3, 720)
        lblDIscPerOnBill.Name = "lblDIscPerOnBill"
        lblDIscPerOnBill.SecondaryText = Nothing
        lblDIscPerOnBill.Size = New System.Drawing.Size(204, 30)
        lblDIscPerOnBill.TabIndex = 22
        lblDIscPerOnBill.Text = "Discount % On bill"
        lblDIscPerOnBill.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblCreditAmount
        '
        lblCreditAmount.AutoSize = True
        lblCreditAmount.DisableRightButtonSwap = False
        lblCreditAmount.Dock = DockStyle.Fill
        lblCreditAmount.Location = New System.Drawing.Point(3, 660)
        lblCreditAmount.Name = "lblCreditAmount"
        lblCreditAmount.SecondaryText = Nothing
        lblCreditAmount.Size = New System.Drawing.Size(204, 30)
        lblCreditAmount.TabIndex = 20
        lblCreditAmount.Text = "Credit Amount"
        lblCreditAmount.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtDiscountBill
        '
        txtDiscountBill.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtDiscountBill.DecimalPlaces = 0
        txtDiscountBill.Dock = DockStyle.Fill
        txtDiscountBill.FocusBackColor = System.Drawing.Color.White
        txtDiscountBill.FocusForeColor = System.Drawing.Color.Black
        txtDiscountBill.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtDiscountBill.ForeColor = System.Drawing.Color.Silver
        txtDiscountBill.InlineText = "Enter Discount Percentage on Bill"
        txtDiscountBill.IsNegativeAllowed = False
        txtDiscountBill.Location = New System.Drawing.Point(213, 723)
        txtDiscountBill.MaxLength = 5
        txtDiscountBill.MaxLines = 0R
        txtDiscountBill.MaxValue = 0R
        txtDiscountBill.MinValue = 0R
        txtDiscountBill.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtDiscountBill.Name = "txtDiscountBill"
        txtDiscountBill.ShowSearchButton = False
        txtDiscountBill.Size = New System.Drawing.Size(312, 25)
        txtDiscountBill.SuppressNavigation = False
        txtDiscountBill.TabIndex = 22
        txtDiscountBill.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'txtCreditlimit
        '
        txtCreditlimit.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        txtCreditlimit.DecimalPlaces = 2
        txtCreditlimit.Dock = DockStyle.Fill
        txtCreditlimit.FocusBackColor = System.Drawing.Color.White
        txtCreditlimit.FocusForeColor = System.Drawing.Color.Black
        txtCreditlimit.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtCreditlimit.ForeColor = System.Drawing.Color.Silver
        txtCreditlimit.InlineText = "Enter Credit Amount"
        txtCreditlimit.IsNegativeAllowed = False
        txtCreditlimit.Location = New System.Drawing.Point(213, 663)
        txtCreditlimit.MaxLength = 10
        txtCreditlimit.MaxLines = 0R
        txtCreditlimit.MaxValue = 0R
        txtCreditlimit.MinValue = 0R
        txtCreditlimit.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtCreditlimit.Name = "txtCreditlimit"
        txtCreditlimit.ShowSearchButton = False
        txtCreditlimit.Size = New System.Drawing.Size(312, 25)
        txtCreditlimit.SuppressNavigation = False
        txtCreditlimit.TabIndex = 20
        txtCreditlimit.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.MyFormat
        '
        'cboHNSCODE
        '
        cboHNSCODE.Dock = DockStyle.Fill
        cboHNSCODE.DropDownStyle = ComboBoxStyle.DropDownList
        cboHNSCODE.FocusBackColor = System.Drawing.Color.White
        cboHNSCODE.FocusForeColor = System.Drawing.Color.Black
        cboHNSCODE.FormattingEnabled = True
        cboHNSCODE.ItemHeight = 17
        cboHNSCODE.Location = New System.Drawing.Point(213, 1233)
        cboHNSCODE.Name = "cboHNSCODE"
        cboHNSCODE.Size = New System.Drawing.Size(312, 25)
        cboHNSCODE.StrictItemSelect = False
        cboHNSCODE.SuppressNavigation = False
        cboHNSCODE.TabIndex = 37
        '
        'cboTaxParameterType
        '
        cboTaxParameterType.Dock = DockStyle.Fill
        cboTaxParameterType.DropDownStyle = ComboBoxStyle.DropDownList
        cboTaxParameterType.FocusBackColor = System.Drawing.Color.White
        cboTaxParameterType.FocusForeColor = System.Drawing.Color.Black
        cboTaxParameterType.FormattingEnabled = True
        cboTaxParameterType.Items.AddRange(New Object() {"DEFAULT", "SALES", "PURCHASE", "SALESRETURN", "PURCHASERETURN"})
        cboTaxParameterType.Location = New System.Drawing.Point(213, 1173)
        cboTaxParameterType.Name = "cboTaxParameterType"
        cboTaxParameterType.Size = New System.Drawing.Size(312, 25)
        cboTaxParameterType.StrictItemSelect = False
        cboTaxParameterType.SuppressNavigation = False
        cboTaxParameterType.TabIndex = 36
        '
        'lblHSNCODE
        '
        lblHSNCODE.AutoSize = True
        lblHSNCODE.DisableRightButtonSwap = False
        lblHSNCODE.Dock = DockStyle.Fill
        lblHSNCODE.Location = New System.Drawing.Point(3, 1230)
        lblHSNCODE.Name = "lblHSNCODE"
        lblHSNCODE.SecondaryText = Nothing
        lblHSNCODE.Size = New System.Drawing.Size(204, 30)
        lblHSNCODE.TabIndex = 77
        lblHSNCODE.Text = "HSN Code"
        lblHSNCODE.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblTaxParameter
        '
        lblTaxParameter.AutoSize = True
        lblTaxParameter.DisableRightButtonSwap = False
        lblTaxParameter.Dock = DockStyle.Fill
        lblTaxParameter.Location = New System.Drawing.Point(3, 1170)
        lblTaxParameter.Name = "lblTaxParameter"
        lblTaxParameter.SecondaryText = Nothing
        lblTaxParameter.Size = New System.Drawing.Size(204, 30)
        lblTaxParameter.TabIndex = 15
        lblTaxParameter.Text = "Tax Parameter Type"
        lblTaxParameter.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblDiffOpn
        '
        lblDiffOpn.AutoSize = True
        lblDiffOpn.BorderStyle = BorderStyle.FixedSingle
        lblDiffOpn.DisableRightButtonSwap = False
        lblDiffOpn.Dock = DockStyle.Fill
        lblDiffOpn.FlatStyle = FlatStyle.Flat
        lblDiffOpn.Location = New System.Drawing.Point(213, 303)
        lblDiffOpn.Margin = New Padding(3)
        lblDiffOpn.Name = "lblDiffOpn"
        lblDiffOpn.SecondaryText = Nothing
        lblDiffOpn.Size = New System.Drawing.Size(312, 24)
        lblDiffOpn.TabIndex = 8
        lblDiffOpn.Text = "00"
        '
        'lblAdddress
        '
        lblAdddress.AutoSize = True
        lblAdddress.DisableRightButtonSwap = False
        lblAdddress.Dock = DockStyle.Fill
        lblAdddress.Location = New System.Drawing.Point(3, 240)
        lblAdddress.Name = "lblAdddress"
        lblAdddress.SecondaryText = Nothing
        lblAdddress.Size = New System.Drawing.Size(204, 60)
        lblAdddress.TabIndex = 7
        lblAdddress.Text = "Address"
        '
        'lblCustomerCard
        '
        lblCustomerCard.AutoSize = True
        lblCustomerCard.DisableRightButtonSwap = False
        lblCustomerCard.Dock = DockStyle.Fill
        lblCustomerCard.Location = New System.Drawing.Point(3, 780)
        lblCustomerCard.Name = "lblCustomerCard"
        lblCustomerCard.SecondaryText = Nothing
        lblCustomerCard.Size = New System.Drawing.Size(204, 30)
        lblCustomerCard.TabIndex = 20
        lblCustomerCard.Text = "Customer Offer"
        lblCustomerCard.TextAlign = ContentAlignment.MiddleLeft
        '
        'cboCustomerCard
        '
        cboCustomerCard.Dock = DockStyle.Fill
        cboCustomerCard.DropDownStyle = ComboBoxStyle.DropDownList
        cboCustomerCard.FocusBackColor = System.Drawing.Color.White
        cboCustomerCard.FocusForeColor = System.Drawing.Color.Black
        cboCustomerCard.FormattingEnabled = True
        cboCustomerCard.Location = New System.Drawing.Point(213, 783)
        cboCustomerCard.Name = "cboCustomerCard"
        cboCustomerCard.Size = New System.Drawing.Size(312, 25)
        cboCustomerCard.StrictItemSelect = True
        cboCustomerCard.SuppressNavigation = False
        cboCustomerCard.TabIndex = 24
        '
        'btnNewState
        '
        btnNewState.Dock = DockStyle.Fill
        btnNewState.FlatAppearance.BorderSize = 0
        btnNewState.FlatStyle = FlatStyle.Flat
        btnNewState.Image = My.Resources.Resources.new21
        btnNewState.Location = New System.Drawing.Point(531, 573)
        btnNewState.Name = "btnNewState"
        btnNewState.Size = New System.Drawing.Size(34, 24)
        btnNewState.TabIndex = 85
        btnNewState.TabStop = False
        btnNewState.UseVisualStyleBackColor = True
        '
        'btnNewArea
        '
        btnNewArea.Dock = DockStyle.Fill
        btnNewArea.FlatAppearance.BorderSize = 0
        btnNewArea.FlatStyle = FlatStyle.Flat
        btnNewArea.Image = My.Resources.Resources.new21
        btnNewArea.Location = New System.Drawing.Point(531, 603)
        btnNewArea.Name = "btnNewArea"
        btnNewArea.Size = New System.Drawing.Size(34, 24)
        btnNewArea.TabIndex = 86
        btnNewArea.TabStop = False
        btnNewArea.UseVisualStyleBackColor = True
        '
        'cboDRCR
        '
        cboDRCR.Dock = DockStyle.Fill
        cboDRCR.DropDownStyle = ComboBoxStyle.DropDownList
        cboDRCR.FocusBackColor = System.Drawing.Color.White
        cboDRCR.FocusForeColor = System.Drawing.Color.Black
        cboDRCR.FormattingEnabled = True
        cboDRCR.Items.AddRange(New Object() {"Debit (Customers, Assets)", "Credit (Suppliers, Liabilities)"})
        cboDRCR.Location = New System.Drawing.Point(213, 363)
        cboDRCR.Name = "cboDRCR"
        cboDRCR.Size = New System.Drawing.Size(312, 25)
        cboDRCR.StrictItemSelect = False
        cboDRCR.SuppressNavigation = False
        cboDRCR.TabIndex = 9
        '
        'FlowLayoutPanel1
        '
        FlowLayoutPanel1.Controls.Add(btnSave)
        FlowLayoutPanel1.Controls.Add(CmdClose)
        FlowLayoutPanel1.Controls.Add(Button3)
        FlowLayoutPanel1.Controls.Add(cmdSearch)
        FlowLayoutPanel1.Controls.Add(btnMasterSettings)
        FlowLayoutPanel1.Controls.Add(TGSActive)
        FlowLayoutPanel1.Dock = DockStyle.Fill
        FlowLayoutPanel1.Location = New System.Drawing.Point(3, 456)
        FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        FlowLayoutPanel1.Size = New System.Drawing.Size(568, 52)
        FlowLayoutPanel1.TabIndex = 1
        '
        'btnSave
        '
        btnSave.FlatAppearance.BorderSize = 0
        btnSave.FlatStyle = FlatStyle.Flat
        btnSave.Image = My.Resources.Resources.save211
        btnSave.ImageAlign = ContentAlignment.MiddleLeft
        btnSave.Location = New System.Drawing.Point(3, 3)
        btnSave.Name = "btnSave"
        btnSave.Size = New System.Drawing.Size(102, 40)
        btnSave.TabIndex = 32
        btnSave.Text = "Save [F5]"
        btnSave.TextAlign = ContentAlignment.MiddleRight
        btnSave.UseVisualStyleBackColor = True
        '
        'CmdClose
        '
        CmdClose.DialogResult = DialogResult.Cancel
        CmdClose.FlatAppearance.BorderSize = 0
        CmdClose.FlatStyle = FlatStyle.Flat
        CmdClose.Image = My.Resources.Resources.close_NW
        CmdClose.ImageAlign = ContentAlignment.MiddleLeft
        CmdClose.Location = New System.Drawing.Point(111, 3)
        CmdClose.Name = "CmdClose"
        CmdClose.Size = New System.Drawing.Size(75, 40)
        CmdClose.TabIndex = 33
        CmdClose.Text = "Close"
        CmdClose.TextAlign = ContentAlignment.MiddleRight
        CmdClose.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Button3.FlatAppearance.BorderSize = 0
        Button3.FlatStyle = FlatStyle.Flat
        Button3.Image = My.Resources.Resources.bugjet
        Button3.ImageAlign = ContentAlignment.MiddleLeft
        Button3.Location = New System.Drawing.Point(192, 3)
        Button3.Name = "Button3"
        Button3.Size = New System.Drawing.Size(94, 40)
        Button3.TabIndex = 34
        Button3.TabStop = False
        Button3.Text = "Analysis"
        Button3.TextAlign = ContentAlignment.MiddleRight
        Button3.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        cmdSearch.FlatAppearance.BorderSize = 0
        cmdSearch.FlatStyle = FlatStyle.Flat
        cmdSearch.Image = My.Resources.Resources.search_NW
        cmdSearch.Location = New System.Drawing.Point(292, 3)
        cmdSearch.Name = "cmdSearch"
        cmdSearch.Size = New System.Drawing.Size(75, 40)
        cmdSearch.TabIndex = 35
        cmdSearch.TextAlign = ContentAlignment.MiddleLeft
        cmdSearch.UseVisualStyleBackColor = True
        '
        'btnMasterSettings
        '
        btnMasterSettings.FlatAppearance.BorderSize = 0
        btnMasterSettings.FlatStyle = FlatStyle.Flat
        btnMasterSettings.Image = My.Resources.Resources.setting_NW
        btnMasterSettings.Location = New System.Drawing.Point(373, 3)
        btnMasterSettings.Name = "btnMasterSettings"
        btnMasterSettings.Size = New System.Drawing.Size(75, 40)
        btnMasterSettings.TabIndex = 36
        btnMasterSettings.TextAlign = ContentAlignment.MiddleLeft
        btnMasterSettings.UseVisualStyleBackColor = True
        '
        'TGSActive
        '
        TGSActive.Location = New System.Drawing.Point(454, 3)
        TGSActive.Name = "TGSActive"
        TGSActive.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        TGSActive.OffText = "Deactive"
        TGSActive.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        TGSActive.OnText = "Active"
        TGSActive.Size = New System.Drawing.Size(90, 40)
        TGSActive.TabIndex = 37
        '
        'Advanced
        '
        Advanced.Location = New System.Drawing.Point(4, 26)
        Advanced.Name = "Advanced"
        Advanced.Padding = New System.Windows.Forms.Padding(3)
        Advanced.Size = New System.Drawing.Size(580, 517)
        Advanced.TabIndex = 1
        Advanced.Text = "Advanced"
        Advanced.UseVisualStyleBackColor = True
        '
        'LabelDCS2
        '
        LabelDCS2.AutoSize = True
        LabelDCS2.DisableRightButtonSwap = False
        LabelDCS2.Dock = DockStyle.Fill
        LabelDCS2.Location = New System.Drawing.Point(3, 1200)
        LabelDCS2.Name = "LabelDCS2"
        LabelDCS2.SecondaryText = Nothing
        LabelDCS2.Size = New System.Drawing.Size(204, 30)
        LabelDCS2.TabIndex = 87
        LabelDCS2.Text = "Tax Parameter"
        LabelDCS2.TextAlign = ContentAlignment.MiddleLeft
        '
        'cboTaxParameter
        '
        cboTaxParameter.Dock = DockStyle.Fill
        cboTaxParameter.DropDownStyle = ComboBoxStyle.DropDownList
        cboTaxParameter.FocusBackColor = System.Drawing.Color.White
        cboTaxParameter.FocusForeColor = System.Drawing.Color.Black
        cboTaxParameter.FormattingEnabled = True
        cboTaxParameter.Items.AddRange(New Object() {"DEFAULT", "EXCEMPTED", "TAXABLE", "TAXIGST", "TAXCGST", "TAXSGST", "TAXFLOODCESS", "TAX"})
        cboTaxParameter.Location = New System.Drawing.Point(213, 1203)
        cboTaxParameter.Name = "cboTaxParameter"
        cboTaxParameter.Size = New System.Drawing.Size(312, 25)
        cboTaxParameter.StrictItemSelect = False
        cboTaxParameter.SuppressNavigation = False
        cboTaxParameter.TabIndex = 88
        '
        'frmLedger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(588, 547)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLedger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ledger"
        Me.TabControl1.ResumeLayout(False)
        Me.General.ResumeLayout(False)
        PANELOpeningBalance.ResumeLayout(False)
        TableLayoutPanelDCS5.ResumeLayout(False)
        TableLayoutPanelDCS5.PerformLayout()
        CType(dgvOpening, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanelDCS6.ResumeLayout(False)
        tlpLedger.ResumeLayout(False)
        tlpLedger.PerformLayout()
        FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
