Partial Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer: creates and lays out the controls the other pieces declare.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.windowFrame = New System.Windows.Forms.TableLayoutPanel()
        Me.panelFrame = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.mecaption = New System.Windows.Forms.Label()
        Me.headingPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.WindowClose = New System.Windows.Forms.Button()
        Me.btnsettings = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPrintSettings = New System.Windows.Forms.Button()
        Me.btnExtra = New System.Windows.Forms.Button()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.btngrid = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnJsonImport = New System.Windows.Forms.Button()
        Me.btnJsonExport = New System.Windows.Forms.Button()
        Me.tlpmaintable = New DCSCustomControls.TableLayoutPanelDCS()
        Me.flpTopPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtVchNo = New DCSCustomControls.TextBoxDCS()
        Me.tlpVchNoauto = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS19 = New DCSCustomControls.LabelDCS()
        Me.txtvchnoPrefix = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label9 = New DCSCustomControls.LabelDCS()
        Me.dtpVchDate = New DCSCustomControls.DateTimePickerDCS()
        Me.TableLayoutPanelDCS10 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label10 = New DCSCustomControls.LabelDCS()
        Me.DtpEffectiveDate = New System.Windows.Forms.DateTimePicker()
        Me.tlpEffectiveDate = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblEffectivedate = New DCSCustomControls.LabelDCS()
        Me.txtRefNo = New DCSCustomControls.TextBoxDCS()
        Me.tlpRefNo = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.tlpParty = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label1 = New DCSCustomControls.LabelDCS()
        Me.lblLedgerBalance = New DCSCustomControls.LabelDCS()
        Me.txtpartySearch = New System.Windows.Forms.TextBox()
        Me.btnPartyNew = New System.Windows.Forms.Button()
        Me.btnPartyEdit = New System.Windows.Forms.Button()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.tlpMobileNo = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS23 = New DCSCustomControls.LabelDCS()
        Me.txtGSTNo = New DCSCustomControls.TextBoxDCS()
        Me.tlpTaxRegnNo = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbStateCode = New DCSCustomControls.ComboBoxDCS()
        Me.tlpStateCode = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LBLsTATE = New DCSCustomControls.LabelDCS()
        Me.cmbMOP = New DCSCustomControls.ComboBoxDCS()
        Me.tlpMOP = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label14 = New DCSCustomControls.LabelDCS()
        Me.cmbTaxMode = New DCSCustomControls.ComboBoxDCS()
        Me.tlpTaxMode = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblTaxmode = New DCSCustomControls.LabelDCS()
        Me.cmbBillType = New DCSCustomControls.ComboBoxDCS()
        Me.tlpBillType = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblBillType = New DCSCustomControls.LabelDCS()
        Me.cmbCostCentre = New DCSCustomControls.ComboBoxDCS()
        Me.tlpCostCentre = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblCostcentre = New DCSCustomControls.LabelDCS()
        Me.cmbStaff = New DCSCustomControls.ComboBoxDCS()
        Me.tlpStaff = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label13 = New DCSCustomControls.LabelDCS()
        Me.chkApplyFloodCess = New System.Windows.Forms.CheckBox()
        Me.tlbgrid = New DCSCustomControls.TableLayoutPanelDCS()
        Me.flpItem2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.tlpUnit = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.txtItemName = New DCSCustomControls.LabelDCS()
        Me.tlpItemName = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS25 = New DCSCustomControls.LabelDCS()
        Me.lblQoh = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbUnit = New DCSCustomControls.ComboBoxDCS()
        Me.TableLayoutPanelDCS13 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS22 = New DCSCustomControls.LabelDCS()
        Me.cboBatch = New DCSCustomControls.ComboBoxDCS()
        Me.tlpBatch = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblBatch = New DCSCustomControls.LabelDCS()
        Me.dtpexpiry = New DCSCustomControls.DateTimePickerDCS()
        Me.tlpExpiry = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS21 = New DCSCustomControls.LabelDCS()
        Me.txtMRP = New DCSCustomControls.TextBoxDCS()
        Me.tlpMRP = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS20 = New DCSCustomControls.LabelDCS()
        Me.txtrate = New DCSCustomControls.TextBoxDCS()
        Me.tlpPrate = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.txtQty = New DCSCustomControls.TextBoxDCS()
        Me.tlpQty = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.txtFree = New DCSCustomControls.TextBoxDCS()
        Me.tlpFree = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS24 = New DCSCustomControls.LabelDCS()
        Me.txtRateDiscPer = New DCSCustomControls.TextBoxDCS()
        Me.tlpRateDisc = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS26 = New DCSCustomControls.LabelDCS()
        Me.txtItemDiscPer = New DCSCustomControls.TextBoxDCS()
        Me.tlpItemDiscPer = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblItemDiscPer = New DCSCustomControls.LabelDCS()
        Me.txtItemDiscAmount = New DCSCustomControls.TextBoxDCS()
        Me.tlpItemDiscAmt = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblItemDiscAmount = New DCSCustomControls.LabelDCS()
        Me.tlpSrate1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSRate1 = New DCSCustomControls.LabelDCS()
        Me.txtSrate1Per = New DCSCustomControls.TextBoxDCS()
        Me.txtSrate1 = New DCSCustomControls.TextBoxDCS()
        Me.tlpSrate2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSRate2 = New DCSCustomControls.LabelDCS()
        Me.txtSrate2Per = New DCSCustomControls.TextBoxDCS()
        Me.txtSrate2 = New DCSCustomControls.TextBoxDCS()
        Me.tlpSrate3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSRate3 = New DCSCustomControls.LabelDCS()
        Me.txtSrate3Per = New DCSCustomControls.TextBoxDCS()
        Me.txtSrate3 = New DCSCustomControls.TextBoxDCS()
        Me.tlpSrate4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSRate4 = New DCSCustomControls.LabelDCS()
        Me.txtSrate4Per = New DCSCustomControls.TextBoxDCS()
        Me.txtSrate4 = New DCSCustomControls.TextBoxDCS()
        Me.tlpSrate5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSRate5 = New DCSCustomControls.LabelDCS()
        Me.txtSrate5Per = New DCSCustomControls.TextBoxDCS()
        Me.txtSrate5 = New DCSCustomControls.TextBoxDCS()
        Me.txtTaxPer = New DCSCustomControls.TextBoxDCS()
        Me.tlpTaxPer = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS27 = New DCSCustomControls.LabelDCS()
        Me.cboTaxInclusive = New DCSCustomControls.ComboBoxDCS()
        Me.tlpTaxInclusive = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS28 = New DCSCustomControls.LabelDCS()
        Me.btnFill = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS21 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtNetAmount = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS30 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.lblbatchMode = New DCSCustomControls.LabelDCS()
        Me.tlpBatchMode = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tlpItemGRid = New System.Windows.Forms.TableLayoutPanel()
        Me.DGVItem = New System.Windows.Forms.DataGridView()
        Me.dgvItemMaster = New System.Windows.Forms.DataGridView()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCalculation = New System.Windows.Forms.DataGridView()
        Me.lblBalance = New DCSCustomControls.LabelDCS()
        Me.tlpDiscPer = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtNarration = New DCSCustomControls.TextBoxDCS()
        Me.tlpNarration = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblNarration = New DCSCustomControls.LabelDCS()
        Me.txtDiscper = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS11 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblDiscountPer = New DCSCustomControls.LabelDCS()
        Me.txtDiscAmount = New DCSCustomControls.TextBoxDCS()
        Me.tlpDiscAmount = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblDiscountAmount = New DCSCustomControls.LabelDCS()
        Me.txtRoundOff = New DCSCustomControls.TextBoxDCS()
        Me.tlpRoundOff = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblRoundOff = New DCSCustomControls.LabelDCS()
        Me.txtOtherExpense = New DCSCustomControls.TextBoxDCS()
        Me.tlpOtherExpense = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblOtherexpense = New DCSCustomControls.LabelDCS()
        Me.txtCashDiscount = New DCSCustomControls.TextBoxDCS()
        Me.tlpCashDiscount = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblcashDiscount = New DCSCustomControls.LabelDCS()
        Me.btnLandingCost = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnHold = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.panelsearch = New System.Windows.Forms.Panel()
        Me.tlpitem = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblVirtuaSearch = New System.Windows.Forms.Label()
        Me.lblSelected = New DCSCustomControls.LabelDCS()
        Me.cboSearchType = New DCSCustomControls.ComboBoxDCS()
        Me.dgvSubMenu = New System.Windows.Forms.DataGridView()
        Me.Label3 = New DCSCustomControls.LabelDCS()
        Me.BTNrEFRESHsUBWINDOW = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnItemEdit = New System.Windows.Forms.Button()
        Me.btnView = New System.Windows.Forms.Button()
        Me.btnBatchCreate = New System.Windows.Forms.Button()
        Me.btnPrintbarCode = New System.Windows.Forms.Button()
        Me.batchDisplay = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.DGVBatch = New System.Windows.Forms.DataGridView()
        Me.panelPrintSettings = New System.Windows.Forms.Panel()
        Me.tlpPrint = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblPrintSettings = New DCSCustomControls.LabelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.cmbPrintScheme1 = New DCSCustomControls.ComboBoxDCS()
        Me.btnTestPrint1 = New System.Windows.Forms.Button()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.cmbPrintScheme2 = New DCSCustomControls.ComboBoxDCS()
        Me.btnTestPrint2 = New System.Windows.Forms.Button()
        Me.btnCloseprintSettings = New System.Windows.Forms.Button()
        Me.panelHold = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSearchVchtype = New DCSCustomControls.LabelDCS()
        Me.lblSelectedVChIDS = New DCSCustomControls.LabelDCS()
        Me.cmbVchtype = New DCSCustomControls.ComboBoxDCS()
        Me.BtnAllShow = New System.Windows.Forms.RadioButton()
        Me.txtSearchVchNo = New DCSCustomControls.TextBoxDCS()
        Me.dtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.dtptodate = New DCSCustomControls.DateTimePickerDCS()
        Me.DGVBillSearch = New System.Windows.Forms.DataGridView()
        Me.btnOKHold = New System.Windows.Forms.Button()
        Me.BtnCloseHold = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS6 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnholdshow = New System.Windows.Forms.RadioButton()
        Me.btnCancelledShow = New System.Windows.Forms.RadioButton()
        Me.btnNotesProcessing = New System.Windows.Forms.RadioButton()
        Me.btnOrder = New System.Windows.Forms.RadioButton()
        Me.btnQuotation = New System.Windows.Forms.RadioButton()
        Me.btntransform = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanelDCS7 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtDeliveryNoteDetails = New DCSCustomControls.TextBoxDCS()
        Me.txtOrderDetails = New DCSCustomControls.TextBoxDCS()
        Me.panelAccounts = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnAccounts = New System.Windows.Forms.Button()
        Me.DESC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxPer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrLID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrLedger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CrLID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CrLedger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAccounts = New System.Windows.Forms.DataGridView()
        Me.panelProfit = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS9 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblItemratesCaption = New DCSCustomControls.LabelDCS()
        Me.btnCloseprofitPanel = New System.Windows.Forms.Button()
        Me.tabRates = New System.Windows.Forms.TabControl()
        Me.Profit = New System.Windows.Forms.TabPage()
        Me.Rates = New System.Windows.Forms.TabPage()
        Me.BillProfit = New System.Windows.Forms.TabPage()
        Me.tlpItemProfit = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.txtItemCostValue = New DCSCustomControls.LabelDCS()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.txtItemSaleValue = New DCSCustomControls.LabelDCS()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.txtprofitAmount = New DCSCustomControls.LabelDCS()
        Me.LabelDCS12 = New DCSCustomControls.LabelDCS()
        Me.txtprofitPercentage = New DCSCustomControls.LabelDCS()
        Me.LabelDCS33 = New DCSCustomControls.LabelDCS()
        Me.txtItemCostValueWithTax = New DCSCustomControls.LabelDCS()
        Me.LabelDCS35 = New DCSCustomControls.LabelDCS()
        Me.txtItemSaleValueWithTax = New DCSCustomControls.LabelDCS()
        Me.LabelDCS37 = New DCSCustomControls.LabelDCS()
        Me.txtprofitAmountWithTax = New DCSCustomControls.LabelDCS()
        Me.LabelDCS36 = New DCSCustomControls.LabelDCS()
        Me.txtprofitPercentageWithtax = New DCSCustomControls.LabelDCS()
        Me.tplRates = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS18 = New DCSCustomControls.LabelDCS()
        Me.dgvPreviousRates = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS17 = New DCSCustomControls.LabelDCS()
        Me.Particulats = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Values = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBillProfit = New System.Windows.Forms.DataGridView()
        Me.PanelExtraDetails = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS8 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS16 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS13 = New DCSCustomControls.LabelDCS()
        Me.txtDespatchDetail = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS14 = New DCSCustomControls.LabelDCS()
        Me.txtDeliveryDetail = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS15 = New DCSCustomControls.LabelDCS()
        Me.txtTermsofDelivery = New DCSCustomControls.TextBoxDCS()
        Me.btnCloseExtraBillDetails = New System.Windows.Forms.Button()
        Me.panelExtraCharges = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblEcCharges = New DCSCustomControls.LabelDCS()
        Me.dgvExtraCharges = New System.Windows.Forms.DataGridView()
        Me.LabelDCS29 = New DCSCustomControls.LabelDCS()
        Me.txtECtaxable = New DCSCustomControls.LabelDCS()
        Me.LabelDCS30 = New DCSCustomControls.LabelDCS()
        Me.txtECtax = New DCSCustomControls.LabelDCS()
        Me.LabelDCS31 = New DCSCustomControls.LabelDCS()
        Me.txtECtotal = New DCSCustomControls.LabelDCS()
        Me.LabelDCS32 = New DCSCustomControls.LabelDCS()
        Me.txtCostAllocation = New DCSCustomControls.TextBoxDCS()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PanelRateCalc = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS34 = New DCSCustomControls.LabelDCS()
        Me.txtPvalueOfbox = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS38 = New DCSCustomControls.LabelDCS()
        Me.txtSaleableQty = New DCSCustomControls.TextBoxDCS()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMyRate = New DCSCustomControls.LabelDCS()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        'windowFrame
        Me.windowFrame.ColumnCount = 3
        Me.windowFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.windowFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.windowFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.windowFrame.RowCount = 3
        Me.windowFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.windowFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.windowFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.windowFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.windowFrame.Controls.Add(Me.panelFrame, 1, 0)
        Me.windowFrame.Controls.Add(Me.tlpmaintable, 1, 1)
        Me.windowFrame.Name = "windowFrame"
        'panelFrame
        Me.panelFrame.ColumnCount = 6
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.panelFrame.RowCount = 1
        Me.panelFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelFrame.Margin = New System.Windows.Forms.Padding(0)
        Me.panelFrame.Controls.Add(Me.btnPrevious, 0, 0)
        Me.panelFrame.Controls.Add(Me.btnSearch, 1, 0)
        Me.panelFrame.Controls.Add(Me.btnNext, 2, 0)
        Me.panelFrame.Controls.Add(Me.mecaption, 3, 0)
        Me.panelFrame.Controls.Add(Me.headingPanel, 4, 0)
        Me.panelFrame.Controls.Add(Me.WindowClose, 5, 0)
        Me.panelFrame.Name = "panelFrame"
        'btnPrevious
        Me.btnPrevious.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrevious.Text = "<"
        Me.btnPrevious.Name = "btnPrevious"
        'btnSearch
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSearch.Text = "Find"
        Me.btnSearch.Name = "btnSearch"
        'btnNext
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNext.Text = ">"
        Me.btnNext.Name = "btnNext"
        'mecaption
        Me.mecaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mecaption.Text = "Purchase"
        Me.mecaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mecaption.Name = "mecaption"
        'headingPanel
        Me.headingPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.headingPanel.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.headingPanel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.headingPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.headingPanel.Controls.Add(Me.btnsettings)
        Me.headingPanel.Controls.Add(Me.btnRefresh)
        Me.headingPanel.Controls.Add(Me.btnCancel)
        Me.headingPanel.Controls.Add(Me.btnDelete)
        Me.headingPanel.Controls.Add(Me.btnPrintSettings)
        Me.headingPanel.Controls.Add(Me.btnExtra)
        Me.headingPanel.Controls.Add(Me.btnConvert)
        Me.headingPanel.Controls.Add(Me.btngrid)
        Me.headingPanel.Controls.Add(Me.btnExcel)
        Me.headingPanel.Controls.Add(Me.btnJsonImport)
        Me.headingPanel.Controls.Add(Me.btnJsonExport)
        Me.headingPanel.Name = "headingPanel"
        'WindowClose
        Me.WindowClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WindowClose.Text = "X"
        Me.WindowClose.Name = "WindowClose"
        'btnsettings
        Me.btnsettings.Size = New System.Drawing.Size(58, 26)
        Me.btnsettings.Text = "Settings"
        Me.btnsettings.Margin = New System.Windows.Forms.Padding(1)
        Me.btnsettings.Name = "btnsettings"
        'btnRefresh
        Me.btnRefresh.Size = New System.Drawing.Size(56, 26)
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(1)
        Me.btnRefresh.Name = "btnRefresh"
        'btnCancel
        Me.btnCancel.Size = New System.Drawing.Size(52, 26)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnCancel.Name = "btnCancel"
        'btnDelete
        Me.btnDelete.Size = New System.Drawing.Size(50, 26)
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDelete.Name = "btnDelete"
        'btnPrintSettings
        Me.btnPrintSettings.Size = New System.Drawing.Size(84, 26)
        Me.btnPrintSettings.Text = "Print Settings"
        Me.btnPrintSettings.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPrintSettings.Name = "btnPrintSettings"
        'btnExtra
        Me.btnExtra.Size = New System.Drawing.Size(80, 26)
        Me.btnExtra.Text = "Extra Details"
        Me.btnExtra.Margin = New System.Windows.Forms.Padding(1)
        Me.btnExtra.Name = "btnExtra"
        'btnConvert
        Me.btnConvert.Size = New System.Drawing.Size(56, 26)
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.Margin = New System.Windows.Forms.Padding(1)
        Me.btnConvert.Name = "btnConvert"
        'btngrid
        Me.btngrid.Size = New System.Drawing.Size(38, 26)
        Me.btngrid.Text = "Grid"
        Me.btngrid.Margin = New System.Windows.Forms.Padding(1)
        Me.btngrid.Name = "btngrid"
        'btnExcel
        Me.btnExcel.Size = New System.Drawing.Size(42, 26)
        Me.btnExcel.Text = "Excel"
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnExcel.Name = "btnExcel"
        'btnJsonImport
        Me.btnJsonImport.Size = New System.Drawing.Size(78, 26)
        Me.btnJsonImport.Text = "Import JSON"
        Me.btnJsonImport.Margin = New System.Windows.Forms.Padding(1)
        Me.btnJsonImport.Name = "btnJsonImport"
        'btnJsonExport
        Me.btnJsonExport.Size = New System.Drawing.Size(78, 26)
        Me.btnJsonExport.Text = "Export JSON"
        Me.btnJsonExport.Margin = New System.Windows.Forms.Padding(1)
        Me.btnJsonExport.Name = "btnJsonExport"
        'tlpmaintable
        Me.tlpmaintable.ColumnCount = 2
        Me.tlpmaintable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpmaintable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.tlpmaintable.RowCount = 3
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.tlpmaintable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpmaintable.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpmaintable.Controls.Add(Me.flpTopPanel, 0, 0)
        Me.tlpmaintable.Controls.Add(Me.tlbgrid, 0, 1)
        Me.tlpmaintable.Controls.Add(Me.tlpDiscPer, 0, 2)
        Me.tlpmaintable.Controls.Add(Me.FlowLayoutPanel1, 1, 2)
        Me.tlpmaintable.Name = "tlpmaintable"
        'flpTopPanel
        Me.flpTopPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpTopPanel.AutoScroll = True
        Me.flpTopPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.flpTopPanel.Controls.Add(Me.tlpVchNoauto)
        Me.flpTopPanel.Controls.Add(Me.TableLayoutPanelDCS3)
        Me.flpTopPanel.Controls.Add(Me.TableLayoutPanelDCS10)
        Me.flpTopPanel.Controls.Add(Me.tlpEffectiveDate)
        Me.flpTopPanel.Controls.Add(Me.tlpRefNo)
        Me.flpTopPanel.Controls.Add(Me.tlpParty)
        Me.flpTopPanel.Controls.Add(Me.tlpMobileNo)
        Me.flpTopPanel.Controls.Add(Me.tlpTaxRegnNo)
        Me.flpTopPanel.Controls.Add(Me.tlpStateCode)
        Me.flpTopPanel.Controls.Add(Me.tlpMOP)
        Me.flpTopPanel.Controls.Add(Me.tlpTaxMode)
        Me.flpTopPanel.Controls.Add(Me.tlpBillType)
        Me.flpTopPanel.Controls.Add(Me.tlpCostCentre)
        Me.flpTopPanel.Controls.Add(Me.tlpStaff)
        Me.flpTopPanel.Controls.Add(Me.chkApplyFloodCess)
        Me.tlpmaintable.SetColumnSpan(Me.flpTopPanel, 2)
        Me.flpTopPanel.Name = "flpTopPanel"
        'txtVchNo
        Me.txtVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVchNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtVchNo.Name = "txtVchNo"
        'tlpVchNoauto
        Me.tlpVchNoauto.ColumnCount = 1
        Me.tlpVchNoauto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpVchNoauto.RowCount = 2
        Me.tlpVchNoauto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpVchNoauto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpVchNoauto.Size = New System.Drawing.Size(90, 50)
        Me.tlpVchNoauto.Controls.Add(Me.LabelDCS19, 0, 0)
        Me.tlpVchNoauto.Controls.Add(Me.txtVchNo, 0, 1)
        Me.tlpVchNoauto.Name = "tlpVchNoauto"
        'LabelDCS19
        Me.LabelDCS19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS19.Text = "Voucher No"
        Me.LabelDCS19.Name = "LabelDCS19"
        'txtvchnoPrefix
        Me.txtvchnoPrefix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvchnoPrefix.Name = "txtvchnoPrefix"
        'TableLayoutPanelDCS3
        Me.TableLayoutPanelDCS3.ColumnCount = 1
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS3.RowCount = 2
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(130, 50)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.txtvchnoPrefix, 0, 1)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        'Label9
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Text = "Invoice No"
        Me.Label9.Name = "Label9"
        'dtpVchDate
        Me.dtpVchDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpVchDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVchDate.CustomFormat = "dd/MMM/yyyy"
        Me.dtpVchDate.Name = "dtpVchDate"
        'TableLayoutPanelDCS10
        Me.TableLayoutPanelDCS10.ColumnCount = 1
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS10.RowCount = 2
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS10.Size = New System.Drawing.Size(120, 50)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.dtpVchDate, 0, 1)
        Me.TableLayoutPanelDCS10.Name = "TableLayoutPanelDCS10"
        'Label10
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Text = "Date"
        Me.Label10.Name = "Label10"
        'DtpEffectiveDate
        Me.DtpEffectiveDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtpEffectiveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpEffectiveDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpEffectiveDate.Name = "DtpEffectiveDate"
        'tlpEffectiveDate
        Me.tlpEffectiveDate.ColumnCount = 1
        Me.tlpEffectiveDate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEffectiveDate.RowCount = 2
        Me.tlpEffectiveDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpEffectiveDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEffectiveDate.Size = New System.Drawing.Size(120, 50)
        Me.tlpEffectiveDate.Controls.Add(Me.lblEffectivedate, 0, 0)
        Me.tlpEffectiveDate.Controls.Add(Me.DtpEffectiveDate, 0, 1)
        Me.tlpEffectiveDate.Name = "tlpEffectiveDate"
        'lblEffectivedate
        Me.lblEffectivedate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEffectivedate.Text = "Effective Date"
        Me.lblEffectivedate.Name = "lblEffectivedate"
        'txtRefNo
        Me.txtRefNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRefNo.Name = "txtRefNo"
        'tlpRefNo
        Me.tlpRefNo.ColumnCount = 1
        Me.tlpRefNo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRefNo.RowCount = 2
        Me.tlpRefNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRefNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRefNo.Size = New System.Drawing.Size(120, 50)
        Me.tlpRefNo.Controls.Add(Me.LabelDCS5, 0, 0)
        Me.tlpRefNo.Controls.Add(Me.txtRefNo, 0, 1)
        Me.tlpRefNo.Name = "tlpRefNo"
        'LabelDCS5
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS5.Text = "Reference No"
        Me.LabelDCS5.Name = "LabelDCS5"
        'tlpParty
        Me.tlpParty.ColumnCount = 3
        Me.tlpParty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpParty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpParty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpParty.RowCount = 2
        Me.tlpParty.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpParty.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpParty.Size = New System.Drawing.Size(320, 50)
        Me.tlpParty.Controls.Add(Me.Label1, 0, 0)
        Me.tlpParty.Controls.Add(Me.lblLedgerBalance, 1, 0)
        Me.tlpParty.Controls.Add(Me.txtpartySearch, 0, 1)
        Me.tlpParty.Controls.Add(Me.btnPartyNew, 1, 1)
        Me.tlpParty.Controls.Add(Me.btnPartyEdit, 2, 1)
        Me.tlpParty.Name = "tlpParty"
        'Label1
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Text = "Party (Supplier) [F12]"
        Me.Label1.Name = "Label1"
        'lblLedgerBalance
        Me.lblLedgerBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLedgerBalance.Text = "0.00"
        Me.lblLedgerBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tlpParty.SetColumnSpan(Me.lblLedgerBalance, 2)
        Me.lblLedgerBalance.Name = "lblLedgerBalance"
        'txtpartySearch
        Me.txtpartySearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpartySearch.Name = "txtpartySearch"
        'btnPartyNew
        Me.btnPartyNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPartyNew.Text = "+"
        Me.btnPartyNew.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPartyNew.Name = "btnPartyNew"
        'btnPartyEdit
        Me.btnPartyEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPartyEdit.Text = "E"
        Me.btnPartyEdit.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPartyEdit.Name = "btnPartyEdit"
        'txtMobileNo
        Me.txtMobileNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMobileNo.Name = "txtMobileNo"
        'tlpMobileNo
        Me.tlpMobileNo.ColumnCount = 1
        Me.tlpMobileNo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMobileNo.RowCount = 2
        Me.tlpMobileNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMobileNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMobileNo.Size = New System.Drawing.Size(120, 50)
        Me.tlpMobileNo.Controls.Add(Me.LabelDCS23, 0, 0)
        Me.tlpMobileNo.Controls.Add(Me.txtMobileNo, 0, 1)
        Me.tlpMobileNo.Name = "tlpMobileNo"
        'LabelDCS23
        Me.LabelDCS23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS23.Text = "Mobile No"
        Me.LabelDCS23.Name = "LabelDCS23"
        'txtGSTNo
        Me.txtGSTNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGSTNo.InlineText = "Tax Regn No"
        Me.txtGSTNo.Name = "txtGSTNo"
        'tlpTaxRegnNo
        Me.tlpTaxRegnNo.ColumnCount = 1
        Me.tlpTaxRegnNo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxRegnNo.RowCount = 2
        Me.tlpTaxRegnNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxRegnNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxRegnNo.Size = New System.Drawing.Size(140, 50)
        Me.tlpTaxRegnNo.Controls.Add(Me.txtGSTNo, 0, 1)
        Me.tlpTaxRegnNo.Name = "tlpTaxRegnNo"
        'cmbStateCode
        Me.cmbStateCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStateCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStateCode.Name = "cmbStateCode"
        'tlpStateCode
        Me.tlpStateCode.ColumnCount = 1
        Me.tlpStateCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpStateCode.RowCount = 2
        Me.tlpStateCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpStateCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpStateCode.Size = New System.Drawing.Size(140, 50)
        Me.tlpStateCode.Controls.Add(Me.LBLsTATE, 0, 0)
        Me.tlpStateCode.Controls.Add(Me.cmbStateCode, 0, 1)
        Me.tlpStateCode.Name = "tlpStateCode"
        'LBLsTATE
        Me.LBLsTATE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLsTATE.Text = "State Code"
        Me.LBLsTATE.Name = "LBLsTATE"
        'cmbMOP
        Me.cmbMOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMOP.Items.AddRange(New Object() {"Cash", "Credit", "Mixed", "Counter"})
        Me.cmbMOP.Name = "cmbMOP"
        'tlpMOP
        Me.tlpMOP.ColumnCount = 1
        Me.tlpMOP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMOP.RowCount = 2
        Me.tlpMOP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMOP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMOP.Size = New System.Drawing.Size(100, 50)
        Me.tlpMOP.Controls.Add(Me.Label14, 0, 0)
        Me.tlpMOP.Controls.Add(Me.cmbMOP, 0, 1)
        Me.tlpMOP.Name = "tlpMOP"
        'Label14
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Text = "Payment Mode"
        Me.Label14.Name = "Label14"
        'cmbTaxMode
        Me.cmbTaxMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTaxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxMode.Name = "cmbTaxMode"
        'tlpTaxMode
        Me.tlpTaxMode.ColumnCount = 1
        Me.tlpTaxMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxMode.RowCount = 2
        Me.tlpTaxMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxMode.Size = New System.Drawing.Size(110, 50)
        Me.tlpTaxMode.Controls.Add(Me.lblTaxmode, 0, 0)
        Me.tlpTaxMode.Controls.Add(Me.cmbTaxMode, 0, 1)
        Me.tlpTaxMode.Name = "tlpTaxMode"
        'lblTaxmode
        Me.lblTaxmode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTaxmode.Text = "Tax Mode"
        Me.lblTaxmode.Name = "lblTaxmode"
        'cmbBillType
        Me.cmbBillType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBillType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBillType.Items.AddRange(New Object() {"Regular Sales", "E-Commerce", "Export", "Deemed Export", "special economic zone"})
        Me.cmbBillType.Name = "cmbBillType"
        'tlpBillType
        Me.tlpBillType.ColumnCount = 1
        Me.tlpBillType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBillType.RowCount = 2
        Me.tlpBillType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBillType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBillType.Size = New System.Drawing.Size(140, 50)
        Me.tlpBillType.Controls.Add(Me.lblBillType, 0, 0)
        Me.tlpBillType.Controls.Add(Me.cmbBillType, 0, 1)
        Me.tlpBillType.Name = "tlpBillType"
        'lblBillType
        Me.lblBillType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBillType.Text = "Bill Type"
        Me.lblBillType.Name = "lblBillType"
        'cmbCostCentre
        Me.cmbCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCostCentre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCostCentre.Name = "cmbCostCentre"
        'tlpCostCentre
        Me.tlpCostCentre.ColumnCount = 1
        Me.tlpCostCentre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCostCentre.RowCount = 2
        Me.tlpCostCentre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCostCentre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCostCentre.Size = New System.Drawing.Size(130, 50)
        Me.tlpCostCentre.Controls.Add(Me.lblCostcentre, 0, 0)
        Me.tlpCostCentre.Controls.Add(Me.cmbCostCentre, 0, 1)
        Me.tlpCostCentre.Name = "tlpCostCentre"
        'lblCostcentre
        Me.lblCostcentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCostcentre.Text = "Cost Centre"
        Me.lblCostcentre.Name = "lblCostcentre"
        'cmbStaff
        Me.cmbStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStaff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaff.Name = "cmbStaff"
        'tlpStaff
        Me.tlpStaff.ColumnCount = 1
        Me.tlpStaff.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpStaff.RowCount = 2
        Me.tlpStaff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpStaff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpStaff.Size = New System.Drawing.Size(130, 50)
        Me.tlpStaff.Controls.Add(Me.Label13, 0, 0)
        Me.tlpStaff.Controls.Add(Me.cmbStaff, 0, 1)
        Me.tlpStaff.Name = "tlpStaff"
        'Label13
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Text = "Staff"
        Me.Label13.Name = "Label13"
        'chkApplyFloodCess
        Me.chkApplyFloodCess.Size = New System.Drawing.Size(120, 50)
        Me.chkApplyFloodCess.Text = "Apply Flood Cess"
        Me.chkApplyFloodCess.Name = "chkApplyFloodCess"
        'tlbgrid
        Me.tlbgrid.ColumnCount = 2
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.tlbgrid.RowCount = 3
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 112.0!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.tlbgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlbgrid.Controls.Add(Me.flpItem2, 0, 0)
        Me.tlbgrid.Controls.Add(Me.tlpItemGRid, 0, 1)
        Me.tlbgrid.Controls.Add(Me.dgvCalculation, 1, 1)
        Me.tlbgrid.Controls.Add(Me.lblBalance, 1, 2)
        Me.tlpmaintable.SetColumnSpan(Me.tlbgrid, 2)
        Me.tlbgrid.Name = "tlbgrid"
        'flpItem2
        Me.flpItem2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpItem2.AutoScroll = True
        Me.flpItem2.Margin = New System.Windows.Forms.Padding(0)
        Me.flpItem2.Controls.Add(Me.tlpUnit)
        Me.flpItem2.Controls.Add(Me.tlpItemName)
        Me.flpItem2.Controls.Add(Me.TableLayoutPanelDCS5)
        Me.flpItem2.Controls.Add(Me.TableLayoutPanelDCS13)
        Me.flpItem2.Controls.Add(Me.tlpBatch)
        Me.flpItem2.Controls.Add(Me.tlpExpiry)
        Me.flpItem2.Controls.Add(Me.tlpMRP)
        Me.flpItem2.Controls.Add(Me.tlpPrate)
        Me.flpItem2.Controls.Add(Me.tlpQty)
        Me.flpItem2.Controls.Add(Me.tlpFree)
        Me.flpItem2.Controls.Add(Me.tlpRateDisc)
        Me.flpItem2.Controls.Add(Me.tlpItemDiscPer)
        Me.flpItem2.Controls.Add(Me.tlpItemDiscAmt)
        Me.flpItem2.Controls.Add(Me.tlpSrate1)
        Me.flpItem2.Controls.Add(Me.tlpSrate2)
        Me.flpItem2.Controls.Add(Me.tlpSrate3)
        Me.flpItem2.Controls.Add(Me.tlpSrate4)
        Me.flpItem2.Controls.Add(Me.tlpSrate5)
        Me.flpItem2.Controls.Add(Me.tlpTaxPer)
        Me.flpItem2.Controls.Add(Me.tlpTaxInclusive)
        Me.flpItem2.Controls.Add(Me.TableLayoutPanelDCS21)
        Me.flpItem2.Controls.Add(Me.TableLayoutPanelDCS30)
        Me.flpItem2.Controls.Add(Me.tlpBatchMode)
        Me.tlbgrid.SetColumnSpan(Me.flpItem2, 2)
        Me.flpItem2.Name = "flpItem2"
        'txtSearch
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.Name = "txtSearch"
        'tlpUnit
        Me.tlpUnit.ColumnCount = 1
        Me.tlpUnit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpUnit.RowCount = 2
        Me.tlpUnit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpUnit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpUnit.Size = New System.Drawing.Size(170, 50)
        Me.tlpUnit.Controls.Add(Me.LabelDCS3, 0, 0)
        Me.tlpUnit.Controls.Add(Me.txtSearch, 0, 1)
        Me.tlpUnit.Name = "tlpUnit"
        'LabelDCS3
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS3.Text = "Item Search [F9]"
        Me.LabelDCS3.Name = "LabelDCS3"
        'txtItemName
        Me.txtItemName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemName.Text = ""
        Me.txtItemName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtItemName.Name = "txtItemName"
        'tlpItemName
        Me.tlpItemName.ColumnCount = 1
        Me.tlpItemName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemName.RowCount = 2
        Me.tlpItemName.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpItemName.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemName.Size = New System.Drawing.Size(160, 50)
        Me.tlpItemName.Controls.Add(Me.LabelDCS25, 0, 0)
        Me.tlpItemName.Controls.Add(Me.txtItemName, 0, 1)
        Me.tlpItemName.Name = "tlpItemName"
        'LabelDCS25
        Me.LabelDCS25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS25.Text = "Item Name"
        Me.LabelDCS25.Name = "LabelDCS25"
        'lblQoh
        Me.lblQoh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQoh.Text = "0"
        Me.lblQoh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblQoh.Name = "lblQoh"
        'TableLayoutPanelDCS5
        Me.TableLayoutPanelDCS5.ColumnCount = 1
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS5.RowCount = 2
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS5.Size = New System.Drawing.Size(50, 50)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblQoh, 0, 1)
        Me.TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        'cmbUnit
        Me.cmbUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit.Name = "cmbUnit"
        'TableLayoutPanelDCS13
        Me.TableLayoutPanelDCS13.ColumnCount = 1
        Me.TableLayoutPanelDCS13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS13.RowCount = 2
        Me.TableLayoutPanelDCS13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS13.Size = New System.Drawing.Size(65, 50)
        Me.TableLayoutPanelDCS13.Controls.Add(Me.LabelDCS22, 0, 0)
        Me.TableLayoutPanelDCS13.Controls.Add(Me.cmbUnit, 0, 1)
        Me.TableLayoutPanelDCS13.Name = "TableLayoutPanelDCS13"
        'LabelDCS22
        Me.LabelDCS22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS22.Text = "Unit"
        Me.LabelDCS22.Name = "LabelDCS22"
        'cboBatch
        Me.cboBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBatch.Name = "cboBatch"
        'tlpBatch
        Me.tlpBatch.ColumnCount = 1
        Me.tlpBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBatch.RowCount = 2
        Me.tlpBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBatch.Size = New System.Drawing.Size(110, 50)
        Me.tlpBatch.Controls.Add(Me.lblBatch, 0, 0)
        Me.tlpBatch.Controls.Add(Me.cboBatch, 0, 1)
        Me.tlpBatch.Name = "tlpBatch"
        'lblBatch
        Me.lblBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBatch.Text = "Batch"
        Me.lblBatch.Name = "lblBatch"
        'dtpexpiry
        Me.dtpexpiry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpexpiry.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpexpiry.CustomFormat = "dd/MMM/yyyy"
        Me.dtpexpiry.Name = "dtpexpiry"
        'tlpExpiry
        Me.tlpExpiry.ColumnCount = 1
        Me.tlpExpiry.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExpiry.RowCount = 2
        Me.tlpExpiry.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpExpiry.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExpiry.Size = New System.Drawing.Size(105, 50)
        Me.tlpExpiry.Controls.Add(Me.LabelDCS21, 0, 0)
        Me.tlpExpiry.Controls.Add(Me.dtpexpiry, 0, 1)
        Me.tlpExpiry.Name = "tlpExpiry"
        'LabelDCS21
        Me.LabelDCS21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS21.Text = "Expiry"
        Me.LabelDCS21.Name = "LabelDCS21"
        'txtMRP
        Me.txtMRP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMRP.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtMRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMRP.Name = "txtMRP"
        'tlpMRP
        Me.tlpMRP.ColumnCount = 1
        Me.tlpMRP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMRP.RowCount = 2
        Me.tlpMRP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMRP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMRP.Size = New System.Drawing.Size(65, 50)
        Me.tlpMRP.Controls.Add(Me.LabelDCS20, 0, 0)
        Me.tlpMRP.Controls.Add(Me.txtMRP, 0, 1)
        Me.tlpMRP.Name = "tlpMRP"
        'LabelDCS20
        Me.LabelDCS20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS20.Text = "MRP"
        Me.LabelDCS20.Name = "LabelDCS20"
        'txtrate
        Me.txtrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtrate.Name = "txtrate"
        'tlpPrate
        Me.tlpPrate.ColumnCount = 1
        Me.tlpPrate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrate.RowCount = 2
        Me.tlpPrate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPrate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrate.Size = New System.Drawing.Size(70, 50)
        Me.tlpPrate.Controls.Add(Me.LabelDCS2, 0, 0)
        Me.tlpPrate.Controls.Add(Me.txtrate, 0, 1)
        Me.tlpPrate.Name = "tlpPrate"
        'LabelDCS2
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS2.Text = "Rate"
        Me.LabelDCS2.Name = "LabelDCS2"
        'txtQty
        Me.txtQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtQty.Name = "txtQty"
        'tlpQty
        Me.tlpQty.ColumnCount = 1
        Me.tlpQty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpQty.RowCount = 2
        Me.tlpQty.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQty.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpQty.Size = New System.Drawing.Size(60, 50)
        Me.tlpQty.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.tlpQty.Controls.Add(Me.txtQty, 0, 1)
        Me.tlpQty.Name = "tlpQty"
        'LabelDCS1
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS1.Text = "Qty"
        Me.LabelDCS1.Name = "LabelDCS1"
        'txtFree
        Me.txtFree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFree.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtFree.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFree.Name = "txtFree"
        'tlpFree
        Me.tlpFree.ColumnCount = 1
        Me.tlpFree.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFree.RowCount = 2
        Me.tlpFree.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpFree.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFree.Size = New System.Drawing.Size(55, 50)
        Me.tlpFree.Controls.Add(Me.LabelDCS24, 0, 0)
        Me.tlpFree.Controls.Add(Me.txtFree, 0, 1)
        Me.tlpFree.Name = "tlpFree"
        'LabelDCS24
        Me.LabelDCS24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS24.Text = "Free"
        Me.LabelDCS24.Name = "LabelDCS24"
        'txtRateDiscPer
        Me.txtRateDiscPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRateDiscPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtRateDiscPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRateDiscPer.Name = "txtRateDiscPer"
        'tlpRateDisc
        Me.tlpRateDisc.ColumnCount = 1
        Me.tlpRateDisc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRateDisc.RowCount = 2
        Me.tlpRateDisc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRateDisc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRateDisc.Size = New System.Drawing.Size(60, 50)
        Me.tlpRateDisc.Controls.Add(Me.LabelDCS26, 0, 0)
        Me.tlpRateDisc.Controls.Add(Me.txtRateDiscPer, 0, 1)
        Me.tlpRateDisc.Name = "tlpRateDisc"
        'LabelDCS26
        Me.LabelDCS26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS26.Text = "RateDisc%"
        Me.LabelDCS26.Name = "LabelDCS26"
        'txtItemDiscPer
        Me.txtItemDiscPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemDiscPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtItemDiscPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtItemDiscPer.Name = "txtItemDiscPer"
        'tlpItemDiscPer
        Me.tlpItemDiscPer.ColumnCount = 1
        Me.tlpItemDiscPer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemDiscPer.RowCount = 2
        Me.tlpItemDiscPer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpItemDiscPer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemDiscPer.Size = New System.Drawing.Size(55, 50)
        Me.tlpItemDiscPer.Controls.Add(Me.lblItemDiscPer, 0, 0)
        Me.tlpItemDiscPer.Controls.Add(Me.txtItemDiscPer, 0, 1)
        Me.tlpItemDiscPer.Name = "tlpItemDiscPer"
        'lblItemDiscPer
        Me.lblItemDiscPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemDiscPer.Text = "Disc %"
        Me.lblItemDiscPer.Name = "lblItemDiscPer"
        'txtItemDiscAmount
        Me.txtItemDiscAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemDiscAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtItemDiscAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtItemDiscAmount.Name = "txtItemDiscAmount"
        'tlpItemDiscAmt
        Me.tlpItemDiscAmt.ColumnCount = 1
        Me.tlpItemDiscAmt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemDiscAmt.RowCount = 2
        Me.tlpItemDiscAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpItemDiscAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemDiscAmt.Size = New System.Drawing.Size(65, 50)
        Me.tlpItemDiscAmt.Controls.Add(Me.lblItemDiscAmount, 0, 0)
        Me.tlpItemDiscAmt.Controls.Add(Me.txtItemDiscAmount, 0, 1)
        Me.tlpItemDiscAmt.Name = "tlpItemDiscAmt"
        'lblItemDiscAmount
        Me.lblItemDiscAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemDiscAmount.Text = "Disc Amt"
        Me.lblItemDiscAmount.Name = "lblItemDiscAmount"
        'tlpSrate1
        Me.tlpSrate1.ColumnCount = 2
        Me.tlpSrate1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpSrate1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate1.RowCount = 2
        Me.tlpSrate1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSrate1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate1.Size = New System.Drawing.Size(100, 50)
        Me.tlpSrate1.Controls.Add(Me.lblSRate1, 0, 0)
        Me.tlpSrate1.Controls.Add(Me.txtSrate1Per, 0, 1)
        Me.tlpSrate1.Controls.Add(Me.txtSrate1, 1, 1)
        Me.tlpSrate1.Name = "tlpSrate1"
        'lblSRate1
        Me.lblSRate1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSRate1.Text = "SRate1"
        Me.tlpSrate1.SetColumnSpan(Me.lblSRate1, 2)
        Me.lblSRate1.Name = "lblSRate1"
        'txtSrate1Per
        Me.txtSrate1Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate1Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate1Per.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate1Per.InlineText = "%"
        Me.txtSrate1Per.Name = "txtSrate1Per"
        'txtSrate1
        Me.txtSrate1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate1.Name = "txtSrate1"
        'tlpSrate2
        Me.tlpSrate2.ColumnCount = 2
        Me.tlpSrate2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpSrate2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate2.RowCount = 2
        Me.tlpSrate2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSrate2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate2.Size = New System.Drawing.Size(100, 50)
        Me.tlpSrate2.Controls.Add(Me.lblSRate2, 0, 0)
        Me.tlpSrate2.Controls.Add(Me.txtSrate2Per, 0, 1)
        Me.tlpSrate2.Controls.Add(Me.txtSrate2, 1, 1)
        Me.tlpSrate2.Name = "tlpSrate2"
        'lblSRate2
        Me.lblSRate2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSRate2.Text = "SRate2"
        Me.tlpSrate2.SetColumnSpan(Me.lblSRate2, 2)
        Me.lblSRate2.Name = "lblSRate2"
        'txtSrate2Per
        Me.txtSrate2Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate2Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate2Per.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate2Per.InlineText = "%"
        Me.txtSrate2Per.Name = "txtSrate2Per"
        'txtSrate2
        Me.txtSrate2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate2.Name = "txtSrate2"
        'tlpSrate3
        Me.tlpSrate3.ColumnCount = 2
        Me.tlpSrate3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpSrate3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate3.RowCount = 2
        Me.tlpSrate3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSrate3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate3.Size = New System.Drawing.Size(100, 50)
        Me.tlpSrate3.Controls.Add(Me.lblSRate3, 0, 0)
        Me.tlpSrate3.Controls.Add(Me.txtSrate3Per, 0, 1)
        Me.tlpSrate3.Controls.Add(Me.txtSrate3, 1, 1)
        Me.tlpSrate3.Name = "tlpSrate3"
        'lblSRate3
        Me.lblSRate3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSRate3.Text = "SRate3"
        Me.tlpSrate3.SetColumnSpan(Me.lblSRate3, 2)
        Me.lblSRate3.Name = "lblSRate3"
        'txtSrate3Per
        Me.txtSrate3Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate3Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate3Per.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate3Per.InlineText = "%"
        Me.txtSrate3Per.Name = "txtSrate3Per"
        'txtSrate3
        Me.txtSrate3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate3.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate3.Name = "txtSrate3"
        'tlpSrate4
        Me.tlpSrate4.ColumnCount = 2
        Me.tlpSrate4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpSrate4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate4.RowCount = 2
        Me.tlpSrate4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSrate4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate4.Size = New System.Drawing.Size(100, 50)
        Me.tlpSrate4.Controls.Add(Me.lblSRate4, 0, 0)
        Me.tlpSrate4.Controls.Add(Me.txtSrate4Per, 0, 1)
        Me.tlpSrate4.Controls.Add(Me.txtSrate4, 1, 1)
        Me.tlpSrate4.Name = "tlpSrate4"
        'lblSRate4
        Me.lblSRate4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSRate4.Text = "SRate4"
        Me.tlpSrate4.SetColumnSpan(Me.lblSRate4, 2)
        Me.lblSRate4.Name = "lblSRate4"
        'txtSrate4Per
        Me.txtSrate4Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate4Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate4Per.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate4Per.InlineText = "%"
        Me.txtSrate4Per.Name = "txtSrate4Per"
        'txtSrate4
        Me.txtSrate4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate4.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate4.Name = "txtSrate4"
        'tlpSrate5
        Me.tlpSrate5.ColumnCount = 2
        Me.tlpSrate5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpSrate5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate5.RowCount = 2
        Me.tlpSrate5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSrate5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate5.Size = New System.Drawing.Size(100, 50)
        Me.tlpSrate5.Controls.Add(Me.lblSRate5, 0, 0)
        Me.tlpSrate5.Controls.Add(Me.txtSrate5Per, 0, 1)
        Me.tlpSrate5.Controls.Add(Me.txtSrate5, 1, 1)
        Me.tlpSrate5.Name = "tlpSrate5"
        'lblSRate5
        Me.lblSRate5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSRate5.Text = "SRate5"
        Me.tlpSrate5.SetColumnSpan(Me.lblSRate5, 2)
        Me.lblSRate5.Name = "lblSRate5"
        'txtSrate5Per
        Me.txtSrate5Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate5Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate5Per.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate5Per.InlineText = "%"
        Me.txtSrate5Per.Name = "txtSrate5Per"
        'txtSrate5
        Me.txtSrate5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrate5.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSrate5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSrate5.Name = "txtSrate5"
        'txtTaxPer
        Me.txtTaxPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTaxPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtTaxPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTaxPer.Name = "txtTaxPer"
        'tlpTaxPer
        Me.tlpTaxPer.ColumnCount = 1
        Me.tlpTaxPer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxPer.RowCount = 2
        Me.tlpTaxPer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxPer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxPer.Size = New System.Drawing.Size(50, 50)
        Me.tlpTaxPer.Controls.Add(Me.LabelDCS27, 0, 0)
        Me.tlpTaxPer.Controls.Add(Me.txtTaxPer, 0, 1)
        Me.tlpTaxPer.Name = "tlpTaxPer"
        'LabelDCS27
        Me.LabelDCS27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS27.Text = "Tax %"
        Me.LabelDCS27.Name = "LabelDCS27"
        'cboTaxInclusive
        Me.cboTaxInclusive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTaxInclusive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxInclusive.Items.AddRange(New Object() {"Inclusive", "Exclusive"})
        Me.cboTaxInclusive.Name = "cboTaxInclusive"
        'tlpTaxInclusive
        Me.tlpTaxInclusive.ColumnCount = 1
        Me.tlpTaxInclusive.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxInclusive.RowCount = 2
        Me.tlpTaxInclusive.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxInclusive.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxInclusive.Size = New System.Drawing.Size(85, 50)
        Me.tlpTaxInclusive.Controls.Add(Me.LabelDCS28, 0, 0)
        Me.tlpTaxInclusive.Controls.Add(Me.cboTaxInclusive, 0, 1)
        Me.tlpTaxInclusive.Name = "tlpTaxInclusive"
        'LabelDCS28
        Me.LabelDCS28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS28.Text = "Rate"
        Me.LabelDCS28.Name = "LabelDCS28"
        'btnFill
        Me.btnFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFill.Text = "Add"
        Me.btnFill.Name = "btnFill"
        'TableLayoutPanelDCS21
        Me.TableLayoutPanelDCS21.ColumnCount = 1
        Me.TableLayoutPanelDCS21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS21.RowCount = 1
        Me.TableLayoutPanelDCS21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS21.Size = New System.Drawing.Size(50, 50)
        Me.TableLayoutPanelDCS21.Controls.Add(Me.btnFill, 0, 0)
        Me.TableLayoutPanelDCS21.Name = "TableLayoutPanelDCS21"
        'txtNetAmount
        Me.txtNetAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNetAmount.Text = ""
        Me.txtNetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtNetAmount.Name = "txtNetAmount"
        'TableLayoutPanelDCS30
        Me.TableLayoutPanelDCS30.ColumnCount = 1
        Me.TableLayoutPanelDCS30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS30.RowCount = 2
        Me.TableLayoutPanelDCS30.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS30.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS30.Size = New System.Drawing.Size(95, 50)
        Me.TableLayoutPanelDCS30.Controls.Add(Me.LabelDCS8, 0, 0)
        Me.TableLayoutPanelDCS30.Controls.Add(Me.txtNetAmount, 0, 1)
        Me.TableLayoutPanelDCS30.Name = "TableLayoutPanelDCS30"
        'LabelDCS8
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS8.Text = "Net Amount"
        Me.LabelDCS8.Name = "LabelDCS8"
        'lblbatchMode
        Me.lblbatchMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblbatchMode.Text = ""
        Me.lblbatchMode.Name = "lblbatchMode"
        'tlpBatchMode
        Me.tlpBatchMode.ColumnCount = 1
        Me.tlpBatchMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBatchMode.RowCount = 2
        Me.tlpBatchMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBatchMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBatchMode.Size = New System.Drawing.Size(80, 50)
        Me.tlpBatchMode.Controls.Add(Me.lblbatchMode, 0, 1)
        Me.tlpBatchMode.Name = "tlpBatchMode"
        'tlpItemGRid
        Me.tlpItemGRid.ColumnCount = 2
        Me.tlpItemGRid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemGRid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpItemGRid.RowCount = 1
        Me.tlpItemGRid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemGRid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpItemGRid.Controls.Add(Me.DGVItem, 0, 0)
        Me.tlpItemGRid.Controls.Add(Me.dgvItemMaster, 1, 0)
        Me.tlbgrid.SetRowSpan(Me.tlpItemGRid, 2)
        Me.tlpItemGRid.Name = "tlpItemGRid"
        'DGVItem
        Me.DGVItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVItem.AllowUserToAddRows = False
        Me.DGVItem.Name = "DGVItem"
        'dgvItemMaster
        Me.dgvItemMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemMaster.AllowUserToAddRows = False
        Me.dgvItemMaster.AllowUserToDeleteRows = False
        Me.dgvItemMaster.ReadOnly = True
        Me.dgvItemMaster.ColumnHeadersVisible = False
        Me.dgvItemMaster.RowHeadersVisible = False
        Me.dgvItemMaster.Name = "dgvItemMaster"
        'Description
        Me.Description.HeaderText = "Description"
        Me.Description.Name = "Description"
        'value
        Me.value.HeaderText = "value"
        Me.value.Name = "value"
        'dgvCalculation
        Me.dgvCalculation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCalculation.AllowUserToAddRows = False
        Me.dgvCalculation.AllowUserToDeleteRows = False
        Me.dgvCalculation.ReadOnly = True
        Me.dgvCalculation.ColumnHeadersVisible = False
        Me.dgvCalculation.RowHeadersVisible = False
        Me.dgvCalculation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Description, Me.value})
        Me.dgvCalculation.Name = "dgvCalculation"
        'lblBalance
        Me.lblBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBalance.Text = "0.00"
        Me.lblBalance.BackColor = System.Drawing.Color.Black
        Me.lblBalance.ForeColor = System.Drawing.Color.White
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBalance.Name = "lblBalance"
        'tlpDiscPer
        Me.tlpDiscPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDiscPer.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpDiscPer.Controls.Add(Me.tlpNarration)
        Me.tlpDiscPer.Controls.Add(Me.TableLayoutPanelDCS11)
        Me.tlpDiscPer.Controls.Add(Me.tlpDiscAmount)
        Me.tlpDiscPer.Controls.Add(Me.tlpRoundOff)
        Me.tlpDiscPer.Controls.Add(Me.tlpOtherExpense)
        Me.tlpDiscPer.Controls.Add(Me.tlpCashDiscount)
        Me.tlpDiscPer.Controls.Add(Me.btnLandingCost)
        Me.tlpDiscPer.Name = "tlpDiscPer"
        'txtNarration
        Me.txtNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNarration.Name = "txtNarration"
        'tlpNarration
        Me.tlpNarration.ColumnCount = 1
        Me.tlpNarration.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpNarration.RowCount = 2
        Me.tlpNarration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpNarration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpNarration.Size = New System.Drawing.Size(220, 46)
        Me.tlpNarration.Controls.Add(Me.lblNarration, 0, 0)
        Me.tlpNarration.Controls.Add(Me.txtNarration, 0, 1)
        Me.tlpNarration.Name = "tlpNarration"
        'lblNarration
        Me.lblNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNarration.Text = "Narration"
        Me.lblNarration.Name = "lblNarration"
        'txtDiscper
        Me.txtDiscper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscper.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtDiscper.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiscper.Name = "txtDiscper"
        'TableLayoutPanelDCS11
        Me.TableLayoutPanelDCS11.ColumnCount = 1
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS11.RowCount = 2
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS11.Size = New System.Drawing.Size(85, 46)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.lblDiscountPer, 0, 0)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.txtDiscper, 0, 1)
        Me.TableLayoutPanelDCS11.Name = "TableLayoutPanelDCS11"
        'lblDiscountPer
        Me.lblDiscountPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDiscountPer.Text = "Discount %"
        Me.lblDiscountPer.Name = "lblDiscountPer"
        'txtDiscAmount
        Me.txtDiscAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtDiscAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiscAmount.Name = "txtDiscAmount"
        'tlpDiscAmount
        Me.tlpDiscAmount.ColumnCount = 1
        Me.tlpDiscAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDiscAmount.RowCount = 2
        Me.tlpDiscAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpDiscAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDiscAmount.Size = New System.Drawing.Size(95, 46)
        Me.tlpDiscAmount.Controls.Add(Me.lblDiscountAmount, 0, 0)
        Me.tlpDiscAmount.Controls.Add(Me.txtDiscAmount, 0, 1)
        Me.tlpDiscAmount.Name = "tlpDiscAmount"
        'lblDiscountAmount
        Me.lblDiscountAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDiscountAmount.Text = "Discount Amt"
        Me.lblDiscountAmount.Name = "lblDiscountAmount"
        'txtRoundOff
        Me.txtRoundOff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRoundOff.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtRoundOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRoundOff.IsNegativeAllowed = True
        Me.txtRoundOff.Name = "txtRoundOff"
        'tlpRoundOff
        Me.tlpRoundOff.ColumnCount = 1
        Me.tlpRoundOff.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRoundOff.RowCount = 2
        Me.tlpRoundOff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpRoundOff.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRoundOff.Size = New System.Drawing.Size(85, 46)
        Me.tlpRoundOff.Controls.Add(Me.lblRoundOff, 0, 0)
        Me.tlpRoundOff.Controls.Add(Me.txtRoundOff, 0, 1)
        Me.tlpRoundOff.Name = "tlpRoundOff"
        'lblRoundOff
        Me.lblRoundOff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRoundOff.Text = "RoundOff"
        Me.lblRoundOff.Name = "lblRoundOff"
        'txtOtherExpense
        Me.txtOtherExpense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOtherExpense.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtOtherExpense.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtherExpense.Name = "txtOtherExpense"
        'tlpOtherExpense
        Me.tlpOtherExpense.ColumnCount = 1
        Me.tlpOtherExpense.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpOtherExpense.RowCount = 2
        Me.tlpOtherExpense.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpOtherExpense.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpOtherExpense.Size = New System.Drawing.Size(95, 46)
        Me.tlpOtherExpense.Controls.Add(Me.lblOtherexpense, 0, 0)
        Me.tlpOtherExpense.Controls.Add(Me.txtOtherExpense, 0, 1)
        Me.tlpOtherExpense.Name = "tlpOtherExpense"
        'lblOtherexpense
        Me.lblOtherexpense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOtherexpense.Text = "Other Expense"
        Me.lblOtherexpense.Name = "lblOtherexpense"
        'txtCashDiscount
        Me.txtCashDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCashDiscount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtCashDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCashDiscount.Name = "txtCashDiscount"
        'tlpCashDiscount
        Me.tlpCashDiscount.ColumnCount = 1
        Me.tlpCashDiscount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCashDiscount.RowCount = 2
        Me.tlpCashDiscount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpCashDiscount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCashDiscount.Size = New System.Drawing.Size(95, 46)
        Me.tlpCashDiscount.Controls.Add(Me.lblcashDiscount, 0, 0)
        Me.tlpCashDiscount.Controls.Add(Me.txtCashDiscount, 0, 1)
        Me.tlpCashDiscount.Name = "tlpCashDiscount"
        'lblcashDiscount
        Me.lblcashDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcashDiscount.Text = "Cash Discount"
        Me.lblcashDiscount.Name = "lblcashDiscount"
        'btnLandingCost
        Me.btnLandingCost.Size = New System.Drawing.Size(95, 44)
        Me.btnLandingCost.Text = "Landing Cost"
        Me.btnLandingCost.Name = "btnLandingCost"
        'FlowLayoutPanel1
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnHold)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPrint)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        'btnSave
        Me.btnSave.Size = New System.Drawing.Size(74, 44)
        Me.btnSave.Text = "Save F5"
        Me.btnSave.Name = "btnSave"
        'btnHold
        Me.btnHold.Size = New System.Drawing.Size(74, 44)
        Me.btnHold.Text = "Hold"
        Me.btnHold.Name = "btnHold"
        'btnPrint
        Me.btnPrint.Size = New System.Drawing.Size(74, 44)
        Me.btnPrint.Text = "Print F6"
        Me.btnPrint.Name = "btnPrint"
        'panelsearch
        Me.panelsearch.Location = New System.Drawing.Point(10, 220)
        Me.panelsearch.Size = New System.Drawing.Size(1070, 330)
        Me.panelsearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelsearch.Visible = False
        Me.panelsearch.Controls.Add(Me.tlpitem)
        Me.panelsearch.Name = "panelsearch"
        'tlpitem
        Me.tlpitem.ColumnCount = 8
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.RowCount = 4
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpitem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpitem.Controls.Add(Me.lblVirtuaSearch, 0, 0)
        Me.tlpitem.Controls.Add(Me.lblSelected, 1, 0)
        Me.tlpitem.Controls.Add(Me.BTNrEFRESHsUBWINDOW, 2, 0)
        Me.tlpitem.Controls.Add(Me.btnNew, 3, 0)
        Me.tlpitem.Controls.Add(Me.btnItemEdit, 4, 0)
        Me.tlpitem.Controls.Add(Me.btnView, 5, 0)
        Me.tlpitem.Controls.Add(Me.btnBatchCreate, 6, 0)
        Me.tlpitem.Controls.Add(Me.btnPrintbarCode, 7, 0)
        Me.tlpitem.Controls.Add(Me.cboSearchType, 0, 1)
        Me.tlpitem.Controls.Add(Me.dgvSubMenu, 0, 2)
        Me.tlpitem.Controls.Add(Me.Label3, 0, 3)
        Me.tlpitem.Name = "tlpitem"
        'lblVirtuaSearch
        Me.lblVirtuaSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVirtuaSearch.Text = "Virtua Search 2.0"
        Me.lblVirtuaSearch.Name = "lblVirtuaSearch"
        'lblSelected
        Me.lblSelected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSelected.Text = "[]"
        Me.lblSelected.Name = "lblSelected"
        'cboSearchType
        Me.cboSearchType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchType.Name = "cboSearchType"
        'dgvSubMenu
        Me.dgvSubMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubMenu.AllowUserToAddRows = False
        Me.dgvSubMenu.AllowUserToDeleteRows = False
        Me.dgvSubMenu.ReadOnly = True
        Me.dgvSubMenu.MultiSelect = False
        Me.dgvSubMenu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tlpitem.SetColumnSpan(Me.dgvSubMenu, 8)
        Me.dgvSubMenu.Name = "dgvSubMenu"
        'Label3
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Text = "New(F3) Edit(F4), Toggle  Search (Insert Key), Close [Escape Key]"
        Me.tlpitem.SetColumnSpan(Me.Label3, 8)
        Me.Label3.Name = "Label3"
        'BTNrEFRESHsUBWINDOW
        Me.BTNrEFRESHsUBWINDOW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTNrEFRESHsUBWINDOW.Text = "Refresh"
        Me.tlpitem.SetRowSpan(Me.BTNrEFRESHsUBWINDOW, 2)
        Me.BTNrEFRESHsUBWINDOW.Name = "BTNrEFRESHsUBWINDOW"
        'btnNew
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.Text = "New"
        Me.tlpitem.SetRowSpan(Me.btnNew, 2)
        Me.btnNew.Name = "btnNew"
        'btnItemEdit
        Me.btnItemEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItemEdit.Text = "Edit"
        Me.tlpitem.SetRowSpan(Me.btnItemEdit, 2)
        Me.btnItemEdit.Name = "btnItemEdit"
        'btnView
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnView.Text = "Analysis"
        Me.tlpitem.SetRowSpan(Me.btnView, 2)
        Me.btnView.Name = "btnView"
        'btnBatchCreate
        Me.btnBatchCreate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBatchCreate.Text = "Batch"
        Me.tlpitem.SetRowSpan(Me.btnBatchCreate, 2)
        Me.btnBatchCreate.Name = "btnBatchCreate"
        'btnPrintbarCode
        Me.btnPrintbarCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrintbarCode.Text = "Print"
        Me.tlpitem.SetRowSpan(Me.btnPrintbarCode, 2)
        Me.btnPrintbarCode.Name = "btnPrintbarCode"
        'batchDisplay
        Me.batchDisplay.ColumnCount = 1
        Me.batchDisplay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.batchDisplay.RowCount = 2
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.batchDisplay.Location = New System.Drawing.Point(50, 150)
        Me.batchDisplay.Size = New System.Drawing.Size(680, 320)
        Me.batchDisplay.Visible = False
        Me.batchDisplay.Controls.Add(Me.LabelDCS9, 0, 0)
        Me.batchDisplay.Controls.Add(Me.DGVBatch, 0, 1)
        Me.batchDisplay.Name = "batchDisplay"
        'LabelDCS9
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS9.Text = "Batches With different MRP / Expiry Found .Select Correct batch and Click Enter"
        Me.LabelDCS9.Name = "LabelDCS9"
        'DGVBatch
        Me.DGVBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVBatch.AllowUserToAddRows = False
        Me.DGVBatch.AllowUserToDeleteRows = False
        Me.DGVBatch.ReadOnly = True
        Me.DGVBatch.MultiSelect = False
        Me.DGVBatch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVBatch.Name = "DGVBatch"
        'panelPrintSettings
        Me.panelPrintSettings.Location = New System.Drawing.Point(400, 200)
        Me.panelPrintSettings.Size = New System.Drawing.Size(300, 200)
        Me.panelPrintSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelPrintSettings.Visible = False
        Me.panelPrintSettings.Controls.Add(Me.tlpPrint)
        Me.panelPrintSettings.Name = "panelPrintSettings"
        'tlpPrint
        Me.tlpPrint.ColumnCount = 2
        Me.tlpPrint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.0!))
        Me.tlpPrint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.0!))
        Me.tlpPrint.RowCount = 6
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrint.Controls.Add(Me.lblPrintSettings, 0, 0)
        Me.tlpPrint.Controls.Add(Me.LabelDCS6, 0, 1)
        Me.tlpPrint.Controls.Add(Me.cmbPrintScheme1, 0, 2)
        Me.tlpPrint.Controls.Add(Me.btnTestPrint1, 1, 2)
        Me.tlpPrint.Controls.Add(Me.LabelDCS7, 0, 3)
        Me.tlpPrint.Controls.Add(Me.cmbPrintScheme2, 0, 4)
        Me.tlpPrint.Controls.Add(Me.btnTestPrint2, 1, 4)
        Me.tlpPrint.Controls.Add(Me.btnCloseprintSettings, 1, 5)
        Me.tlpPrint.Name = "tlpPrint"
        'lblPrintSettings
        Me.lblPrintSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPrintSettings.Text = "Print Settings"
        Me.tlpPrint.SetColumnSpan(Me.lblPrintSettings, 2)
        Me.lblPrintSettings.Name = "lblPrintSettings"
        'LabelDCS6
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS6.Text = "Print Scheme 1"
        Me.LabelDCS6.Name = "LabelDCS6"
        'cmbPrintScheme1
        Me.cmbPrintScheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintScheme1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintScheme1.Name = "cmbPrintScheme1"
        'btnTestPrint1
        Me.btnTestPrint1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint1.Text = "Test Print"
        Me.btnTestPrint1.Name = "btnTestPrint1"
        'LabelDCS7
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS7.Text = "Print Scheme 2"
        Me.LabelDCS7.Name = "LabelDCS7"
        'cmbPrintScheme2
        Me.cmbPrintScheme2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintScheme2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintScheme2.Name = "cmbPrintScheme2"
        'btnTestPrint2
        Me.btnTestPrint2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint2.Text = "Test Print"
        Me.btnTestPrint2.Name = "btnTestPrint2"
        'btnCloseprintSettings
        Me.btnCloseprintSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseprintSettings.Text = "Close"
        Me.btnCloseprintSettings.Name = "btnCloseprintSettings"
        'panelHold
        Me.panelHold.Location = New System.Drawing.Point(140, 2)
        Me.panelHold.Size = New System.Drawing.Size(780, 540)
        Me.panelHold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelHold.Visible = False
        Me.panelHold.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.panelHold.Name = "panelHold"
        'TableLayoutPanelDCS1
        Me.TableLayoutPanelDCS1.ColumnCount = 5
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanelDCS1.RowCount = 7
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 61.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSearchVchtype, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSelectedVChIDS, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS6, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbVchtype, 1, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.BtnAllShow, 4, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSearchVchNo, 1, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dtpFromDate, 2, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dtptodate, 3, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.DGVBillSearch, 1, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS7, 1, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnOKHold, 3, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.BtnCloseHold, 4, 6)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        'Label2
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Text = "Advanced Features"
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.Label2, 5)
        Me.Label2.Name = "Label2"
        'lblSearchVchtype
        Me.lblSearchVchtype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSearchVchtype.Text = "VoucherType"
        Me.lblSearchVchtype.Name = "lblSearchVchtype"
        'lblSelectedVChIDS
        Me.lblSelectedVChIDS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSelectedVChIDS.Text = ""
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.lblSelectedVChIDS, 3)
        Me.lblSelectedVChIDS.Name = "lblSelectedVChIDS"
        'cmbVchtype
        Me.cmbVchtype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbVchtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVchtype.Name = "cmbVchtype"
        'BtnAllShow
        Me.BtnAllShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnAllShow.Text = "All"
        Me.BtnAllShow.Name = "BtnAllShow"
        'txtSearchVchNo
        Me.txtSearchVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchVchNo.InlineText = "Voucher No Search"
        Me.txtSearchVchNo.Name = "txtSearchVchNo"
        'dtpFromDate
        Me.dtpFromDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFromDate.CustomFormat = "dd/MMM/yyyy"
        Me.dtpFromDate.Name = "dtpFromDate"
        'dtptodate
        Me.dtptodate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtptodate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtptodate.CustomFormat = "dd/MMM/yyyy"
        Me.dtptodate.Name = "dtptodate"
        'DGVBillSearch
        Me.DGVBillSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVBillSearch.AllowUserToAddRows = False
        Me.DGVBillSearch.AllowUserToDeleteRows = False
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.DGVBillSearch, 4)
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.DGVBillSearch, 2)
        Me.DGVBillSearch.Name = "DGVBillSearch"
        'btnOKHold
        Me.btnOKHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOKHold.Text = "Convert"
        Me.btnOKHold.Name = "btnOKHold"
        'BtnCloseHold
        Me.BtnCloseHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnCloseHold.Text = "Close"
        Me.BtnCloseHold.Name = "BtnCloseHold"
        'TableLayoutPanelDCS6
        Me.TableLayoutPanelDCS6.ColumnCount = 1
        Me.TableLayoutPanelDCS6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS6.RowCount = 6
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnholdshow, 0, 0)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnCancelledShow, 0, 1)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnNotesProcessing, 0, 2)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnOrder, 0, 3)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnQuotation, 0, 4)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btntransform, 0, 5)
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.TableLayoutPanelDCS6, 5)
        Me.TableLayoutPanelDCS6.Name = "TableLayoutPanelDCS6"
        'btnholdshow
        Me.btnholdshow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnholdshow.Text = "Hold"
        Me.btnholdshow.Name = "btnholdshow"
        'btnCancelledShow
        Me.btnCancelledShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancelledShow.Text = "Cancelled"
        Me.btnCancelledShow.Name = "btnCancelledShow"
        'btnNotesProcessing
        Me.btnNotesProcessing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNotesProcessing.Text = "Note"
        Me.btnNotesProcessing.Name = "btnNotesProcessing"
        'btnOrder
        Me.btnOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOrder.Text = "Order"
        Me.btnOrder.Name = "btnOrder"
        'btnQuotation
        Me.btnQuotation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnQuotation.Text = "Quotation"
        Me.btnQuotation.Name = "btnQuotation"
        'btntransform
        Me.btntransform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btntransform.Text = "Transform"
        Me.btntransform.Name = "btntransform"
        'TableLayoutPanelDCS7
        Me.TableLayoutPanelDCS7.ColumnCount = 2
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS7.RowCount = 1
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtDeliveryNoteDetails, 0, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtOrderDetails, 1, 0)
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanelDCS7, 2)
        Me.TableLayoutPanelDCS7.Name = "TableLayoutPanelDCS7"
        'txtDeliveryNoteDetails
        Me.txtDeliveryNoteDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDeliveryNoteDetails.InlineText = "Delivery Note details"
        Me.txtDeliveryNoteDetails.Name = "txtDeliveryNoteDetails"
        'txtOrderDetails
        Me.txtOrderDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOrderDetails.InlineText = "Order or Quotation Details"
        Me.txtOrderDetails.Name = "txtOrderDetails"
        'panelAccounts
        Me.panelAccounts.ColumnCount = 2
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.RowCount = 2
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelAccounts.Location = New System.Drawing.Point(300, 120)
        Me.panelAccounts.Size = New System.Drawing.Size(500, 280)
        Me.panelAccounts.Visible = False
        Me.panelAccounts.Controls.Add(Me.btnAccounts, 0, 0)
        Me.panelAccounts.Controls.Add(Me.dgvAccounts, 0, 1)
        Me.panelAccounts.Name = "panelAccounts"
        'btnAccounts
        Me.btnAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAccounts.Text = "Post Accounts"
        Me.btnAccounts.Name = "btnAccounts"
        'DESC
        Me.DESC.HeaderText = "DESC"
        Me.DESC.Name = "Desc"
        'TaxPer
        Me.TaxPer.HeaderText = "TaxPer"
        Me.TaxPer.Name = "TaxPer"
        'Amount
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        'DrLID
        Me.DrLID.HeaderText = "DRLID"
        Me.DrLID.Name = "DRLID"
        'DrLedger
        Me.DrLedger.HeaderText = "DrLedger"
        Me.DrLedger.Name = "DrLedger"
        'CrLID
        Me.CrLID.HeaderText = "CrLID"
        Me.CrLID.Name = "CrLID"
        'CrLedger
        Me.CrLedger.HeaderText = "CrLedger"
        Me.CrLedger.Name = "CrLedger"
        'dgvAccounts
        Me.dgvAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAccounts.AllowUserToAddRows = False
        Me.dgvAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DESC, Me.TaxPer, Me.Amount, Me.DrLID, Me.DrLedger, Me.CrLID, Me.CrLedger})
        Me.panelAccounts.SetColumnSpan(Me.dgvAccounts, 2)
        Me.dgvAccounts.Name = "dgvAccounts"
        'panelProfit
        Me.panelProfit.Location = New System.Drawing.Point(80, 220)
        Me.panelProfit.Size = New System.Drawing.Size(580, 230)
        Me.panelProfit.Visible = False
        Me.panelProfit.Controls.Add(Me.TableLayoutPanelDCS9)
        Me.panelProfit.Name = "panelProfit"
        'TableLayoutPanelDCS9
        Me.TableLayoutPanelDCS9.ColumnCount = 2
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS9.RowCount = 2
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS9.Controls.Add(Me.lblItemratesCaption, 0, 0)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.btnCloseprofitPanel, 1, 0)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.tabRates, 0, 1)
        Me.TableLayoutPanelDCS9.Name = "TableLayoutPanelDCS9"
        'lblItemratesCaption
        Me.lblItemratesCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemratesCaption.Text = "Profit Menu [F11]"
        Me.lblItemratesCaption.Name = "lblItemratesCaption"
        'btnCloseprofitPanel
        Me.btnCloseprofitPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseprofitPanel.Text = "X"
        Me.btnCloseprofitPanel.Name = "btnCloseprofitPanel"
        'tabRates
        Me.tabRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabRates.Controls.Add(Me.Profit)
        Me.tabRates.Controls.Add(Me.Rates)
        Me.tabRates.Controls.Add(Me.BillProfit)
        Me.TableLayoutPanelDCS9.SetColumnSpan(Me.tabRates, 2)
        Me.tabRates.Name = "tabRates"
        'Profit
        Me.Profit.Text = "Item Profit [F11]"
        Me.Profit.Controls.Add(Me.tlpItemProfit)
        Me.Profit.Name = "Profit"
        'Rates
        Me.Rates.Text = "Rate History [F11]"
        Me.Rates.Controls.Add(Me.tplRates)
        Me.Rates.Name = "Rates"
        'BillProfit
        Me.BillProfit.Text = "Overall Bill Profit [F11]"
        Me.BillProfit.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.BillProfit.Name = "BillProfit"
        'tlpItemProfit
        Me.tlpItemProfit.ColumnCount = 4
        Me.tlpItemProfit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpItemProfit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpItemProfit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpItemProfit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpItemProfit.RowCount = 5
        Me.tlpItemProfit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpItemProfit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpItemProfit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpItemProfit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpItemProfit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemProfit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS4, 0, 0)
        Me.tlpItemProfit.Controls.Add(Me.txtItemCostValue, 0, 1)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS10, 1, 0)
        Me.tlpItemProfit.Controls.Add(Me.txtItemSaleValue, 1, 1)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS11, 2, 0)
        Me.tlpItemProfit.Controls.Add(Me.txtprofitAmount, 2, 1)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS12, 3, 0)
        Me.tlpItemProfit.Controls.Add(Me.txtprofitPercentage, 3, 1)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS33, 0, 2)
        Me.tlpItemProfit.Controls.Add(Me.txtItemCostValueWithTax, 0, 3)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS35, 1, 2)
        Me.tlpItemProfit.Controls.Add(Me.txtItemSaleValueWithTax, 1, 3)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS37, 2, 2)
        Me.tlpItemProfit.Controls.Add(Me.txtprofitAmountWithTax, 2, 3)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS36, 3, 2)
        Me.tlpItemProfit.Controls.Add(Me.txtprofitPercentageWithtax, 3, 3)
        Me.tlpItemProfit.Name = "tlpItemProfit"
        'LabelDCS4
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS4.Text = "Purchase Value (Without Tax)"
        Me.LabelDCS4.Name = "LabelDCS4"
        'txtItemCostValue
        Me.txtItemCostValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemCostValue.Text = "00"
        Me.txtItemCostValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtItemCostValue.Name = "txtItemCostValue"
        'LabelDCS10
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS10.Text = "Sale Value (Without Tax)"
        Me.LabelDCS10.Name = "LabelDCS10"
        'txtItemSaleValue
        Me.txtItemSaleValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemSaleValue.Text = "00"
        Me.txtItemSaleValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtItemSaleValue.Name = "txtItemSaleValue"
        'LabelDCS11
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS11.Text = "Profit Amount"
        Me.LabelDCS11.Name = "LabelDCS11"
        'txtprofitAmount
        Me.txtprofitAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprofitAmount.Text = "00"
        Me.txtprofitAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtprofitAmount.Name = "txtprofitAmount"
        'LabelDCS12
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS12.Text = "Profit Percentage"
        Me.LabelDCS12.Name = "LabelDCS12"
        'txtprofitPercentage
        Me.txtprofitPercentage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprofitPercentage.Text = "00"
        Me.txtprofitPercentage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtprofitPercentage.Name = "txtprofitPercentage"
        'LabelDCS33
        Me.LabelDCS33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS33.Text = "Purchase Value (With Tax)"
        Me.LabelDCS33.Name = "LabelDCS33"
        'txtItemCostValueWithTax
        Me.txtItemCostValueWithTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemCostValueWithTax.Text = "00"
        Me.txtItemCostValueWithTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtItemCostValueWithTax.Name = "txtItemCostValueWithTax"
        'LabelDCS35
        Me.LabelDCS35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS35.Text = "Sale Value (With Tax)"
        Me.LabelDCS35.Name = "LabelDCS35"
        'txtItemSaleValueWithTax
        Me.txtItemSaleValueWithTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemSaleValueWithTax.Text = "00"
        Me.txtItemSaleValueWithTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtItemSaleValueWithTax.Name = "txtItemSaleValueWithTax"
        'LabelDCS37
        Me.LabelDCS37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS37.Text = "Profit Amount (With Tax)"
        Me.LabelDCS37.Name = "LabelDCS37"
        'txtprofitAmountWithTax
        Me.txtprofitAmountWithTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprofitAmountWithTax.Text = "00"
        Me.txtprofitAmountWithTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtprofitAmountWithTax.Name = "txtprofitAmountWithTax"
        'LabelDCS36
        Me.LabelDCS36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS36.Text = "Profit Percentage (With Tax)"
        Me.LabelDCS36.Name = "LabelDCS36"
        'txtprofitPercentageWithtax
        Me.txtprofitPercentageWithtax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprofitPercentageWithtax.Text = "00"
        Me.txtprofitPercentageWithtax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtprofitPercentageWithtax.Name = "txtprofitPercentageWithtax"
        'tplRates
        Me.tplRates.ColumnCount = 1
        Me.tplRates.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tplRates.RowCount = 2
        Me.tplRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tplRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tplRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tplRates.Controls.Add(Me.LabelDCS18, 0, 0)
        Me.tplRates.Controls.Add(Me.dgvPreviousRates, 0, 1)
        Me.tplRates.Name = "tplRates"
        'LabelDCS18
        Me.LabelDCS18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS18.Text = "Previous Item Rates"
        Me.LabelDCS18.Name = "LabelDCS18"
        'dgvPreviousRates
        Me.dgvPreviousRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPreviousRates.AllowUserToAddRows = False
        Me.dgvPreviousRates.ReadOnly = True
        Me.dgvPreviousRates.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPreviousRates.Name = "dgvPreviousRates"
        'TableLayoutPanelDCS2
        Me.TableLayoutPanelDCS2.ColumnCount = 1
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.RowCount = 2
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS17, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.dgvBillProfit, 0, 1)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        'LabelDCS17
        Me.LabelDCS17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS17.Text = "Bill Profit"
        Me.LabelDCS17.Name = "LabelDCS17"
        'Particulats
        Me.Particulats.HeaderText = "Particulars"
        Me.Particulats.Name = "Particulats"
        Me.Particulats.ReadOnly = True
        'Values
        Me.Values.HeaderText = "Values"
        Me.Values.Name = "Values"
        Me.Values.ReadOnly = True
        'dgvBillProfit
        Me.dgvBillProfit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBillProfit.AllowUserToAddRows = False
        Me.dgvBillProfit.ReadOnly = True
        Me.dgvBillProfit.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvBillProfit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Particulats, Me.Values})
        Me.dgvBillProfit.Name = "dgvBillProfit"
        'PanelExtraDetails
        Me.PanelExtraDetails.Location = New System.Drawing.Point(280, 120)
        Me.PanelExtraDetails.Size = New System.Drawing.Size(540, 400)
        Me.PanelExtraDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelExtraDetails.Visible = False
        Me.PanelExtraDetails.Controls.Add(Me.TableLayoutPanelDCS8)
        Me.PanelExtraDetails.Name = "PanelExtraDetails"
        'TableLayoutPanelDCS8
        Me.TableLayoutPanelDCS8.ColumnCount = 2
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS8.RowCount = 8
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS16, 0, 0)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS13, 0, 1)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtDespatchDetail, 0, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS14, 0, 3)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtDeliveryDetail, 0, 4)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS15, 0, 5)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtTermsofDelivery, 0, 6)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnCloseExtraBillDetails, 1, 7)
        Me.TableLayoutPanelDCS8.Name = "TableLayoutPanelDCS8"
        'LabelDCS16
        Me.LabelDCS16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS16.Text = "Extra Bill Details"
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS16, 2)
        Me.LabelDCS16.Name = "LabelDCS16"
        'LabelDCS13
        Me.LabelDCS13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS13.Text = "Despatch Detail"
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS13, 2)
        Me.LabelDCS13.Name = "LabelDCS13"
        'txtDespatchDetail
        Me.txtDespatchDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDespatchDetail.Multiline = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtDespatchDetail, 2)
        Me.txtDespatchDetail.Name = "txtDespatchDetail"
        'LabelDCS14
        Me.LabelDCS14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS14.Text = "Delivery Detail"
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS14, 2)
        Me.LabelDCS14.Name = "LabelDCS14"
        'txtDeliveryDetail
        Me.txtDeliveryDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDeliveryDetail.Multiline = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtDeliveryDetail, 2)
        Me.txtDeliveryDetail.Name = "txtDeliveryDetail"
        'LabelDCS15
        Me.LabelDCS15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS15.Text = "Terms Of Delivery"
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS15, 2)
        Me.LabelDCS15.Name = "LabelDCS15"
        'txtTermsofDelivery
        Me.txtTermsofDelivery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTermsofDelivery.Multiline = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtTermsofDelivery, 2)
        Me.txtTermsofDelivery.Name = "txtTermsofDelivery"
        'btnCloseExtraBillDetails
        Me.btnCloseExtraBillDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseExtraBillDetails.Text = "Close"
        Me.btnCloseExtraBillDetails.Name = "btnCloseExtraBillDetails"
        'panelExtraCharges
        Me.panelExtraCharges.Location = New System.Drawing.Point(200, 180)
        Me.panelExtraCharges.Size = New System.Drawing.Size(700, 260)
        Me.panelExtraCharges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelExtraCharges.Visible = False
        Me.panelExtraCharges.Controls.Add(Me.TableLayoutPanelDCS4)
        Me.panelExtraCharges.Name = "panelExtraCharges"
        'TableLayoutPanelDCS4
        Me.TableLayoutPanelDCS4.ColumnCount = 5
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS4.RowCount = 4
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblEcCharges, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.dgvExtraCharges, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS29, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtECtaxable, 0, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS30, 1, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtECtax, 1, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS31, 2, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtECtotal, 2, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS32, 3, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtCostAllocation, 3, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.Button1, 4, 2)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        'lblEcCharges
        Me.lblEcCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEcCharges.Text = "Extra Charges"
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.lblEcCharges, 5)
        Me.lblEcCharges.Name = "lblEcCharges"
        'dgvExtraCharges
        Me.dgvExtraCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExtraCharges.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.dgvExtraCharges, 5)
        Me.dgvExtraCharges.Name = "dgvExtraCharges"
        'LabelDCS29
        Me.LabelDCS29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS29.Text = "Taxable Amount"
        Me.LabelDCS29.Name = "LabelDCS29"
        'txtECtaxable
        Me.txtECtaxable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtECtaxable.Text = "0"
        Me.txtECtaxable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtECtaxable.Name = "txtECtaxable"
        'LabelDCS30
        Me.LabelDCS30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS30.Text = "Tax Amount"
        Me.LabelDCS30.Name = "LabelDCS30"
        'txtECtax
        Me.txtECtax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtECtax.Text = "0"
        Me.txtECtax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtECtax.Name = "txtECtax"
        'LabelDCS31
        Me.LabelDCS31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS31.Text = "Total"
        Me.LabelDCS31.Name = "LabelDCS31"
        'txtECtotal
        Me.txtECtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtECtotal.Text = "0"
        Me.txtECtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtECtotal.Name = "txtECtotal"
        'LabelDCS32
        Me.LabelDCS32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS32.Text = "Cost Allocation"
        Me.LabelDCS32.Name = "LabelDCS32"
        'txtCostAllocation
        Me.txtCostAllocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCostAllocation.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtCostAllocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostAllocation.Name = "txtCostAllocation"
        'Button1
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Text = "Apply"
        Me.TableLayoutPanelDCS4.SetRowSpan(Me.Button1, 2)
        Me.Button1.Name = "Button1"
        'PanelRateCalc
        Me.PanelRateCalc.ColumnCount = 2
        Me.PanelRateCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.PanelRateCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.PanelRateCalc.RowCount = 3
        Me.PanelRateCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.PanelRateCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.PanelRateCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.PanelRateCalc.Location = New System.Drawing.Point(400, 220)
        Me.PanelRateCalc.Size = New System.Drawing.Size(300, 100)
        Me.PanelRateCalc.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single
        Me.PanelRateCalc.Visible = False
        Me.PanelRateCalc.Controls.Add(Me.LabelDCS34, 0, 0)
        Me.PanelRateCalc.Controls.Add(Me.txtPvalueOfbox, 1, 0)
        Me.PanelRateCalc.Controls.Add(Me.LabelDCS38, 0, 1)
        Me.PanelRateCalc.Controls.Add(Me.txtSaleableQty, 1, 1)
        Me.PanelRateCalc.Controls.Add(Me.Label4, 0, 2)
        Me.PanelRateCalc.Controls.Add(Me.txtMyRate, 1, 2)
        Me.PanelRateCalc.Name = "PanelRateCalc"
        'LabelDCS34
        Me.LabelDCS34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS34.Text = "Purchase Value Of Box"
        Me.LabelDCS34.Name = "LabelDCS34"
        'txtPvalueOfbox
        Me.txtPvalueOfbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPvalueOfbox.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtPvalueOfbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPvalueOfbox.Name = "txtPvalueOfbox"
        'LabelDCS38
        Me.LabelDCS38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS38.Text = "Saleable Qty"
        Me.LabelDCS38.Name = "LabelDCS38"
        'txtSaleableQty
        Me.txtSaleableQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSaleableQty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtSaleableQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSaleableQty.Name = "txtSaleableQty"
        'Label4
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Text = "Rate [Enter]"
        Me.Label4.Name = "Label4"
        'txtMyRate
        Me.txtMyRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMyRate.Text = "0"
        Me.txtMyRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtMyRate.Name = "txtMyRate"
        'Qty
        Me.Qty.HeaderText = "Qty"
        Me.Qty.Name = "Qty"
        '
        'frmInwardtransaction
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1100, 640)
        Me.Controls.Add(Me.windowFrame)
        Me.Controls.Add(Me.panelsearch)
        Me.Controls.Add(Me.batchDisplay)
        Me.Controls.Add(Me.panelPrintSettings)
        Me.Controls.Add(Me.panelHold)
        Me.Controls.Add(Me.panelAccounts)
        Me.Controls.Add(Me.panelProfit)
        Me.Controls.Add(Me.PanelExtraDetails)
        Me.Controls.Add(Me.panelExtraCharges)
        Me.Controls.Add(Me.PanelRateCalc)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmInwardtransaction"
        Me.Text = "Purchase"
        Me.ResumeLayout(False)

    End Sub
End Class
