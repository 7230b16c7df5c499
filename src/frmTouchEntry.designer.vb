Partial Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mainPanel = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tlbgrid = New DCSCustomControls.TableLayoutPanelDCS()
        Me.SubPanel = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblPartyDetails = New DCSCustomControls.LabelDCS()
        Me.txtpartySearch = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblMobile = New DCSCustomControls.LabelDCS()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.btnPartyCreation = New System.Windows.Forms.Button()
        Me.btnCustomerProfile = New System.Windows.Forms.Button()
        Me.lblItemDetails = New DCSCustomControls.LabelDCS()
        Me.flpBottom = New System.Windows.Forms.FlowLayoutPanel()
        Me.tlpNarration = New System.Windows.Forms.TableLayoutPanel()
        Me.txtNarration = New DCSCustomControls.TextBoxDCS()
        Me.lblNarration = New DCSCustomControls.LabelDCS()
        Me.tlpDiscPer = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblDiscountPer = New DCSCustomControls.LabelDCS()
        Me.txtDiscper = New DCSCustomControls.TextBoxDCS()
        Me.tlpDiscAmt = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblDiscountAmount = New DCSCustomControls.LabelDCS()
        Me.txtDiscAmount = New DCSCustomControls.TextBoxDCS()
        Me.tlpOtherExp = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblOtherexpense = New DCSCustomControls.LabelDCS()
        Me.txtOtherExpense = New DCSCustomControls.TextBoxDCS()
        Me.tlpCAshDiscount = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblcashDiscount = New DCSCustomControls.LabelDCS()
        Me.txtCashDiscount = New DCSCustomControls.TextBoxDCS()
        Me.tlpRoundOff = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblRoundOff = New DCSCustomControls.LabelDCS()
        Me.txtRoundOff = New DCSCustomControls.TextBoxDCS()
        Me.tlpGiftVoucher = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtGiftVoucherNo = New DCSCustomControls.TextBoxDCS()
        Me.txtGvDiscount = New DCSCustomControls.LabelDCS()
        Me.mecaption = New DCSCustomControls.LabelDCS()
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.tlpTopRight = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tlpMOP = New DCSCustomControls.TableLayoutPanelDCS()
        Me.WindowClose = New System.Windows.Forms.Button()
        Me.dtpVchDate = New DCSCustomControls.DateTimePickerDCS()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.txtvchnoPrefix = New DCSCustomControls.TextBoxDCS()
        Me.txtVchNo = New DCSCustomControls.TextBoxDCS()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblQoh = New System.Windows.Forms.Label()
        Me.lbltax = New DCSCustomControls.LabelDCS()
        Me.lbltaxable = New DCSCustomControls.LabelDCS()
        Me.Label1 = New DCSCustomControls.LabelDCS()
        Me.Label2 = New DCSCustomControls.LabelDCS()
        Me.Label4 = New DCSCustomControls.LabelDCS()
        Me.Label5 = New DCSCustomControls.LabelDCS()
        Me.lblGross = New DCSCustomControls.LabelDCS()
        Me.lblNet = New DCSCustomControls.LabelDCS()
        Me.lblOffer = New DCSCustomControls.LabelDCS()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.btnHold = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.flpMOP = New System.Windows.Forms.FlowLayoutPanel()
        Me.optCounter = New System.Windows.Forms.RadioButton()
        Me.OptCredit = New System.Windows.Forms.RadioButton()
        Me.optMixed = New System.Windows.Forms.RadioButton()
        Me.optCash = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tlpNumericPad = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dot = New DCSCustomControls.LabelDCS()
        Me.Clear = New DCSCustomControls.LabelDCS()
        Me.Zero = New DCSCustomControls.LabelDCS()
        Me.Nine = New DCSCustomControls.LabelDCS()
        Me.Eight = New DCSCustomControls.LabelDCS()
        Me.btnOSK = New System.Windows.Forms.PictureBox()
        Me.Seven = New DCSCustomControls.LabelDCS()
        Me.Six = New DCSCustomControls.LabelDCS()
        Me.Five = New DCSCustomControls.LabelDCS()
        Me.Four = New DCSCustomControls.LabelDCS()
        Me.Three = New DCSCustomControls.LabelDCS()
        Me.two = New DCSCustomControls.LabelDCS()
        Me.One = New DCSCustomControls.LabelDCS()
        Me.btnEnter = New DCSCustomControls.LabelDCS()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnParty = New System.Windows.Forms.RadioButton()
        Me.btnMobile = New System.Windows.Forms.RadioButton()
        Me.btnrate = New System.Windows.Forms.RadioButton()
        Me.btnOffer = New System.Windows.Forms.Button()
        Me.btnDiscount = New System.Windows.Forms.RadioButton()
        Me.BackSpace = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanel6 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblActiveSearh = New DCSCustomControls.LabelDCS()
        Me.btnItemSearch = New System.Windows.Forms.Button()
        Me.btnBatchCode = New System.Windows.Forms.RadioButton()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.tbpInvoice = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblPaymentMode = New DCSCustomControls.LabelDCS()
        Me.cmbMOP = New DCSCustomControls.ComboBoxDCS()
        Me.btngrid = New System.Windows.Forms.Button()
        Me.btnFill = New System.Windows.Forms.Button()
        Me.txtItemName = New DCSCustomControls.LabelDCS()
        Me.txtRate = New DCSCustomControls.TextBoxDCS()
        Me.txtItemDiscPer = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS6 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.txtRateDiscPer = New DCSCustomControls.TextBoxDCS()
        Me.txtFree = New DCSCustomControls.TextBoxDCS()
        Me.txtSerialNo = New DCSCustomControls.TextBoxDCS()
        Me.txtInwords = New DCSCustomControls.LabelDCS()
        Me.txtNetAmount = New DCSCustomControls.LabelDCS()
        Me.txtRefNo = New DCSCustomControls.TextBoxDCS()
        Me.lblRefNo = New DCSCustomControls.LabelDCS()
        Me.lblInvoiceTime = New DCSCustomControls.LabelDCS()
        Me.dtpVchTime = New DCSCustomControls.DateTimePickerDCS()
        Me.lblEffectiveDate = New DCSCustomControls.LabelDCS()
        Me.DtpEffectiveDate = New System.Windows.Forms.DateTimePicker()
        Me.cmbTaxMode = New DCSCustomControls.ComboBoxDCS()
        Me.lblBillType = New DCSCustomControls.LabelDCS()
        Me.cmbBillType = New DCSCustomControls.ComboBoxDCS()
        Me.lblCostcentre = New DCSCustomControls.LabelDCS()
        Me.cmbCostCentre = New DCSCustomControls.ComboBoxDCS()
        Me.lblAgent = New DCSCustomControls.LabelDCS()
        Me.cmbagent = New DCSCustomControls.ComboBoxDCS()
        Me.lblTaxmode = New DCSCustomControls.LabelDCS()
        Me.TXTqTY = New DCSCustomControls.TextBoxDCS()
        Me.txtItemDiscAmount = New DCSCustomControls.TextBoxDCS()
        Me.txttaxper = New DCSCustomControls.TextBoxDCS()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.tbpcalculation = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvCalculation = New System.Windows.Forms.DataGridView()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvItemMaster = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblBalanceAfterReturn = New DCSCustomControls.LabelDCS()
        Me.lblPriceList = New DCSCustomControls.LabelDCS()
        Me.cmbPriceList = New DCSCustomControls.ComboBoxDCS()
        Me.cmbStaff = New DCSCustomControls.ComboBoxDCS()
        Me.lblStaff = New DCSCustomControls.LabelDCS()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnprintSettings = New System.Windows.Forms.Button()
        Me.btnMyreport = New System.Windows.Forms.Button()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnsettings = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.panelpartyprofile = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS7 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtpartyName = New DCSCustomControls.TextBoxDCS()
        Me.lblPartyCaption = New DCSCustomControls.LabelDCS()
        Me.txtpartyAddress = New DCSCustomControls.TextBoxDCS()
        Me.cmbStateCode = New DCSCustomControls.ComboBoxDCS()
        Me.txtEmail = New DCSCustomControls.TextBoxDCS()
        Me.lblPartyName = New DCSCustomControls.LabelDCS()
        Me.lblPartyAddress = New DCSCustomControls.LabelDCS()
        Me.lblState = New DCSCustomControls.LabelDCS()
        Me.lblEmail = New DCSCustomControls.LabelDCS()
        Me.lblGstNO = New DCSCustomControls.LabelDCS()
        Me.txtGSTNo = New DCSCustomControls.TextBoxDCS()
        Me.btnCloseParty = New System.Windows.Forms.Button()
        Me.btnPartyEdit = New System.Windows.Forms.Button()
        Me.lblCustomerPoints = New DCSCustomControls.LabelDCS()
        Me.panelsearch = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnRefreshSubWindow = New System.Windows.Forms.Button()
        Me.Label3 = New DCSCustomControls.LabelDCS()
        Me.txtSearchItem = New DCSCustomControls.TextBoxDCS()
        Me.cboSearchType = New System.Windows.Forms.ComboBox()
        Me.dgvSubMenu = New System.Windows.Forms.DataGridView()
        Me.lblSelected = New DCSCustomControls.LabelDCS()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnItemEdit = New System.Windows.Forms.Button()
        Me.btnView = New System.Windows.Forms.Button()
        Me.btnBatchCreate = New System.Windows.Forms.Button()
        Me.btnCloseSearchpanel = New System.Windows.Forms.Button()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.batchDisplay = New DCSCustomControls.TableLayoutPanelDCS()
        Me.DGVBatch = New System.Windows.Forms.DataGridView()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.panelPrintSettings = New System.Windows.Forms.Panel()
        Me.tlpPrint = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.cmbPrintScheme1 = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.cmbPrintScheme2 = New DCSCustomControls.ComboBoxDCS()
        Me.btnTestPrint1 = New System.Windows.Forms.Button()
        Me.btnTestPrint2 = New System.Windows.Forms.Button()
        Me.lblPrintSettings = New DCSCustomControls.LabelDCS()
        Me.btnCloseprintSettings = New System.Windows.Forms.Button()
        Me.panelHold = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS8 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtOrderDetails = New DCSCustomControls.TextBoxDCS()
        Me.txtDeliveryNoteDetails = New DCSCustomControls.TextBoxDCS()
        Me.lblSearchVchtype = New DCSCustomControls.LabelDCS()
        Me.cmbVchtype = New DCSCustomControls.ComboBoxDCS()
        Me.BtnAllShow = New System.Windows.Forms.RadioButton()
        Me.btnOKHold = New System.Windows.Forms.Button()
        Me.BtnCloseHold = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS9 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnNotesProcessing = New System.Windows.Forms.RadioButton()
        Me.btnOrder = New System.Windows.Forms.RadioButton()
        Me.btnQuotation = New System.Windows.Forms.RadioButton()
        Me.btntransform = New System.Windows.Forms.RadioButton()
        Me.btnCancelledShow = New System.Windows.Forms.RadioButton()
        Me.btnholdshow = New System.Windows.Forms.RadioButton()
        Me.txtSearchVchNo = New DCSCustomControls.TextBoxDCS()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSelectedVChIDS = New DCSCustomControls.LabelDCS()
        Me.dtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.dtptodate = New DCSCustomControls.DateTimePickerDCS()
        Me.DGVBillSearch = New System.Windows.Forms.DataGridView()
        Me.panelAccounts = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnAccounts = New System.Windows.Forms.Button()
        Me.dgvAccounts = New System.Windows.Forms.DataGridView()
        Me.DESC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxPer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrLID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrLedger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CrLID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CrLedger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panelSearchReturn = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.lblReturnDetails = New DCSCustomControls.LabelDCS()
        Me.btnSearchreturn = New System.Windows.Forms.Button()
        Me.btnCloseReturn = New System.Windows.Forms.Button()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.lblReturnAmount = New DCSCustomControls.LabelDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.txtSearchReturn = New DCSCustomControls.TextBoxDCS()
        Me.lblReturnBillDetails = New DCSCustomControls.LabelDCS()
        Me.lblBalance = New DCSCustomControls.LabelDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.panelSettings = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSettingsCaption = New DCSCustomControls.LabelDCS()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.windowFrame = New DCSCustomControls.TableLayoutPanelDCS()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.mainPanel.SuspendLayout()
        Me.tlbgrid.SuspendLayout()
        Me.SubPanel.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.flpBottom.SuspendLayout()
        Me.tlpNarration.SuspendLayout()
        Me.tlpDiscPer.SuspendLayout()
        Me.tlpDiscAmt.SuspendLayout()
        Me.tlpOtherExp.SuspendLayout()
        Me.tlpCAshDiscount.SuspendLayout()
        Me.tlpRoundOff.SuspendLayout()
        Me.tlpGiftVoucher.SuspendLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTopRight.SuspendLayout()
        Me.tlpMOP.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.flpMOP.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tlpNumericPad.SuspendLayout()
        CType(Me.btnOSK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpButtons.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.tbpInvoice.SuspendLayout()
        Me.TableLayoutPanelDCS6.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.tbpcalculation.SuspendLayout()
        CType(Me.dgvCalculation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelpartyprofile.SuspendLayout()
        Me.TableLayoutPanelDCS7.SuspendLayout()
        Me.panelsearch.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.batchDisplay.SuspendLayout()
        CType(Me.DGVBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPrintSettings.SuspendLayout()
        Me.tlpPrint.SuspendLayout()
        Me.panelHold.SuspendLayout()
        Me.TableLayoutPanelDCS8.SuspendLayout()
        Me.TableLayoutPanelDCS9.SuspendLayout()
        CType(Me.DGVBillSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAccounts.SuspendLayout()
        CType(Me.dgvAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSearchReturn.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.panelSettings.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.windowFrame.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainPanel
        '
        Me.mainPanel.ColumnCount = 2
        Me.mainPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.mainPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 291.0!))
        Me.mainPanel.Controls.Add(Me.tlbgrid, 0, 0)
        Me.mainPanel.Controls.Add(Me.tlpTopRight, 1, 0)
        Me.mainPanel.Controls.Add(Me.TableLayoutPanelDCS1, 1, 3)
        Me.mainPanel.Controls.Add(Me.FlowLayoutPanel3, 1, 5)
        Me.mainPanel.Controls.Add(Me.flpMOP, 1, 2)
        Me.mainPanel.Controls.Add(Me.TabControl1, 1, 1)
        Me.mainPanel.Controls.Add(Me.lblBalanceAfterReturn, 1, 4)
        Me.mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainPanel.Location = New System.Drawing.Point(0, 0)
        Me.mainPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.mainPanel.Name = "mainPanel"
        Me.mainPanel.RowCount = 6
        Me.mainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.mainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.mainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.mainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        Me.mainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.mainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.mainPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.mainPanel.Size = New System.Drawing.Size(1028, 692)
        Me.mainPanel.TabIndex = 0
        '
        'tlbgrid
        '
        Me.tlbgrid.ColumnCount = 4
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlbgrid.Controls.Add(Me.SubPanel, 0, 0)
        Me.tlbgrid.Controls.Add(Me.lblItemDetails, 0, 1)
        Me.tlbgrid.Controls.Add(Me.flpBottom, 0, 4)
        Me.tlbgrid.Controls.Add(Me.mecaption, 1, 1)
        Me.tlbgrid.Controls.Add(Me.dgvItem, 0, 2)
        Me.tlbgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlbgrid.Location = New System.Drawing.Point(3, 4)
        Me.tlbgrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlbgrid.Name = "tlbgrid"
        Me.tlbgrid.RowCount = 5
        Me.mainPanel.SetRowSpan(Me.tlbgrid, 6)
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.tlbgrid.Size = New System.Drawing.Size(731, 684)
        Me.tlbgrid.TabIndex = 1
        '
        'SubPanel
        '
        Me.SubPanel.ColumnCount = 2
        Me.tlbgrid.SetColumnSpan(Me.SubPanel, 4)
        Me.SubPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 231.0!))
        Me.SubPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SubPanel.Controls.Add(Me.lblPartyDetails, 0, 0)
        Me.SubPanel.Controls.Add(Me.txtpartySearch, 0, 1)
        Me.SubPanel.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.SubPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubPanel.Location = New System.Drawing.Point(3, 3)
        Me.SubPanel.Name = "SubPanel"
        Me.SubPanel.RowCount = 2
        Me.SubPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.61644!))
        Me.SubPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 64.38356!))
        Me.SubPanel.Size = New System.Drawing.Size(725, 52)
        Me.SubPanel.TabIndex = 20
        '
        'lblPartyDetails
        '
        Me.lblPartyDetails.AutoSize = True
        Me.lblPartyDetails.DisableRightButtonSwap = False
        Me.lblPartyDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPartyDetails.Location = New System.Drawing.Point(3, 1)
        Me.lblPartyDetails.Name = "lblPartyDetails"
        Me.lblPartyDetails.SecondaryText = Nothing
        Me.lblPartyDetails.Size = New System.Drawing.Size(225, 17)
        Me.lblPartyDetails.TabIndex = 0
        Me.lblPartyDetails.Text = "Party Details [F12]"
        '
        'txtpartySearch
        '
        Me.txtpartySearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpartySearch.Location = New System.Drawing.Point(3, cCGST)
        Me.txtpartySearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtpartySearch.MaxLength = 120
        Me.txtpartySearch.Name = "txtpartySearch"
        Me.txtpartySearch.Size = New System.Drawing.Size(225, cRateinclusive)
        Me.txtpartySearch.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblMobile, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMobileNo, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnPartyCreation, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCustomerProfile, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(234, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.SubPanel.SetRowSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.32836!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.67164!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(488, 46)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'lblMobile
        '
        Me.lblMobile.AutoSize = True
        Me.lblMobile.DisableRightButtonSwap = False
        Me.lblMobile.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMobile.Location = New System.Drawing.Point(3, 0)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.SecondaryText = Nothing
        Me.lblMobile.Size = New System.Drawing.Size(156, 15)
        Me.lblMobile.TabIndex = 9
        Me.lblMobile.Text = "Mobile No"
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMobileNo.Location = New System.Drawing.Point(3, ctax)
        Me.txtMobileNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMobileNo.MaxLength = cIGST
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(156, cRateinclusive)
        Me.txtMobileNo.TabIndex = 7
        '
        'btnPartyCreation
        '
        Me.btnPartyCreation.BackColor = System.Drawing.Color.Transparent
        Me.btnPartyCreation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPartyCreation.FlatAppearance.BorderSize = 0
        Me.btnPartyCreation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPartyCreation.Image = My.Resources.Resources.party_new
        Me.btnPartyCreation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPartyCreation.Location = New System.Drawing.Point(165, 3)
        Me.btnPartyCreation.Name = "btnPartyCreation"
        Me.TableLayoutPanel2.SetRowSpan(Me.btnPartyCreation, 2)
        Me.btnPartyCreation.Size = New System.Drawing.Size(156, 40)
        Me.btnPartyCreation.TabIndex = 10
        Me.btnPartyCreation.Text = "New Party"
        Me.btnPartyCreation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPartyCreation.UseVisualStyleBackColor = False
        '
        'btnCustomerProfile
        '
        Me.btnCustomerProfile.BackColor = System.Drawing.Color.Transparent
        Me.btnCustomerProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCustomerProfile.FlatAppearance.BorderSize = 0
        Me.btnCustomerProfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustomerProfile.Image = My.Resources.Resources.partydetails
        Me.btnCustomerProfile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCustomerProfile.Location = New System.Drawing.Point(327, 3)
        Me.btnCustomerProfile.Name = "btnCustomerProfile"
        Me.TableLayoutPanel2.SetRowSpan(Me.btnCustomerProfile, 2)
        Me.btnCustomerProfile.Size = New System.Drawing.Size(158, 40)
        Me.btnCustomerProfile.TabIndex = 11
        Me.btnCustomerProfile.Text = "Party Details"
        Me.btnCustomerProfile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCustomerProfile.UseVisualStyleBackColor = False
        '
        'lblItemDetails
        '
        Me.lblItemDetails.AutoSize = True
        Me.lblItemDetails.DisableRightButtonSwap = False
        Me.lblItemDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblItemDetails.Location = New System.Drawing.Point(3, 58)
        Me.lblItemDetails.Name = "lblItemDetails"
        Me.lblItemDetails.SecondaryText = Nothing
        Me.lblItemDetails.Size = New System.Drawing.Size(176, 17)
        Me.lblItemDetails.TabIndex = 66
        Me.lblItemDetails.Text = "Item Details"
        '
        'flpBottom
        '
        Me.tlbgrid.SetColumnSpan(Me.flpBottom, 4)
        Me.flpBottom.Controls.Add(Me.tlpNarration)
        Me.flpBottom.Controls.Add(Me.tlpDiscPer)
        Me.flpBottom.Controls.Add(Me.tlpDiscAmt)
        Me.flpBottom.Controls.Add(Me.tlpOtherExp)
        Me.flpBottom.Controls.Add(Me.tlpCAshDiscount)
        Me.flpBottom.Controls.Add(Me.tlpRoundOff)
        Me.flpBottom.Controls.Add(Me.tlpGiftVoucher)
        Me.flpBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpBottom.Location = New System.Drawing.Point(3, 623)
        Me.flpBottom.Name = "flpBottom"
        Me.flpBottom.Size = New System.Drawing.Size(725, 58)
        Me.flpBottom.TabIndex = 81
        '
        'tlpNarration
        '
        Me.tlpNarration.ColumnCount = 1
        Me.tlpNarration.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpNarration.Controls.Add(Me.txtNarration, 0, 1)
        Me.tlpNarration.Controls.Add(Me.lblNarration, 0, 0)
        Me.tlpNarration.Location = New System.Drawing.Point(0, 0)
        Me.tlpNarration.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpNarration.Name = "tlpNarration"
        Me.tlpNarration.RowCount = 2
        Me.tlpNarration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 44.82759!))
        Me.tlpNarration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.17241!))
        Me.tlpNarration.Size = New System.Drawing.Size(143, 58)
        Me.tlpNarration.TabIndex = 7
        '
        'txtNarration
        '
        Me.tlpNarration.SetColumnSpan(Me.txtNarration, 3)
        Me.txtNarration.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtNarration.DecimalPlaces = 0
        Me.txtNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNarration.FocusBackColor = System.Drawing.Color.White
        Me.txtNarration.FocusForeColor = System.Drawing.Color.Black
        Me.txtNarration.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtNarration.ForeColor = System.Drawing.Color.Silver
        Me.txtNarration.InlineText = "Narration"
        Me.txtNarration.IsNegativeAllowed = False
        Me.txtNarration.Location = New System.Drawing.Point(3, cCCessPer)
        Me.txtNarration.MaxLines = 0.0R
        Me.txtNarration.MaxValue = 0.0R
        Me.txtNarration.MinValue = 0.0R
        Me.txtNarration.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.ShowSearchButton = False
        Me.txtNarration.Size = New System.Drawing.Size(137, cRateinclusive)
        Me.txtNarration.SuppressNavigation = False
        Me.txtNarration.TabIndex = 91
        Me.txtNarration.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Text
        Me.txtNarration.Visible = False
        '
        'lblNarration
        '
        Me.lblNarration.AutoSize = True
        Me.lblNarration.DisableRightButtonSwap = False
        Me.lblNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNarration.Location = New System.Drawing.Point(3, 0)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.SecondaryText = Nothing
        Me.lblNarration.Size = New System.Drawing.Size(137, cPrate)
        Me.lblNarration.TabIndex = 0
        Me.lblNarration.Text = "Narration:"
        '
        'tlpDiscPer
        '
        Me.tlpDiscPer.ColumnCount = 1
        Me.tlpDiscPer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDiscPer.Controls.Add(Me.lblDiscountPer, 0, 0)
        Me.tlpDiscPer.Controls.Add(Me.txtDiscper, 0, 1)
        Me.tlpDiscPer.Location = New System.Drawing.Point(146, 3)
        Me.tlpDiscPer.Name = "tlpDiscPer"
        Me.tlpDiscPer.RowCount = 2
        Me.tlpDiscPer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpDiscPer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpDiscPer.Size = New System.Drawing.Size(81, 52)
        Me.tlpDiscPer.TabIndex = 1
        '
        'lblDiscountPer
        '
        Me.lblDiscountPer.AutoSize = True
        Me.lblDiscountPer.DisableRightButtonSwap = False
        Me.lblDiscountPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDiscountPer.Location = New System.Drawing.Point(3, 0)
        Me.lblDiscountPer.Name = "lblDiscountPer"
        Me.lblDiscountPer.SecondaryText = Nothing
        Me.lblDiscountPer.Size = New System.Drawing.Size(75, cCGST)
        Me.lblDiscountPer.TabIndex = 53
        Me.lblDiscountPer.Text = "Discount %"
        '
        'txtDiscper
        '
        Me.txtDiscper.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtDiscper.DecimalPlaces = 4
        Me.txtDiscper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscper.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscper.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscper.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscper.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscper.InlineText = "Inv Disc Percentage"
        Me.txtDiscper.IsNegativeAllowed = False
        Me.txtDiscper.Location = New System.Drawing.Point(3, cPrate)
        Me.txtDiscper.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDiscper.MaxLength = 15
        Me.txtDiscper.MaxLines = 0.0R
        Me.txtDiscper.MaxValue = 100.0R
        Me.txtDiscper.MinValue = 0.0R
        Me.txtDiscper.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDiscper.Name = "txtDiscper"
        Me.txtDiscper.ShowSearchButton = False
        Me.txtDiscper.Size = New System.Drawing.Size(75, cRateinclusive)
        Me.txtDiscper.SuppressNavigation = False
        Me.txtDiscper.TabIndex = 54
        Me.txtDiscper.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiscper.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Text
        '
        'tlpDiscAmt
        '
        Me.tlpDiscAmt.ColumnCount = 1
        Me.tlpDiscAmt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDiscAmt.Controls.Add(Me.lblDiscountAmount, 0, 0)
        Me.tlpDiscAmt.Controls.Add(Me.txtDiscAmount, 0, 1)
        Me.tlpDiscAmt.Location = New System.Drawing.Point(233, 3)
        Me.tlpDiscAmt.Name = "tlpDiscAmt"
        Me.tlpDiscAmt.RowCount = 2
        Me.tlpDiscAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpDiscAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpDiscAmt.Size = New System.Drawing.Size(86, 52)
        Me.tlpDiscAmt.TabIndex = 2
        '
        'lblDiscountAmount
        '
        Me.lblDiscountAmount.AutoSize = True
        Me.lblDiscountAmount.DisableRightButtonSwap = False
        Me.lblDiscountAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDiscountAmount.Location = New System.Drawing.Point(3, 0)
        Me.lblDiscountAmount.Name = "lblDiscountAmount"
        Me.lblDiscountAmount.SecondaryText = Nothing
        Me.lblDiscountAmount.Size = New System.Drawing.Size(80, cCGST)
        Me.lblDiscountAmount.TabIndex = 63
        Me.lblDiscountAmount.Text = "Discount Amount"
        '
        'txtDiscAmount
        '
        Me.txtDiscAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtDiscAmount.DecimalPlaces = 4
        Me.txtDiscAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscAmount.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscAmount.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscAmount.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscAmount.InlineText = "InvDiscAmount"
        Me.txtDiscAmount.IsNegativeAllowed = False
        Me.txtDiscAmount.Location = New System.Drawing.Point(3, cPrate)
        Me.txtDiscAmount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDiscAmount.MaxLength = 15
        Me.txtDiscAmount.MaxLines = 0.0R
        Me.txtDiscAmount.MaxValue = 0.0R
        Me.txtDiscAmount.MinValue = 0.0R
        Me.txtDiscAmount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDiscAmount.Name = "txtDiscAmount"
        Me.txtDiscAmount.ShowSearchButton = False
        Me.txtDiscAmount.Size = New System.Drawing.Size(80, cRateinclusive)
        Me.txtDiscAmount.SuppressNavigation = False
        Me.txtDiscAmount.TabIndex = 56
        Me.txtDiscAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiscAmount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Text
        '
        'tlpOtherExp
        '
        Me.tlpOtherExp.ColumnCount = 1
        Me.tlpOtherExp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpOtherExp.Controls.Add(Me.lblOtherexpense, 0, 0)
        Me.tlpOtherExp.Controls.Add(Me.txtOtherExpense, 0, 1)
        Me.tlpOtherExp.Location = New System.Drawing.Point(325, 3)
        Me.tlpOtherExp.Name = "tlpOtherExp"
        Me.tlpOtherExp.RowCount = 2
        Me.tlpOtherExp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpOtherExp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpOtherExp.Size = New System.Drawing.Size(102, 52)
        Me.tlpOtherExp.TabIndex = 3
        '
        'lblOtherexpense
        '
        Me.lblOtherexpense.AutoSize = True
        Me.lblOtherexpense.DisableRightButtonSwap = False
        Me.lblOtherexpense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOtherexpense.Location = New System.Drawing.Point(3, 0)
        Me.lblOtherexpense.Name = "lblOtherexpense"
        Me.lblOtherexpense.SecondaryText = Nothing
        Me.lblOtherexpense.Size = New System.Drawing.Size(96, cCGST)
        Me.lblOtherexpense.TabIndex = 59
        Me.lblOtherexpense.Text = "Other Expense"
        '
        'txtOtherExpense
        '
        Me.txtOtherExpense.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtOtherExpense.DecimalPlaces = 4
        Me.txtOtherExpense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOtherExpense.FocusBackColor = System.Drawing.Color.White
        Me.txtOtherExpense.FocusForeColor = System.Drawing.Color.Black
        Me.txtOtherExpense.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOtherExpense.ForeColor = System.Drawing.Color.Silver
        Me.txtOtherExpense.InlineText = "Other Expense"
        Me.txtOtherExpense.IsNegativeAllowed = False
        Me.txtOtherExpense.Location = New System.Drawing.Point(3, cPrate)
        Me.txtOtherExpense.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtOtherExpense.MaxLength = 15
        Me.txtOtherExpense.MaxLines = 0.0R
        Me.txtOtherExpense.MaxValue = 0.0R
        Me.txtOtherExpense.MinValue = 0.0R
        Me.txtOtherExpense.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOtherExpense.Name = "txtOtherExpense"
        Me.txtOtherExpense.ShowSearchButton = False
        Me.txtOtherExpense.Size = New System.Drawing.Size(96, cRateinclusive)
        Me.txtOtherExpense.SuppressNavigation = False
        Me.txtOtherExpense.TabIndex = 60
        Me.txtOtherExpense.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtherExpense.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Text
        '
        'tlpCAshDiscount
        '
        Me.tlpCAshDiscount.ColumnCount = 1
        Me.tlpCAshDiscount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCAshDiscount.Controls.Add(Me.lblcashDiscount, 0, 0)
        Me.tlpCAshDiscount.Controls.Add(Me.txtCashDiscount, 0, 1)
        Me.tlpCAshDiscount.Location = New System.Drawing.Point(433, 3)
        Me.tlpCAshDiscount.Name = "tlpCAshDiscount"
        Me.tlpCAshDiscount.RowCount = 2
        Me.tlpCAshDiscount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpCAshDiscount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpCAshDiscount.Size = New System.Drawing.Size(102, 52)
        Me.tlpCAshDiscount.TabIndex = 4
        '
        'lblcashDiscount
        '
        Me.lblcashDiscount.AutoSize = True
        Me.lblcashDiscount.DisableRightButtonSwap = False
        Me.lblcashDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcashDiscount.Location = New System.Drawing.Point(3, 0)
        Me.lblcashDiscount.Name = "lblcashDiscount"
        Me.lblcashDiscount.SecondaryText = Nothing
        Me.lblcashDiscount.Size = New System.Drawing.Size(96, cCGST)
        Me.lblcashDiscount.TabIndex = 61
        Me.lblcashDiscount.Text = "Cash Discount"
        '
        'txtCashDiscount
        '
        Me.txtCashDiscount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtCashDiscount.DecimalPlaces = 4
        Me.txtCashDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCashDiscount.FocusBackColor = System.Drawing.Color.White
        Me.txtCashDiscount.FocusForeColor = System.Drawing.Color.Black
        Me.txtCashDiscount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCashDiscount.ForeColor = System.Drawing.Color.Silver
        Me.txtCashDiscount.InlineText = "Cash Discount"
        Me.txtCashDiscount.IsNegativeAllowed = False
        Me.txtCashDiscount.Location = New System.Drawing.Point(3, cGrossValueAfterRateDiscount)
        Me.txtCashDiscount.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCashDiscount.MaxLength = 15
        Me.txtCashDiscount.MaxLines = 0.0R
        Me.txtCashDiscount.MaxValue = 0.0R
        Me.txtCashDiscount.MinValue = 0.0R
        Me.txtCashDiscount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCashDiscount.Name = "txtCashDiscount"
        Me.txtCashDiscount.ShowSearchButton = False
        Me.txtCashDiscount.Size = New System.Drawing.Size(96, cRateinclusive)
        Me.txtCashDiscount.SuppressNavigation = False
        Me.txtCashDiscount.TabIndex = 62
        Me.txtCashDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCashDiscount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Text
        '
        'tlpRoundOff
        '
        Me.tlpRoundOff.ColumnCount = 1
        Me.tlpRoundOff.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRoundOff.Controls.Add(Me.lblRoundOff, 0, 0)
        Me.tlpRoundOff.Controls.Add(Me.txtRoundOff, 0, 1)
        Me.tlpRoundOff.Location = New System.Drawing.Point(541, 3)
        Me.tlpRoundOff.Name = "tlpRoundOff"
        Me.tlpRoundOff.RowCount = 2
        Me.tlpRoundOff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpRoundOff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpRoundOff.Size = New System.Drawing.Size(85, 52)
        Me.tlpRoundOff.TabIndex = 5
        '
        'lblRoundOff
        '
        Me.lblRoundOff.AutoSize = True
        Me.lblRoundOff.DisableRightButtonSwap = False
        Me.lblRoundOff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRoundOff.Location = New System.Drawing.Point(3, 0)
        Me.lblRoundOff.Name = "lblRoundOff"
        Me.lblRoundOff.SecondaryText = Nothing
        Me.lblRoundOff.Size = New System.Drawing.Size(79, cCGST)
        Me.lblRoundOff.TabIndex = 57
        Me.lblRoundOff.Text = "RoundOff"
        '
        'txtRoundOff
        '
        Me.txtRoundOff.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtRoundOff.DecimalPlaces = 4
        Me.txtRoundOff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRoundOff.FocusBackColor = System.Drawing.Color.White
        Me.txtRoundOff.FocusForeColor = System.Drawing.Color.Black
        Me.txtRoundOff.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRoundOff.ForeColor = System.Drawing.Color.Silver
        Me.txtRoundOff.InlineText = "RoundOff"
        Me.txtRoundOff.IsNegativeAllowed = True
        Me.txtRoundOff.Location = New System.Drawing.Point(3, cPrate)
        Me.txtRoundOff.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRoundOff.MaxLength = 15
        Me.txtRoundOff.MaxLines = 0.0R
        Me.txtRoundOff.MaxValue = 0.0R
        Me.txtRoundOff.MinValue = 0.0R
        Me.txtRoundOff.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRoundOff.Name = "txtRoundOff"
        Me.txtRoundOff.ShowSearchButton = False
        Me.txtRoundOff.Size = New System.Drawing.Size(79, cRateinclusive)
        Me.txtRoundOff.SuppressNavigation = False
        Me.txtRoundOff.TabIndex = 58
        Me.txtRoundOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRoundOff.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Text
        '
        'tlpGiftVoucher
        '
        Me.tlpGiftVoucher.ColumnCount = 1
        Me.tlpGiftVoucher.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpGiftVoucher.Controls.Add(Me.txtGiftVoucherNo, 0, 0)
        Me.tlpGiftVoucher.Controls.Add(Me.txtGvDiscount, 0, 1)
        Me.tlpGiftVoucher.Location = New System.Drawing.Point(632, 3)
        Me.tlpGiftVoucher.Name = "tlpGiftVoucher"
        Me.tlpGiftVoucher.RowCount = 2
        Me.tlpGiftVoucher.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpGiftVoucher.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tlpGiftVoucher.Size = New System.Drawing.Size(80, 52)
        Me.tlpGiftVoucher.TabIndex = 6
        '
        'txtGiftVoucherNo
        '
        Me.txtGiftVoucherNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtGiftVoucherNo.DecimalPlaces = 0
        Me.txtGiftVoucherNo.FocusBackColor = System.Drawing.Color.White
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
