Partial Class frmRepacking
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tlpmaintable = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tabItems = New System.Windows.Forms.TabControl()
        Me.tpgFinishedProduct = New System.Windows.Forms.TabPage()
        Me.tlbgrid = New DCSCustomControls.TableLayoutPanelDCS()
        Me.DGVItem = New System.Windows.Forms.DataGridView()
        Me.txtItemName = New DCSCustomControls.LabelDCS()
        Me.btnFill = New System.Windows.Forms.Button()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.dgvItemMaster = New System.Windows.Forms.DataGridView()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.txtNetAmount = New DCSCustomControls.LabelDCS()
        Me.txtrate = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.txtQty = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.lblQoh = New DCSCustomControls.LabelDCS()
        Me.txtSerialNo = New DCSCustomControls.TextBoxDCS()
        Me.txtTaxPer = New DCSCustomControls.TextBoxDCS()
        Me.tpgRawMaterials = New System.Windows.Forms.TabPage()
        Me.tlbRawMaterials = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvItemRaw = New System.Windows.Forms.DataGridView()
        Me.txtItemNameRaw = New DCSCustomControls.LabelDCS()
        Me.btnFillRaw = New System.Windows.Forms.Button()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.txtSearchRaw = New System.Windows.Forms.TextBox()
        Me.dgvItemMasterRaw = New System.Windows.Forms.DataGridView()
        Me.LabelDCS17 = New DCSCustomControls.LabelDCS()
        Me.txtNetAmountRaw = New DCSCustomControls.LabelDCS()
        Me.txtRateRaw = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS21 = New DCSCustomControls.LabelDCS()
        Me.txtQtyRaw = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS22 = New DCSCustomControls.LabelDCS()
        Me.lblQOHRaw = New DCSCustomControls.LabelDCS()
        Me.txtSerialNoRaw = New DCSCustomControls.TextBoxDCS()
        Me.txtTaxPerRaw = New DCSCustomControls.TextBoxDCS()
        Me.tpgScrap = New System.Windows.Forms.TabPage()
        Me.tlbScrap = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvItemScrap = New System.Windows.Forms.DataGridView()
        Me.txtItemNameScrap = New DCSCustomControls.LabelDCS()
        Me.btnFillScrap = New System.Windows.Forms.Button()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.txtSearchScrap = New System.Windows.Forms.TextBox()
        Me.dgvItemMasterScrap = New System.Windows.Forms.DataGridView()
        Me.LabelDCS12 = New DCSCustomControls.LabelDCS()
        Me.txtNetAmountScrap = New DCSCustomControls.LabelDCS()
        Me.txtRateScrap = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS16 = New DCSCustomControls.LabelDCS()
        Me.txtQtyScrap = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS18 = New DCSCustomControls.LabelDCS()
        Me.lblQOHScrap = New DCSCustomControls.LabelDCS()
        Me.txtSerialNoScrap = New DCSCustomControls.TextBoxDCS()
        Me.txtTaxPerScrap = New DCSCustomControls.TextBoxDCS()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.tlpDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtVchNo = New DCSCustomControls.TextBoxDCS()
        Me.Label9 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanel2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnVersion = New System.Windows.Forms.Button()
        Me.btnsettings = New System.Windows.Forms.Button()
        Me.Label10 = New DCSCustomControls.LabelDCS()
        Me.dtpVchDate = New DCSCustomControls.DateTimePickerDCS()
        Me.txtvchnoPrefix = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.txtRefNo = New DCSCustomControls.TextBoxDCS()
        Me.dtpVchTime = New DCSCustomControls.DateTimePickerDCS()
        Me.Label11 = New DCSCustomControls.LabelDCS()
        Me.Label13 = New DCSCustomControls.LabelDCS()
        Me.cmbStaff = New DCSCustomControls.ComboBoxDCS()
        Me.tlpAmount = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvCalculation = New System.Windows.Forms.DataGridView()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblBalance = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tlpPhysicalStock = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbRack = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.btngrid = New System.Windows.Forms.Button()
        Me.cmbFillType = New DCSCustomControls.ComboBoxDCS()
        Me.cmbCategory = New DCSCustomControls.ComboBoxDCS()
        Me.lblCategory = New DCSCustomControls.LabelDCS()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.btnFillItems = New System.Windows.Forms.Button()
        Me.LabelDCS13 = New DCSCustomControls.LabelDCS()
        Me.cmbTaxMode = New DCSCustomControls.ComboBoxDCS()
        Me.lblTaxmode = New DCSCustomControls.LabelDCS()
        Me.cmbCostCentre = New DCSCustomControls.ComboBoxDCS()
        Me.lblCostcentre = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS8 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblNarration = New DCSCustomControls.LabelDCS()
        Me.txtNarration = New DCSCustomControls.TextBoxDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnHold = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.panelsearch = New System.Windows.Forms.Panel()
        Me.tlpitem = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label3 = New DCSCustomControls.LabelDCS()
        Me.dgvSubMenu = New System.Windows.Forms.DataGridView()
        Me.btnBatchCreate = New System.Windows.Forms.Button()
        Me.btnItemEdit = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnView = New System.Windows.Forms.Button()
        Me.lblSelected = New DCSCustomControls.LabelDCS()
        Me.cboSearchType = New DCSCustomControls.ComboBoxDCS()
        Me.BTNrEFRESHsUBWINDOW = New System.Windows.Forms.Button()
        Me.btnPrintbarCode = New System.Windows.Forms.Button()
        Me.lblVirtuaSearch = New System.Windows.Forms.Label()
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
        Me.batchDisplay = New DCSCustomControls.TableLayoutPanelDCS()
        Me.DGVBatch = New System.Windows.Forms.DataGridView()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.panelHold = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSearchVchtype = New DCSCustomControls.LabelDCS()
        Me.cmbVchtype = New DCSCustomControls.ComboBoxDCS()
        Me.BtnAllShow = New System.Windows.Forms.RadioButton()
        Me.DGVBillSearch = New System.Windows.Forms.DataGridView()
        Me.btnOKHold = New System.Windows.Forms.Button()
        Me.BtnCloseHold = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS6 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btntransform = New System.Windows.Forms.RadioButton()
        Me.btnCancelledShow = New System.Windows.Forms.RadioButton()
        Me.btnholdshow = New System.Windows.Forms.RadioButton()
        Me.txtSearchVchNo = New DCSCustomControls.TextBoxDCS()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvAccounts = New System.Windows.Forms.DataGridView()
        Me.DESC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxPer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrLID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrLedger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CrLID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CrLedger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAccounts = New System.Windows.Forms.Button()
        Me.panelAccounts = New DCSCustomControls.TableLayoutPanelDCS()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tlpmaintable.SuspendLayout()
        Me.tabItems.SuspendLayout()
        Me.tpgFinishedProduct.SuspendLayout()
        Me.tlbgrid.SuspendLayout()
        CType(Me.DGVItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgRawMaterials.SuspendLayout()
        Me.tlbRawMaterials.SuspendLayout()
        CType(Me.dgvItemRaw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemMasterRaw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgScrap.SuspendLayout()
        Me.tlbScrap.SuspendLayout()
        CType(Me.dgvItemScrap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemMasterScrap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpDCS2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tlpAmount.SuspendLayout()
        CType(Me.dgvCalculation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS5.SuspendLayout()
        Me.tlpPhysicalStock.SuspendLayout()
        Me.TableLayoutPanelDCS8.SuspendLayout()
        Me.panelsearch.SuspendLayout()
        Me.tlpitem.SuspendLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPrintSettings.SuspendLayout()
        Me.tlpPrint.SuspendLayout()
        Me.batchDisplay.SuspendLayout()
        CType(Me.DGVBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelHold.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        CType(Me.DGVBillSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS6.SuspendLayout()
        CType(Me.dgvAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAccounts.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpmaintable
        '
        Me.tlpmaintable.ColumnCount = 3
        Me.tlpmaintable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 81.71642!))
        Me.tlpmaintable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.28358!))
        Me.tlpmaintable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 292.0!))
        Me.tlpmaintable.Controls.Add(Me.tabItems, 0, 1)
        Me.tlpmaintable.Controls.Add(Me.tlpDCS2, 1, 0)
        Me.tlpmaintable.Controls.Add(Me.tlpAmount, 2, 1)
        Me.tlpmaintable.Controls.Add(Me.TableLayoutPanelDCS5, 0, 0)
        Me.tlpmaintable.Controls.Add(Me.TableLayoutPanelDCS8, 0, 2)
        Me.tlpmaintable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpmaintable.Location = New System.Drawing.Point(0, 0)
        Me.tlpmaintable.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpmaintable.Name = "tlpmaintable"
        Me.tlpmaintable.RowCount = 4
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.93763!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 77.06238!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpmaintable.Size = New System.Drawing.Size(1030, 603)
        Me.tlpmaintable.TabIndex = 1
        '
        'tabItems
        '
        Me.tlpmaintable.SetColumnSpan(Me.tabItems, 2)
        Me.tabItems.Controls.Add(Me.tpgFinishedProduct)
        Me.tabItems.Controls.Add(Me.tpgRawMaterials)
        Me.tabItems.Controls.Add(Me.tpgScrap)
        Me.tabItems.Controls.Add(Me.TabPage3)
        Me.tabItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabItems.Location = New System.Drawing.Point(3, 117)
        Me.tabItems.Name = "tabItems"
        Me.tabItems.SelectedIndex = 0
        Me.tabItems.Size = New System.Drawing.Size(731, 377)
        Me.tabItems.TabIndex = 72
        '
        'tpgFinishedProduct
        '
        Me.tpgFinishedProduct.Controls.Add(Me.tlbgrid)
        Me.tpgFinishedProduct.Location = New System.Drawing.Point(4, 26)
        Me.tpgFinishedProduct.Name = "tpgFinishedProduct"
        Me.tpgFinishedProduct.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgFinishedProduct.Size = New System.Drawing.Size(723, 347)
        Me.tpgFinishedProduct.TabIndex = 0
        Me.tpgFinishedProduct.Text = "Finished Products"
        Me.tpgFinishedProduct.UseVisualStyleBackColor = True
        '
        'tlbgrid
        '
        Me.tlbgrid.ColumnCount = 9
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.tlbgrid.Controls.Add(Me.DGVItem, 6, 2)
        Me.tlbgrid.Controls.Add(Me.txtItemName, 0, 2)
        Me.tlbgrid.Controls.Add(Me.btnFill, 8, 1)
        Me.tlbgrid.Controls.Add(Me.LabelDCS8, 6, 0)
        Me.tlbgrid.Controls.Add(Me.txtSearch, 0, 1)
        Me.tlbgrid.Controls.Add(Me.dgvItemMaster, 6, 3)
        Me.tlbgrid.Controls.Add(Me.LabelDCS3, 0, 0)
        Me.tlbgrid.Controls.Add(Me.txtNetAmount, 6, 1)
        Me.tlbgrid.Controls.Add(Me.txtrate, 3, 1)
        Me.tlbgrid.Controls.Add(Me.LabelDCS2, 3, 0)
        Me.tlbgrid.Controls.Add(Me.txtQty, 2, 1)
        Me.tlbgrid.Controls.Add(Me.LabelDCS1, 2, 0)
        Me.tlbgrid.Controls.Add(Me.lblQoh, 1, 1)
        Me.tlbgrid.Controls.Add(Me.txtSerialNo, 5, 1)
        Me.tlbgrid.Controls.Add(Me.txtTaxPer, 4, 1)
        Me.tlbgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlbgrid.Location = New System.Drawing.Point(3, 3)
        Me.tlbgrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlbgrid.Name = "tlbgrid"
        Me.tlbgrid.RowCount = 4
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.990845!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.797654!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.158358!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 79.47214!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlbgrid.Size = New System.Drawing.Size(717, 341)
        Me.tlbgrid.TabIndex = 72
        '
        'DGVItem
        '
        Me.DGVItem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DGVItem.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlbgrid.SetColumnSpan(Me.DGVItem, 6)
        Me.DGVItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DGVItem.Location = New System.Drawing.Point(3, 72)
        Me.DGVItem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGVItem.Name = "DGVItem"
        Me.DGVItem.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.DGVItem.ShowEditingIcon = False
        Me.DGVItem.Size = New System.Drawing.Size(576, 265)
        Me.DGVItem.TabIndex = 51
        Me.DGVItem.TabStop = False
        '
        'txtItemName
        '
        Me.txtItemName.AutoSize = True
        Me.txtItemName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemName.DisableRightButtonSwap = False
        Me.txtItemName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtItemName.Location = New System.Drawing.Point(3, 49)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.SecondaryText = Nothing
        Me.txtItemName.Size = New System.Drawing.Size(208, 19)
        Me.txtItemName.TabIndex = 20
        '
        'btnFill
        '
        Me.btnFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFill.Image = My.Resources.Resources.add
        Me.btnFill.Location = New System.Drawing.Point(676, 20)
        Me.btnFill.Name = "btnFill"
        Me.tlbgrid.SetRowSpan(Me.btnFill, 2)
        Me.btnFill.Size = New System.Drawing.Size(38, 45)
        Me.btnFill.TabIndex = 34
        Me.btnFill.UseVisualStyleBackColor = True
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS8.Location = New System.Drawing.Point(585, 0)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(85, 17)
        Me.LabelDCS8.TabIndex = 69
        Me.LabelDCS8.Text = "Net Amount"
        Me.LabelDCS8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtSearch
        '
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.Location = New System.Drawing.Point(3, 20)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(208, 25)
        Me.txtSearch.TabIndex = 24
        '
        'dgvItemMaster
        '
        Me.dgvItemMaster.AllowUserToAddRows = False
        Me.dgvItemMaster.AllowUserToDeleteRows = False
        Me.dgvItemMaster.AllowUserToOrderColumns = True
        Me.dgvItemMaster.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlbgrid.SetColumnSpan(Me.dgvItemMaster, 3)
        Me.dgvItemMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemMaster.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvItemMaster.Location = New System.Drawing.Point(585, 71)
        Me.dgvItemMaster.Name = "dgvItemMaster"
        Me.dgvItemMaster.Size = New System.Drawing.Size(129, 267)
        Me.dgvItemMaster.TabIndex = 93
        Me.dgvItemMaster.TabStop = False
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(208, 17)
        Me.LabelDCS3.TabIndex = 23
        Me.LabelDCS3.Text = "Item Search [F9]"
        '
        'txtNetAmount
        '
        Me.txtNetAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetAmount.DisableRightButtonSwap = False
        Me.txtNetAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNetAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtNetAmount.Location = New System.Drawing.Point(585, 17)
        Me.txtNetAmount.Name = "txtNetAmount"
        Me.txtNetAmount.SecondaryText = Nothing
        Me.txtNetAmount.Size = New System.Drawing.Size(85, 30)
        Me.txtNetAmount.TabIndex = 30
        Me.txtNetAmount.Text = "NetAmount"
        '
        'txtrate
        '
        Me.txtrate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtrate.DecimalPlaces = 0
        Me.txtrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrate.FocusBackColor = System.Drawing.Color.White
        Me.txtrate.FocusForeColor = System.Drawing.Color.Black
        Me.txtrate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtrate.ForeColor = System.Drawing.Color.Silver
        Me.txtrate.InlineText = Nothing
        Me.txtrate.IsNegativeAllowed = False
        Me.txtrate.Location = New System.Drawing.Point(337, 20)
        Me.txtrate.MaxLines = 0R
        Me.txtrate.MaxValue = 0R
        Me.txtrate.MinValue = 0R
        Me.txtrate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.ShowSearchButton = False
        Me.txtrate.Size = New System.Drawing.Size(74, 25)
        Me.txtrate.SuppressNavigation = True
        Me.txtrate.TabIndex = 28
        Me.txtrate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS2.Location = New System.Drawing.Point(337, 0)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(74, 17)
        Me.LabelDCS2.TabIndex = 51
        Me.LabelDCS2.Text = "Rate"
        Me.LabelDCS2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtQty
        '
        Me.txtQty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NumberWithNegative
        Me.txtQty.DecimalPlaces = 3
        Me.txtQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQty.FocusBackColor = System.Drawing.Color.White
        Me.txtQty.FocusForeColor = System.Drawing.Color.Black
        Me.txtQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtQty.ForeColor = System.Drawing.Color.Silver
        Me.txtQty.InlineText = "Qty"
        Me.txtQty.IsNegativeAllowed = False
        Me.txtQty.Location = New System.Drawing.Point(257, 20)
        Me.txtQty.MaxLength = 15
        Me.txtQty.MaxLines = 0R
        Me.txtQty.MaxValue = 0R
        Me.txtQty.MinValue = 0R
        Me.txtQty.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.ShowSearchButton = False
        Me.txtQty.Size = New System.Drawing.Size(74, 25)
        Me.txtQty.SuppressNavigation = False
        Me.txtQty.TabIndex = 26
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQty.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS1.Location = New System.Drawing.Point(257, 0)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(74, 17)
        Me.LabelDCS1.TabIndex = 25
        Me.LabelDCS1.Text = "Quantity"
        Me.LabelDCS1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblQoh
        '
        Me.lblQoh.AutoSize = True
        Me.lblQoh.DisableRightButtonSwap = False
        Me.lblQoh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQoh.Location = New System.Drawing.Point(217, 17)
        Me.lblQoh.Name = "lblQoh"
        Me.lblQoh.SecondaryText = Nothing
        Me.lblQoh.Size = New System.Drawing.Size(34, 30)
        Me.lblQoh.TabIndex = 96
        Me.lblQoh.Text = "0"
        Me.lblQoh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtSerialNo.DecimalPlaces = 3
        Me.txtSerialNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSerialNo.FocusBackColor = System.Drawing.Color.White
        Me.txtSerialNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtSerialNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSerialNo.ForeColor = System.Drawing.Color.Silver
        Me.txtSerialNo.InlineText = "Serial Number"
        Me.txtSerialNo.IsNegativeAllowed = False
        Me.txtSerialNo.Location = New System.Drawing.Point(503, 20)
        Me.txtSerialNo.MaxLines = 0R
        Me.txtSerialNo.MaxValue = 0R
        Me.txtSerialNo.MinValue = 0R
        Me.txtSerialNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.ShowSearchButton = False
        Me.txtSerialNo.Size = New System.Drawing.Size(76, 25)
        Me.txtSerialNo.SuppressNavigation = False
        Me.txtSerialNo.TabIndex = 33
        Me.txtSerialNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'txtTaxPer
        '
        Me.txtTaxPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtTaxPer.DecimalPlaces = 0
        Me.txtTaxPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTaxPer.FocusBackColor = System.Drawing.Color.White
        Me.txtTaxPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtTaxPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtTaxPer.ForeColor = System.Drawing.Color.Silver
        Me.txtTaxPer.InlineText = "Tax Per"
        Me.txtTaxPer.IsNegativeAllowed = False
        Me.txtTaxPer.Location = New System.Drawing.Point(417, 20)
        Me.txtTaxPer.MaxLines = 0R
        Me.txtTaxPer.MaxValue = 0R
        Me.txtTaxPer.MinValue = 0R
        Me.txtTaxPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtTaxPer.Name = "txtTaxPer"
        Me.txtTaxPer.ShowSearchButton = False
        Me.txtTaxPer.Size = New System.Drawing.Size(80, 25)
        Me.txtTaxPer.SuppressNavigation = False
        Me.txtTaxPer.TabIndex = 31
        Me.txtTaxPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'tpgRawMaterials
        '
        Me.tpgRawMaterials.Controls.Add(Me.tlbRawMaterials)
        Me.tpgRawMaterials.Location = New System.Drawing.Point(4, 26)
        Me.tpgRawMaterials.Name = "tpgRawMaterials"
        Me.tpgRawMaterials.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgRawMaterials.Size = New System.Drawing.Size(723, 347)
        Me.tpgRawMaterials.TabIndex = 1
        Me.tpgRawMaterials.Text = "Raw Materials"
        Me.tpgRawMaterials.UseVisualStyleBackColor = True
        '
        'tlbRawMaterials
        '
        Me.tlbRawMaterials.ColumnCount = 9
        Me.tlbRawMaterials.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlbRawMaterials.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlbRawMaterials.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlbRawMaterials.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlbRawMaterials.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tlbRawMaterials.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.tlbRawMaterials.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.tlbRawMaterials.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tlbRawMaterials.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.tlbRawMaterials.Controls.Add(Me.dgvItemRaw, 6, 2)
        Me.tlbRawMaterials.Controls.Add(Me.txtItemNameRaw, 0, 2)
        Me.tlbRawMaterials.Controls.Add(Me.btnFillRaw, 8, 1)
        Me.tlbRawMaterials.Controls.Add(Me.LabelDCS10, 6, 0)
        Me.tlbRawMaterials.Controls.Add(Me.txtSearchRaw, 0, 1)
        Me.tlbRawMaterials.Controls.Add(Me.dgvItemMasterRaw, 6, 3)
        Me.tlbRawMaterials.Controls.Add(Me.LabelDCS17, 0, 0)
        Me.tlbRawMaterials.Controls.Add(Me.txtNetAmountRaw, 6, 1)
        Me.tlbRawMaterials.Controls.Add(Me.txtRateRaw, 3, 1)
        Me.tlbRawMaterials.Controls.Add(Me.LabelDCS21, 3, 0)
        Me.tlbRawMaterials.Controls.Add(Me.txtQtyRaw, 2, 1)
        Me.tlbRawMaterials.Controls.Add(Me.LabelDCS22, 2, 0)
        Me.tlbRawMaterials.Controls.Add(Me.lblQOHRaw, 1, 1)
        Me.tlbRawMaterials.Controls.Add(Me.txtSerialNoRaw, 5, 1)
        Me.tlbRawMaterials.Controls.Add(Me.txtTaxPerRaw, 4, 1)
        Me.tlbRawMaterials.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlbRawMaterials.Location = New System.Drawing.Point(3, 3)
        Me.tlbRawMaterials.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlbRawMaterials.Name = "tlbRawMaterials"
        Me.tlbRawMaterials.RowCount = 4
        Me.tlbRawMaterials.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.990845!))
        Me.tlbRawMaterials.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.577827!))
        Me.tlbRawMaterials.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.577827!))
        Me.tlbRawMaterials.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.06055!))
        Me.tlbRawMaterials.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlbRawMaterials.Size = New System.Drawing.Size(717, 341)
        Me.tlbRawMaterials.TabIndex = 73
        '
        'dgvItemRaw
        '
        Me.dgvItemRaw.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvItemRaw.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvItemRaw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlbRawMaterials.SetColumnSpan(Me.dgvItemRaw, 6)
        Me.dgvItemRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemRaw.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgvItemRaw.Location = New System.Drawing.Point(3, 97)
        Me.dgvItemRaw.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvItemRaw.Name = "dgvItemRaw"
        Me.dgvItemRaw.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgvItemRaw.ShowEditingIcon = False
        Me.dgvItemRaw.Size = New System.Drawing.Size(576, 240)
        Me.dgvItemRaw.TabIndex = 51
        Me.dgvItemRaw.TabStop = False
        '
        'txtItemNameRaw
        '
        Me.txtItemNameRaw.AutoSize = True
        Me.txtItemNameRaw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemNameRaw.DisableRightButtonSwap = False
        Me.txtItemNameRaw.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtItemNameRaw.Location = New System.Drawing.Point(3, 74)
        Me.txtItemNameRaw.Name = "txtItemNameRaw"
        Me.txtItemNameRaw.SecondaryText = Nothing
        Me.txtItemNameRaw.Size = New System.Drawing.Size(208, 19)
        Me.txtItemNameRaw.TabIndex = 20
        '
        'btnFillRaw
        '
        Me.btnFillRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFillRaw.Image = My.Resources.Resources.add
        Me.btnFillRaw.Location = New System.Drawing.Point(676, 26)
        Me.btnFillRaw.Name = "btnFillRaw"
        Me.tlbRawMaterials.SetRowSpan(Me.btnFillRaw, 2)
        Me.btnFillRaw.Size = New System.Drawing.Size(38, 64)
        Me.btnFillRaw.TabIndex = 34
        Me.btnFillRaw.UseVisualStyleBackColor = True
        '
        'LabelDCS10
        '
        Me.LabelDCS10.AutoSize = True
        Me.LabelDCS10.DisableRightButtonSwap = False
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS10.Location = New System.Drawing.Point(585, 6)
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.SecondaryText = Nothing
        Me.LabelDCS10.Size = New System.Drawing.Size(85, 17)
        Me.LabelDCS10.TabIndex = 69
        Me.LabelDCS10.Text = "Net Amount"
        Me.LabelDCS10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtSearchRaw
        '
        Me.txtSearchRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchRaw.Location = New System.Drawing.Point(3, 26)
        Me.txtSearchRaw.Name = "txtSearchRaw"
        Me.txtSearchRaw.Size = New System.Drawing.Size(208, 25)
        Me.txtSearchRaw.TabIndex = 24
        '
        'dgvItemMasterRaw
        '
        Me.dgvItemMasterRaw.AllowUserToAddRows = False
        Me.dgvItemMasterRaw.AllowUserToDeleteRows = False
        Me.dgvItemMasterRaw.AllowUserToOrderColumns = True
        Me.dgvItemMasterRaw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlbRawMaterials.SetColumnSpan(Me.dgvItemMasterRaw, 3)
        Me.dgvItemMasterRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemMasterRaw.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvItemMasterRaw.Location = New System.Drawing.Point(585, 96)
        Me.dgvItemMasterRaw.Name = "dgvItemMasterRaw"
        Me.dgvItemMasterRaw.Size = New System.Drawing.Size(129, 242)
        Me.dgvItemMasterRaw.TabIndex = 93
        Me.dgvItemMasterRaw.TabStop = False
        '
        'LabelDCS17
        '
        Me.LabelDCS17.AutoSize = True
        Me.LabelDCS17.DisableRightButtonSwap = False
        Me.LabelDCS17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS17.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS17.Name = "LabelDCS17"
        Me.LabelDCS17.SecondaryText = Nothing
        Me.LabelDCS17.Size = New System.Drawing.Size(208, 23)
        Me.LabelDCS17.TabIndex = 23
        Me.LabelDCS17.Text = "Item Search [F9]"
        '
        'txtNetAmountRaw
        '
        Me.txtNetAmountRaw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetAmountRaw.DisableRightButtonSwap = False
        Me.txtNetAmountRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNetAmountRaw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtNetAmountRaw.Location = New System.Drawing.Point(585, 23)
        Me.txtNetAmountRaw.Name = "txtNetAmountRaw"
        Me.txtNetAmountRaw.SecondaryText = Nothing
        Me.txtNetAmountRaw.Size = New System.Drawing.Size(85, 35)
        Me.txtNetAmountRaw.TabIndex = 30
        Me.txtNetAmountRaw.Text = "NetAmount"
        '
        'txtRateRaw
        '
        Me.txtRateRaw.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtRateRaw.DecimalPlaces = 0
        Me.txtRateRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRateRaw.FocusBackColor = System.Drawing.Color.White
        Me.txtRateRaw.FocusForeColor = System.Drawing.Color.Black
        Me.txtRateRaw.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRateRaw.ForeColor = System.Drawing.Color.Silver
        Me.txtRateRaw.InlineText = Nothing
        Me.txtRateRaw.IsNegativeAllowed = False
        Me.txtRateRaw.Location = New System.Drawing.Point(337, 26)
        Me.txtRateRaw.MaxLines = 0R
        Me.txtRateRaw.MaxValue = 0R
        Me.txtRateRaw.MinValue = 0R
        Me.txtRateRaw.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRateRaw.Name = "txtRateRaw"
        Me.txtRateRaw.ShowSearchButton = False
        Me.txtRateRaw.Size = New System.Drawing.Size(74, 25)
        Me.txtRateRaw.SuppressNavigation = True
        Me.txtRateRaw.TabIndex = 28
        Me.txtRateRaw.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'LabelDCS21
        '
        Me.LabelDCS21.AutoSize = True
        Me.LabelDCS21.DisableRightButtonSwap = False
        Me.LabelDCS21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS21.Location = New System.Drawing.Point(337, 0)
        Me.LabelDCS21.Name = "LabelDCS21"
        Me.LabelDCS21.SecondaryText = Nothing
        Me.LabelDCS21.Size = New System.Drawing.Size(74, 23)
        Me.LabelDCS21.TabIndex = 51
        Me.LabelDCS21.Text = "Rate"
        Me.LabelDCS21.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtQtyRaw
        '
        Me.txtQtyRaw.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NumberWithNegative
        Me.txtQtyRaw.DecimalPlaces = 3
        Me.txtQtyRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQtyRaw.FocusBackColor = System.Drawing.Color.White
        Me.txtQtyRaw.FocusForeColor = System.Drawing.Color.Black
        Me.txtQtyRaw.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtQtyRaw.ForeColor = System.Drawing.Color.Silver
        Me.txtQtyRaw.InlineText = "Qty"
        Me.txtQtyRaw.IsNegativeAllowed = False
        Me.txtQtyRaw.Location = New System.Drawing.Point(257, 26)
        Me.txtQtyRaw.MaxLength = 15
        Me.txtQtyRaw.MaxLines = 0R
        Me.txtQtyRaw.MaxValue = 0R
        Me.txtQtyRaw.MinValue = 0R
        Me.txtQtyRaw.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtQtyRaw.Name = "txtQtyRaw"
        Me.txtQtyRaw.ShowSearchButton = False
        Me.txtQtyRaw.Size = New System.Drawing.Size(74, 25)
        Me.txtQtyRaw.SuppressNavigation = False
        Me.txtQtyRaw.TabIndex = 26
        Me.txtQtyRaw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQtyRaw.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'LabelDCS22
        '
        Me.LabelDCS22.AutoSize = True
        Me.LabelDCS22.DisableRightButtonSwap = False
        Me.LabelDCS22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS22.Location = New System.Drawing.Point(257, 0)
        Me.LabelDCS22.Name = "LabelDCS22"
        Me.LabelDCS22.SecondaryText = Nothing
        Me.LabelDCS22.Size = New System.Drawing.Size(74, 23)
        Me.LabelDCS22.TabIndex = 25
        Me.LabelDCS22.Text = "Quantity"
        Me.LabelDCS22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblQOHRaw
        '
        Me.lblQOHRaw.AutoSize = True
        Me.lblQOHRaw.DisableRightButtonSwap = False
        Me.lblQOHRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQOHRaw.Location = New System.Drawing.Point(217, 23)
        Me.lblQOHRaw.Name = "lblQOHRaw"
        Me.lblQOHRaw.SecondaryText = Nothing
        Me.lblQOHRaw.Size = New System.Drawing.Size(34, 35)
        Me.lblQOHRaw.TabIndex = 96
        Me.lblQOHRaw.Text = "0"
        Me.lblQOHRaw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSerialNoRaw
        '
        Me.txtSerialNoRaw.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtSerialNoRaw.DecimalPlaces = 3
        Me.txtSerialNoRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSerialNoRaw.FocusBackColor = System.Drawing.Color.White
        Me.txtSerialNoRaw.FocusForeColor = System.Drawing.Color.Black
        Me.txtSerialNoRaw.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSerialNoRaw.ForeColor = System.Drawing.Color.Silver
        Me.txtSerialNoRaw.InlineText = "Serial Number"
        Me.txtSerialNoRaw.IsNegativeAllowed = False
        Me.txtSerialNoRaw.Location = New System.Drawing.Point(503, 26)
        Me.txtSerialNoRaw.MaxLines = 0R
        Me.txtSerialNoRaw.MaxValue = 0R
        Me.txtSerialNoRaw.MinValue = 0R
        Me.txtSerialNoRaw.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSerialNoRaw.Name = "txtSerialNoRaw"
        Me.txtSerialNoRaw.ShowSearchButton = False
        Me.txtSerialNoRaw.Size = New System.Drawing.Size(76, 25)
        Me.txtSerialNoRaw.SuppressNavigation = False
        Me.txtSerialNoRaw.TabIndex = 33
        Me.txtSerialNoRaw.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'txtTaxPerRaw
        '
        Me.txtTaxPerRaw.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtTaxPerRaw.DecimalPlaces = 0
        Me.txtTaxPerRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTaxPerRaw.FocusBackColor = System.Drawing.Color.White
        Me.txtTaxPerRaw.FocusForeColor = System.Drawing.Color.Black
        Me.txtTaxPerRaw.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtTaxPerRaw.ForeColor = System.Drawing.Color.Silver
        Me.txtTaxPerRaw.InlineText = "Tax Per"
        Me.txtTaxPerRaw.IsNegativeAllowed = False
        Me.txtTaxPerRaw.Location = New System.Drawing.Point(417, 26)
        Me.txtTaxPerRaw.MaxLines = 0R
        Me.txtTaxPerRaw.MaxValue = 0R
        Me.txtTaxPerRaw.MinValue = 0R
        Me.txtTaxPerRaw.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtTaxPerRaw.Name = "txtTaxPerRaw"
        Me.txtTaxPerRaw.ShowSearchButton = False
        Me.txtTaxPerRaw.Size = New System.Drawing.Size(80, 25)
        Me.txtTaxPerRaw.SuppressNavigation = False
        Me.txtTaxPerRaw.TabIndex = 31
        Me.txtTaxPerRaw.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'tpgScrap
        '
        Me.tpgScrap.Controls.Add(Me.tlbScrap)
        Me.tpgScrap.Location = New System.Drawing.Point(4, 26)
        Me.tpgScrap.Name = "tpgScrap"
        Me.tpgScrap.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgScrap.Size = New System.Drawing.Size(723, 347)
        Me.tpgScrap.TabIndex = 2
        Me.tpgScrap.Text = "ByProduct / Scrap"
        Me.tpgScrap.UseVisualStyleBackColor = True
        '
        'tlbScrap
        '
        Me.tlbScrap.ColumnCount = 9
        Me.tlbScrap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlbScrap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlbScrap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlbScrap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlbScrap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tlbScrap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.tlbScrap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.tlbScrap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tlbScrap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.tlbScrap.Controls.Add(Me.dgvItemScrap, 6, 2)
        Me.tlbScrap.Controls.Add(Me.txtItemNameScrap, 0, 2)
        Me.tlbScrap.Controls.Add(Me.btnFillScrap, 8, 1)
        Me.tlbScrap.Controls.Add(Me.LabelDCS11, 6, 0)
        Me.tlbScrap.Controls.Add(Me.txtSearchScrap, 0, 1)
        Me.tlbScrap.Controls.Add(Me.dgvItemMasterScrap, 6, 3)
        Me.tlbScrap.Controls.Add(Me.LabelDCS12, 0, 0)
        Me.tlbScrap.Controls.Add(Me.txtNetAmountScrap, 6, 1)
        Me.tlbScrap.Controls.Add(Me.txtRateScrap, 3, 1)
        Me.tlbScrap.Controls.Add(Me.LabelDCS16, 3, 0)
        Me.tlbScrap.Controls.Add(Me.txtQtyScrap, 2, 1)
        Me.tlbScrap.Controls.Add(Me.LabelDCS18, 2, 0)
        Me.tlbScrap.Controls.Add(Me.lblQOHScrap, 1, 1)
        Me.tlbScrap.Controls.Add(Me.txtSerialNoScrap, 5, 1)
        Me.tlbScrap.Controls.Add(Me.txtTaxPerScrap, 4, 1)
        Me.tlbScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlbScrap.Location = New System.Drawing.Point(3, 3)
        Me.tlbScrap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlbScrap.Name = "tlbScrap"
        Me.tlbScrap.RowCount = 4
        Me.tlbScrap.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.990845!))
        Me.tlbScrap.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.577827!))
        Me.tlbScrap.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.577827!))
        Me.tlbScrap.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.06055!))
        Me.tlbScrap.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlbScrap.Size = New System.Drawing.Size(717, 341)
        Me.tlbScrap.TabIndex = 74
        '
        'dgvItemScrap
        '
        Me.dgvItemScrap.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvItemScrap.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvItemScrap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlbScrap.SetColumnSpan(Me.dgvItemScrap, 6)
        Me.dgvItemScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemScrap.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgvItemScrap.Location = New System.Drawing.Point(3, 97)
        Me.dgvItemScrap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvItemScrap.Name = "dgvItemScrap"
        Me.dgvItemScrap.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgvItemScrap.ShowEditingIcon = False
        Me.dgvItemScrap.Size = New System.Drawing.Size(576, 240)
        Me.dgvItemScrap.TabIndex = 51
        Me.dgvItemScrap.TabStop = False
        '
        'txtItemNameScrap
        '
        Me.txtItemNameScrap.AutoSize = True
        Me.txtItemNameScrap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemNameScrap.DisableRightButtonSwap = False
        Me.txtItemNameScrap.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtItemNameScrap.Location = New System.Drawing.Point(3, 74)
        Me.txtItemNameScrap.Name = "txtItemNameScrap"
        Me.txtItemNameScrap.SecondaryText = Nothing
        Me.txtItemNameScrap.Size = New System.Drawing.Size(208, 19)
        Me.txtItemNameScrap.TabIndex = 20
        '
        'btnFillScrap
        '
        Me.btnFillScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFillScrap.Image = My.Resources.Resources.add
        Me.btnFillScrap.Location = New System.Drawing.Point(676, 26)
        Me.btnFillScrap.Name = "btnFillScrap"
        Me.tlbScrap.SetRowSpan(Me.btnFillScrap, 2)
        Me.btnFillScrap.Size = New System.Drawing.Size(38, 64)
        Me.btnFillScrap.TabIndex = 34
        Me.btnFillScrap.UseVisualStyleBackColor = True
        '
        'LabelDCS11
        '
        Me.LabelDCS11.AutoSize = True
        Me.LabelDCS11.DisableRightButtonSwap = False
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS11.Location = New System.Drawing.Point(585, 6)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(85, 17)
        Me.LabelDCS11.TabIndex = 69
        Me.LabelDCS11.Text = "Net Amount"
        Me.LabelDCS11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtSearchScrap
        '
        Me.txtSearchScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchScrap.Location = New System.Drawing.Point(3, 26)
        Me.txtSearchScrap.Name = "txtSearchScrap"
        Me.txtSearchScrap.Size = New System.Drawing.Size(208, 25)
        Me.txtSearchScrap.TabIndex = 24
        '
        'dgvItemMasterScrap
        '
        Me.dgvItemMasterScrap.AllowUserToAddRows = False
        Me.dgvItemMasterScrap.AllowUserToDeleteRows = False
        Me.dgvItemMasterScrap.AllowUserToOrderColumns = True
        Me.dgvItemMasterScrap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlbScrap.SetColumnSpan(Me.dgvItemMasterScrap, 3)
        Me.dgvItemMasterScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemMasterScrap.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvItemMasterScrap.Location = New System.Drawing.Point(585, 96)
        Me.dgvItemMasterScrap.Name = "dgvItemMasterScrap"
        Me.dgvItemMasterScrap.Size = New System.Drawing.Size(129, 242)
        Me.dgvItemMasterScrap.TabIndex = 93
        Me.dgvItemMasterScrap.TabStop = False
        '
        'LabelDCS12
        '
        Me.LabelDCS12.AutoSize = True
        Me.LabelDCS12.DisableRightButtonSwap = False
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS12.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS12.Name = "LabelDCS12"
        Me.LabelDCS12.SecondaryText = Nothing
        Me.LabelDCS12.Size = New System.Drawing.Size(208, 23)
        Me.LabelDCS12.TabIndex = 23
        Me.LabelDCS12.Text = "Item Search [F9]"
        '
        'txtNetAmountScrap
        '
        Me.txtNetAmountScrap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetAmountScrap.DisableRightButtonSwap = False
        Me.txtNetAmountScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNetAmountScrap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtNetAmountScrap.Location = New System.Drawing.Point(585, 23)
        Me.txtNetAmountScrap.Name = "txtNetAmountScrap"
        Me.txtNetAmountScrap.SecondaryText = Nothing
        Me.txtNetAmountScrap.Size = New System.Drawing.Size(85, 35)
        Me.txtNetAmountScrap.TabIndex = 30
        Me.txtNetAmountScrap.Text = "NetAmount"
        '
        'txtRateScrap
        '
        Me.txtRateScrap.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtRateScrap.DecimalPlaces = 0
        Me.txtRateScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRateScrap.FocusBackColor = System.Drawing.Color.White
        Me.txtRateScrap.FocusForeColor = System.Drawing.Color.Black
        Me.txtRateScrap.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRateScrap.ForeColor = System.Drawing.Color.Silver
        Me.txtRateScrap.InlineText = Nothing
        Me.txtRateScrap.IsNegativeAllowed = False
        Me.txtRateScrap.Location = New System.Drawing.Point(337, 26)
        Me.txtRateScrap.MaxLines = 0R
        Me.txtRateScrap.MaxValue = 0R
        Me.txtRateScrap.MinValue = 0R
        Me.txtRateScrap.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRateScrap.Name = "txtRateScrap"
        Me.txtRateScrap.ShowSearchButton = False
        Me.txtRateScrap.Size = New System.Drawing.Size(74, 25)
        Me.txtRateScrap.SuppressNavigation = True
        Me.txtRateScrap.TabIndex = 28
        Me.txtRateScrap.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'LabelDCS16
        '
        Me.LabelDCS16.AutoSize = True
        Me.LabelDCS16.DisableRightButtonSwap = False
        Me.LabelDCS16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS16.Location = New System.Drawing.Point(337, 0)
        Me.LabelDCS16.Name = "LabelDCS16"
        Me.LabelDCS16.SecondaryText = Nothing
        Me.LabelDCS16.Size = New System.Drawing.Size(74, 23)
        Me.LabelDCS16.TabIndex = 51
        Me.LabelDCS16.Text = "Rate"
        Me.LabelDCS16.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtQtyScrap
        '
        Me.txtQtyScrap.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NumberWithNegative
        Me.txtQtyScrap.DecimalPlaces = 3
        Me.txtQtyScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQtyScrap.FocusBackColor = System.Drawing.Color.White
        Me.txtQtyScrap.FocusForeColor = System.Drawing.Color.Black
        Me.txtQtyScrap.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtQtyScrap.ForeColor = System.Drawing.Color.Silver
        Me.txtQtyScrap.InlineText = "Qty"
        Me.txtQtyScrap.IsNegativeAllowed = False
        Me.txtQtyScrap.Location = New System.Drawing.Point(257, 26)
        Me.txtQtyScrap.MaxLength = 15
        Me.txtQtyScrap.MaxLines = 0R
        Me.txtQtyScrap.MaxValue = 0R
        Me.txtQtyScrap.MinValue = 0R
        Me.txtQtyScrap.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtQtyScrap.Name = "txtQtyScrap"
        Me.txtQtyScrap.ShowSearchButton = False
        Me.txtQtyScrap.Size = New System.Drawing.Size(74, 25)
        Me.txtQtyScrap.SuppressNavigation = False
        Me.txtQtyScrap.TabIndex = 26
        Me.txtQtyScrap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQtyScrap.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'LabelDCS18
        '
        Me.LabelDCS18.AutoSize = True
        Me.LabelDCS18.DisableRightButtonSwap = False
        Me.LabelDCS18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS18.Location = New System.Drawing.Point(257, 0)
        Me.LabelDCS18.Name = "LabelDCS18"
        Me.LabelDCS18.SecondaryText = Nothing
        Me.LabelDCS18.Size = New System.Drawing.Size(74, 23)
        Me.LabelDCS18.TabIndex = 25
        Me.LabelDCS18.Text = "Quantity"
        Me.LabelDCS18.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblQOHScrap
        '
        Me.lblQOHScrap.AutoSize = True
        Me.lblQOHScrap.DisableRightButtonSwap = False
        Me.lblQOHScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQOHScrap.Location = New System.Drawing.Point(217, 23)
        Me.lblQOHScrap.Name = "lblQOHScrap"
        Me.lblQOHScrap.SecondaryText = Nothing
        Me.lblQOHScrap.Size = New System.Drawing.Size(34, 35)
        Me.lblQOHScrap.TabIndex = 96
        Me.lblQOHScrap.Text = "0"
        Me.lblQOHScrap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSerialNoScrap
        '
        Me.txtSerialNoScrap.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtSerialNoScrap.DecimalPlaces = 3
        Me.txtSerialNoScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSerialNoScrap.FocusBackColor = System.Drawing.Color.White
        Me.txtSerialNoScrap.FocusForeColor = System.Drawing.Color.Black
        Me.txtSerialNoScrap.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSerialNoScrap.ForeColor = System.Drawing.Color.Silver
        Me.txtSerialNoScrap.InlineText = "Serial Number"
        Me.txtSerialNoScrap.IsNegativeAllowed = False
        Me.txtSerialNoScrap.Location = New System.Drawing.Point(503, 26)
        Me.txtSerialNoScrap.MaxLines = 0R
        Me.txtSerialNoScrap.MaxValue = 0R
        Me.txtSerialNoScrap.MinValue = 0R
        Me.txtSerialNoScrap.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSerialNoScrap.Name = "txtSerialNoScrap"
        Me.txtSerialNoScrap.ShowSearchButton = False
        Me.txtSerialNoScrap.Size = New System.Drawing.Size(76, 25)
        Me.txtSerialNoScrap.SuppressNavigation = False
        Me.txtSerialNoScrap.TabIndex = 33
        Me.txtSerialNoScrap.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'txtTaxPerScrap
        '
        Me.txtTaxPerScrap.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtTaxPerScrap.DecimalPlaces = 0
        Me.txtTaxPerScrap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTaxPerScrap.FocusBackColor = System.Drawing.Color.White
        Me.txtTaxPerScrap.FocusForeColor = System.Drawing.Color.Black
        Me.txtTaxPerScrap.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtTaxPerScrap.ForeColor = System.Drawing.Color.Silver
        Me.txtTaxPerScrap.InlineText = "Tax Per"
        Me.txtTaxPerScrap.IsNegativeAllowed = False
        Me.txtTaxPerScrap.Location = New System.Drawing.Point(417, 26)
        Me.txtTaxPerScrap.MaxLines = 0R
        Me.txtTaxPerScrap.MaxValue = 0R
        Me.txtTaxPerScrap.MinValue = 0R
        Me.txtTaxPerScrap.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtTaxPerScrap.Name = "txtTaxPerScrap"
        Me.txtTaxPerScrap.ShowSearchButton = False
        Me.txtTaxPerScrap.Size = New System.Drawing.Size(80, 25)
        Me.txtTaxPerScrap.SuppressNavigation = False
        Me.txtTaxPerScrap.TabIndex = 31
        Me.txtTaxPerScrap.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(723, 347)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'tlpDCS2
        '
        Me.tlpDCS2.ColumnCount = 3
        Me.tlpmaintable.SetColumnSpan(Me.tlpDCS2, 2)
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 118.0!))
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 132.0!))
        Me.tlpDCS2.Controls.Add(Me.txtVchNo, 1, 2)
        Me.tlpDCS2.Controls.Add(Me.Label9, 0, 1)
        Me.tlpDCS2.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.tlpDCS2.Controls.Add(Me.Label10, 2, 1)
        Me.tlpDCS2.Controls.Add(Me.dtpVchDate, 2, 2)
        Me.tlpDCS2.Controls.Add(Me.txtvchnoPrefix, 0, 2)
        Me.tlpDCS2.Controls.Add(Me.LabelDCS5, 0, 3)
        Me.tlpDCS2.Controls.Add(Me.txtRefNo, 0, 4)
        Me.tlpDCS2.Controls.Add(Me.dtpVchTime, 2, 4)
        Me.tlpDCS2.Controls.Add(Me.Label11, 2, 3)
        Me.tlpDCS2.Controls.Add(Me.Label13, 1, 3)
        Me.tlpDCS2.Controls.Add(Me.cmbStaff, 1, 4)
        Me.tlpDCS2.Location = New System.Drawing.Point(606, 4)
        Me.tlpDCS2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpDCS2.Name = "tlpDCS2"
        Me.tlpDCS2.RowCount = 5
        Me.tlpDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.14286!))
        Me.tlpDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.142858!))
        Me.tlpDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.28572!))
        Me.tlpDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.571428!))
        Me.tlpDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.71428!))
        Me.tlpDCS2.Size = New System.Drawing.Size(418, 106)
        Me.tlpDCS2.TabIndex = 0
        '
        'txtVchNo
        '
        Me.txtVchNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NumberWithNegative
        Me.txtVchNo.DecimalPlaces = 0
        Me.txtVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVchNo.FocusBackColor = System.Drawing.Color.White
        Me.txtVchNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtVchNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtVchNo.ForeColor = System.Drawing.Color.Silver
        Me.txtVchNo.InlineText = Nothing
        Me.txtVchNo.IsNegativeAllowed = False
        Me.txtVchNo.Location = New System.Drawing.Point(171, 45)
        Me.txtVchNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtVchNo.MaxLength = 20
        Me.txtVchNo.MaxLines = 0R
        Me.txtVchNo.MaxValue = 0R
        Me.txtVchNo.MinValue = 0R
        Me.txtVchNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtVchNo.Name = "txtVchNo"
        Me.txtVchNo.ShowSearchButton = False
        Me.txtVchNo.Size = New System.Drawing.Size(112, 25)
        Me.txtVchNo.SuppressNavigation = False
        Me.txtVchNo.TabIndex = 15
        Me.txtVchNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.tlpDCS2.SetColumnSpan(Me.Label9, 2)
        Me.Label9.DisableRightButtonSwap = False
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label9.Location = New System.Drawing.Point(3, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.SecondaryText = Nothing
        Me.Label9.Size = New System.Drawing.Size(280, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Invoice Number"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.tlpDCS2.SetColumnSpan(Me.TableLayoutPanel2, 3)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnExcel, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnEdit, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSearch, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnNext, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnPrevious, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnVersion, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnsettings, 6, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 4)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(169, 21)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'btnExcel
        '
        Me.btnExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcel.Image = My.Resources.Resources.excel
        Me.btnExcel.Location = New System.Drawing.Point(129, 4)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(1, 13)
        Me.btnExcel.TabIndex = 47
        Me.btnExcel.TabStop = False
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Image = My.Resources.Resources.edit
        Me.btnEdit.Location = New System.Drawing.Point(129, 4)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(1, 13)
        Me.btnEdit.TabIndex = 46
        Me.btnEdit.TabStop = False
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.Location = New System.Drawing.Point(87, 4)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(36, 13)
        Me.btnSearch.TabIndex = 45
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Image = My.Resources.Resources.forward
        Me.btnNext.Location = New System.Drawing.Point(45, 4)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(36, 13)
        Me.btnNext.TabIndex = 44
        Me.btnNext.TabStop = False
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrevious.Image = My.Resources.Resources.backward
        Me.btnPrevious.Location = New System.Drawing.Point(3, 4)
        Me.btnPrevious.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(36, 13)
        Me.btnPrevious.TabIndex = 43
        Me.btnPrevious.TabStop = False
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnVersion
        '
        Me.btnVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVersion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVersion.Image = My.Resources.Resources.print_setting
        Me.btnVersion.Location = New System.Drawing.Point(129, 4)
        Me.btnVersion.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnVersion.Name = "btnVersion"
        Me.btnVersion.Size = New System.Drawing.Size(1, 13)
        Me.btnVersion.TabIndex = 48
        Me.btnVersion.TabStop = False
        Me.btnVersion.UseVisualStyleBackColor = True
        '
        'btnsettings
        '
        Me.btnsettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnsettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsettings.Image = My.Resources.Resources.settings1
        Me.btnsettings.Location = New System.Drawing.Point(129, 4)
        Me.btnsettings.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnsettings.Name = "btnsettings"
        Me.btnsettings.Size = New System.Drawing.Size(37, 13)
        Me.btnsettings.TabIndex = 49
        Me.btnsettings.TabStop = False
        Me.btnsettings.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.DisableRightButtonSwap = False
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label10.Location = New System.Drawing.Point(289, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.SecondaryText = Nothing
        Me.Label10.Size = New System.Drawing.Size(126, 12)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Date"
        '
        'dtpVchDate
        '
        Me.dtpVchDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpVchDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpVchDate.FocusBackColor = System.Drawing.Color.White
        Me.dtpVchDate.FocusForeColor = System.Drawing.Color.Black
        Me.dtpVchDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVchDate.Location = New System.Drawing.Point(289, 45)
        Me.dtpVchDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpVchDate.Name = "dtpVchDate"
        Me.dtpVchDate.Size = New System.Drawing.Size(126, 25)
        Me.dtpVchDate.TabIndex = 16
        Me.dtpVchDate.Value = New Date(2017, 2, 2, 0, 0, 0, 0)
        Me.dtpVchDate.ValueFormatted = New Date(2017, 2, 2, 0, 0, 0, 0)
        '
        'txtvchnoPrefix
        '
        Me.txtvchnoPrefix.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtvchnoPrefix.DecimalPlaces = 0
        Me.txtvchnoPrefix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvchnoPrefix.FocusBackColor = System.Drawing.Color.White
        Me.txtvchnoPrefix.FocusForeColor = System.Drawing.Color.Black
        Me.txtvchnoPrefix.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtvchnoPrefix.ForeColor = System.Drawing.Color.Silver
        Me.txtvchnoPrefix.InlineText = Nothing
        Me.txtvchnoPrefix.IsNegativeAllowed = False
        Me.txtvchnoPrefix.Location = New System.Drawing.Point(3, 45)
        Me.txtvchnoPrefix.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtvchnoPrefix.MaxLength = 20
        Me.txtvchnoPrefix.MaxLines = 0R
        Me.txtvchnoPrefix.MaxValue = 0R
        Me.txtvchnoPrefix.MinValue = 0R
        Me.txtvchnoPrefix.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtvchnoPrefix.Name = "txtvchnoPrefix"
        Me.txtvchnoPrefix.ShowSearchButton = False
        Me.txtvchnoPrefix.Size = New System.Drawing.Size(162, 25)
        Me.txtvchnoPrefix.SuppressNavigation = False
        Me.txtvchnoPrefix.TabIndex = 14
        Me.txtvchnoPrefix.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Location = New System.Drawing.Point(3, 66)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(88, 12)
        Me.LabelDCS5.TabIndex = 31
        Me.LabelDCS5.Text = "Reference No"
        '
        'txtRefNo
        '
        Me.txtRefNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtRefNo.DecimalPlaces = 0
        Me.txtRefNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRefNo.FocusBackColor = System.Drawing.Color.White
        Me.txtRefNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtRefNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRefNo.ForeColor = System.Drawing.Color.Silver
        Me.txtRefNo.InlineText = Nothing
        Me.txtRefNo.IsNegativeAllowed = False
        Me.txtRefNo.Location = New System.Drawing.Point(3, 82)
        Me.txtRefNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRefNo.MaxLength = 50
        Me.txtRefNo.MaxLines = 0R
        Me.txtRefNo.MaxValue = 0R
        Me.txtRefNo.MinValue = 0R
        Me.txtRefNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.ShowSearchButton = False
        Me.txtRefNo.Size = New System.Drawing.Size(162, 25)
        Me.txtRefNo.SuppressNavigation = False
        Me.txtRefNo.TabIndex = 18
        Me.txtRefNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'dtpVchTime
        '
        Me.dtpVchTime.CustomFormat = "hh:mm:ss tt"
        Me.dtpVchTime.FocusBackColor = System.Drawing.Color.White
        Me.dtpVchTime.FocusForeColor = System.Drawing.Color.Black
        Me.dtpVchTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVchTime.Location = New System.Drawing.Point(289, 82)
        Me.dtpVchTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpVchTime.Name = "dtpVchTime"
        Me.dtpVchTime.ShowUpDown = True
        Me.dtpVchTime.Size = New System.Drawing.Size(126, 25)
        Me.dtpVchTime.TabIndex = 19
        Me.dtpVchTime.Value = New Date(2017, 2, 2, 0, 0, 0, 0)
        Me.dtpVchTime.ValueFormatted = New Date(2017, 2, 2, 0, 0, 0, 0)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.DisableRightButtonSwap = False
        Me.Label11.Location = New System.Drawing.Point(289, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.SecondaryText = Nothing
        Me.Label11.Size = New System.Drawing.Size(36, 12)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Time"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.DisableRightButtonSwap = False
        Me.Label13.Location = New System.Drawing.Point(171, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.SecondaryText = Nothing
        Me.Label13.Size = New System.Drawing.Size(34, 12)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Staff"
        '
        'cmbStaff
        '
        Me.cmbStaff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaff.FocusBackColor = System.Drawing.Color.White
        Me.cmbStaff.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStaff.FormattingEnabled = True
        Me.cmbStaff.Location = New System.Drawing.Point(171, 82)
        Me.cmbStaff.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbStaff.Name = "cmbStaff"
        Me.cmbStaff.Size = New System.Drawing.Size(112, 25)
        Me.cmbStaff.StrictItemSelect = False
        Me.cmbStaff.SuppressNavigation = False
        Me.cmbStaff.TabIndex = 20
        '
        'tlpAmount
        '
        Me.tlpAmount.ColumnCount = 2
        Me.tlpAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.34161!))
        Me.tlpAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.65839!))
        Me.tlpAmount.Controls.Add(Me.dgvCalculation, 0, 0)
        Me.tlpAmount.Controls.Add(Me.lblBalance, 0, 8)
        Me.tlpAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAmount.Location = New System.Drawing.Point(740, 118)
        Me.tlpAmount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpAmount.Name = "tlpAmount"
        Me.tlpAmount.RowCount = 9
        Me.tlpmaintable.SetRowSpan(Me.tlpAmount, 3)
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.47368!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.894737!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAmount.Size = New System.Drawing.Size(287, 481)
        Me.tlpAmount.TabIndex = 70
        '
        'dgvCalculation
        '
        Me.dgvCalculation.AllowUserToAddRows = False
        Me.dgvCalculation.AllowUserToDeleteRows = False
        Me.dgvCalculation.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCalculation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCalculation.ColumnHeadersVisible = False
        Me.dgvCalculation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Description, Me.value})
        Me.tlpAmount.SetColumnSpan(Me.dgvCalculation, 2)
        Me.dgvCalculation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCalculation.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCalculation.EnableHeadersVisualStyles = False
        Me.dgvCalculation.Location = New System.Drawing.Point(3, 4)
        Me.dgvCalculation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvCalculation.MultiSelect = False
        Me.dgvCalculation.Name = "dgvCalculation"
        Me.dgvCalculation.ReadOnly = True
        Me.dgvCalculation.RowHeadersVisible = False
        Me.tlpAmount.SetRowSpan(Me.dgvCalculation, 8)
        Me.dgvCalculation.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvCalculation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCalculation.Size = New System.Drawing.Size(281, 420)
        Me.dgvCalculation.TabIndex = 77
        Me.dgvCalculation.TabStop = False
        '
        'Description
        '
        Me.Description.HeaderText = "Column1"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'value
        '
        Me.value.HeaderText = "Column1"
        Me.value.Name = "value"
        Me.value.ReadOnly = True
        '
        'lblBalance
        '
        Me.lblBalance.BackColor = System.Drawing.Color.Black
        Me.lblBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlpAmount.SetColumnSpan(Me.lblBalance, 2)
        Me.lblBalance.DisableRightButtonSwap = False
        Me.lblBalance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.ForeColor = System.Drawing.Color.White
        Me.lblBalance.Location = New System.Drawing.Point(3, 428)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.SecondaryText = Nothing
        Me.lblBalance.Size = New System.Drawing.Size(213, 43)
        Me.lblBalance.TabIndex = 15
        Me.lblBalance.Text = "00.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS5
        '
        Me.TableLayoutPanelDCS5.ColumnCount = 4
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.78592!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.21408!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 265.0!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanelDCS5.Controls.Add(Me.tlpPhysicalStock, 0, 2)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.cmbTaxMode, 2, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblTaxmode, 2, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.cmbCostCentre, 1, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblCostcentre, 1, 0)
        Me.TableLayoutPanelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS5.Location = New System.Drawing.Point(3, 4)
        Me.TableLayoutPanelDCS5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        Me.TableLayoutPanelDCS5.RowCount = 3
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.53572!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.63768!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.07246!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.Size = New System.Drawing.Size(597, 106)
        Me.TableLayoutPanelDCS5.TabIndex = 3
        '
        'tlpPhysicalStock
        '
        Me.tlpPhysicalStock.ColumnCount = 5
        Me.TableLayoutPanelDCS5.SetColumnSpan(Me.tlpPhysicalStock, 3)
        Me.tlpPhysicalStock.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhysicalStock.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhysicalStock.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhysicalStock.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhysicalStock.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhysicalStock.Controls.Add(Me.cmbRack, 2, 1)
        Me.tlpPhysicalStock.Controls.Add(Me.LabelDCS4, 1, 0)
        Me.tlpPhysicalStock.Controls.Add(Me.btngrid, 4, 1)
        Me.tlpPhysicalStock.Controls.Add(Me.cmbFillType, 1, 1)
        Me.tlpPhysicalStock.Controls.Add(Me.cmbCategory, 0, 1)
        Me.tlpPhysicalStock.Controls.Add(Me.lblCategory, 0, 0)
        Me.tlpPhysicalStock.Controls.Add(Me.btnExportToExcel, 4, 0)
        Me.tlpPhysicalStock.Controls.Add(Me.btnFillItems, 3, 0)
        Me.tlpPhysicalStock.Controls.Add(Me.LabelDCS13, 2, 0)
        Me.tlpPhysicalStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPhysicalStock.Location = New System.Drawing.Point(3, 50)
        Me.tlpPhysicalStock.Name = "tlpPhysicalStock"
        Me.tlpPhysicalStock.RowCount = 2
        Me.tlpPhysicalStock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 37.73585!))
        Me.tlpPhysicalStock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 62.26415!))
        Me.tlpPhysicalStock.Size = New System.Drawing.Size(513, 53)
        Me.tlpPhysicalStock.TabIndex = 98
        '
        'cmbRack
        '
        Me.cmbRack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbRack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRack.FocusBackColor = System.Drawing.Color.White
        Me.cmbRack.FocusForeColor = System.Drawing.Color.Black
        Me.cmbRack.FormattingEnabled = True
        Me.cmbRack.Items.AddRange(New Object() {"All Items", "Positive Stock", "Positive and Zero Stock", "Negative Stock", "Negative and Zero Stock", "Zero Stock Only"})
        Me.cmbRack.Location = New System.Drawing.Point(207, 24)
        Me.cmbRack.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbRack.Name = "cmbRack"
        Me.cmbRack.Size = New System.Drawing.Size(96, 25)
        Me.cmbRack.StrictItemSelect = False
        Me.cmbRack.SuppressNavigation = False
        Me.cmbRack.TabIndex = 105
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Location = New System.Drawing.Point(105, 0)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(57, 17)
        Me.LabelDCS4.TabIndex = 102
        Me.LabelDCS4.Text = "Fill Type:"
        '
        'btngrid
        '
        Me.btngrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btngrid.Image = My.Resources.Resources.expand2020
        Me.btngrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btngrid.Location = New System.Drawing.Point(411, 23)
        Me.btngrid.Name = "btngrid"
        Me.btngrid.Size = New System.Drawing.Size(98, 27)
        Me.btngrid.TabIndex = 95
        Me.btngrid.TabStop = False
        Me.btngrid.Text = "Expand"
        Me.btngrid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btngrid.UseVisualStyleBackColor = True
        '
        'cmbFillType
        '
        Me.cmbFillType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbFillType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFillType.FocusBackColor = System.Drawing.Color.White
        Me.cmbFillType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbFillType.FormattingEnabled = True
        Me.cmbFillType.Items.AddRange(New Object() {"All Items", "Positive Stock", "Positive and Zero Stock", "Negative Stock", "Negative and Zero Stock", "Zero Stock Only", "Convert Positive To Zero", "Convert Negative To Zero", "Convert All Items To Zero"})
        Me.cmbFillType.Location = New System.Drawing.Point(105, 24)
        Me.cmbFillType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbFillType.Name = "cmbFillType"
        Me.cmbFillType.Size = New System.Drawing.Size(96, 25)
        Me.cmbFillType.StrictItemSelect = False
        Me.cmbFillType.SuppressNavigation = False
        Me.cmbFillType.TabIndex = 101
        '
        'cmbCategory
        '
        Me.cmbCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.FocusBackColor = System.Drawing.Color.White
        Me.cmbCategory.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(3, 24)
        Me.cmbCategory.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(96, 25)
        Me.cmbCategory.StrictItemSelect = False
        Me.cmbCategory.SuppressNavigation = False
        Me.cmbCategory.TabIndex = 99
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.DisableRightButtonSwap = False
        Me.lblCategory.Location = New System.Drawing.Point(3, 0)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.SecondaryText = Nothing
        Me.lblCategory.Size = New System.Drawing.Size(64, 17)
        Me.lblCategory.TabIndex = 98
        Me.lblCategory.Text = "Category:"
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExportToExcel.Location = New System.Drawing.Point(411, 3)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(99, 14)
        Me.btnExportToExcel.TabIndex = 0
        Me.btnExportToExcel.Text = "Export To Excel"
        Me.btnExportToExcel.UseVisualStyleBackColor = True
        '
        'btnFillItems
        '
        Me.btnFillItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFillItems.Location = New System.Drawing.Point(309, 3)
        Me.btnFillItems.Name = "btnFillItems"
        Me.tlpPhysicalStock.SetRowSpan(Me.btnFillItems, 2)
        Me.btnFillItems.Size = New System.Drawing.Size(96, 47)
        Me.btnFillItems.TabIndex = 100
        Me.btnFillItems.Text = "Fill"
        Me.btnFillItems.UseVisualStyleBackColor = True
        '
        'LabelDCS13
        '
        Me.LabelDCS13.AutoSize = True
        Me.LabelDCS13.DisableRightButtonSwap = False
        Me.LabelDCS13.Location = New System.Drawing.Point(207, 0)
        Me.LabelDCS13.Name = "LabelDCS13"
        Me.LabelDCS13.SecondaryText = Nothing
        Me.LabelDCS13.Size = New System.Drawing.Size(35, 17)
        Me.LabelDCS13.TabIndex = 104
        Me.LabelDCS13.Text = "Rack"
        '
        'cmbTaxMode
        '
        Me.cmbTaxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxMode.FocusBackColor = System.Drawing.Color.White
        Me.cmbTaxMode.FocusForeColor = System.Drawing.Color.Black
        Me.cmbTaxMode.FormattingEnabled = True
        Me.cmbTaxMode.Items.AddRange(New Object() {"<None>", "GST", "VAT"})
        Me.cmbTaxMode.Location = New System.Drawing.Point(257, 25)
        Me.cmbTaxMode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbTaxMode.Name = "cmbTaxMode"
        Me.cmbTaxMode.Size = New System.Drawing.Size(127, 25)
        Me.cmbTaxMode.StrictItemSelect = False
        Me.cmbTaxMode.SuppressNavigation = False
        Me.cmbTaxMode.TabIndex = 96
        '
        'lblTaxmode
        '
        Me.lblTaxmode.AutoSize = True
        Me.lblTaxmode.DisableRightButtonSwap = False
        Me.lblTaxmode.Location = New System.Drawing.Point(257, 0)
        Me.lblTaxmode.Name = "lblTaxmode"
        Me.lblTaxmode.SecondaryText = Nothing
        Me.lblTaxmode.Size = New System.Drawing.Size(62, 17)
        Me.lblTaxmode.TabIndex = 97
        Me.lblTaxmode.Text = "TaxMode"
        '
        'cmbCostCentre
        '
        Me.cmbCostCentre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.cmbCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCostCentre.FormattingEnabled = True
        Me.cmbCostCentre.Location = New System.Drawing.Point(137, 25)
        Me.cmbCostCentre.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbCostCentre.Name = "cmbCostCentre"
        Me.cmbCostCentre.Size = New System.Drawing.Size(114, 25)
        Me.cmbCostCentre.StrictItemSelect = False
        Me.cmbCostCentre.SuppressNavigation = False
        Me.cmbCostCentre.TabIndex = 18
        '
        'lblCostcentre
        '
        Me.lblCostcentre.AutoSize = True
        Me.lblCostcentre.DisableRightButtonSwap = False
        Me.lblCostcentre.Location = New System.Drawing.Point(137, 0)
        Me.lblCostcentre.Name = "lblCostcentre"
        Me.lblCostcentre.SecondaryText = Nothing
        Me.lblCostcentre.Size = New System.Drawing.Size(76, 17)
        Me.lblCostcentre.TabIndex = 17
        Me.lblCostcentre.Text = "Cost Centre"
        '
        'TableLayoutPanelDCS8
        '
        Me.TableLayoutPanelDCS8.ColumnCount = 7
        Me.tlpmaintable.SetColumnSpan(Me.TableLayoutPanelDCS8, 2)
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS8.Controls.Add(Me.lblNarration, 0, 0)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtNarration, 0, 1)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnSave, 0, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnClose, 6, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnHold, 1, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnPrint, 2, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnRefresh, 5, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnDelete, 4, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnCancel, 3, 2)
        Me.TableLayoutPanelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS8.Location = New System.Drawing.Point(3, 500)
        Me.TableLayoutPanelDCS8.Name = "TableLayoutPanelDCS8"
        Me.TableLayoutPanelDCS8.RowCount = 3
        Me.tlpmaintable.SetRowSpan(Me.TableLayoutPanelDCS8, 2)
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanelDCS8.Size = New System.Drawing.Size(731, 100)
        Me.TableLayoutPanelDCS8.TabIndex = 73
        '
        'lblNarration
        '
        Me.lblNarration.AutoSize = True
        Me.lblNarration.DisableRightButtonSwap = False
        Me.lblNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNarration.Location = New System.Drawing.Point(3, 0)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.SecondaryText = Nothing
        Me.lblNarration.Size = New System.Drawing.Size(115, 23)
        Me.lblNarration.TabIndex = 0
        Me.lblNarration.Text = "Narration:"
        '
        'txtNarration
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtNarration, 7)
        Me.txtNarration.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtNarration.DecimalPlaces = 0
        Me.txtNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNarration.FocusBackColor = System.Drawing.Color.White
        Me.txtNarration.FocusForeColor = System.Drawing.Color.Black
        Me.txtNarration.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtNarration.ForeColor = System.Drawing.Color.Silver
        Me.txtNarration.InlineText = "User Narration"
        Me.txtNarration.IsNegativeAllowed = False
        Me.txtNarration.Location = New System.Drawing.Point(3, 26)
        Me.txtNarration.MaxLength = 500
        Me.txtNarration.MaxLines = 0R
        Me.txtNarration.MaxValue = 0R
        Me.txtNarration.MinValue = 0R
        Me.txtNarration.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.ShowSearchButton = False
        Me.txtNarration.Size = New System.Drawing.Size(725, 25)
        Me.txtNarration.SuppressNavigation = False
        Me.txtNarration.TabIndex = 31
        Me.txtNarration.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 60)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(115, 36)
        Me.btnSave.TabIndex = 34
        Me.btnSave.Text = "Save F5"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(608, 60)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(120, 36)
        Me.btnClose.TabIndex = 40
        Me.btnClose.Text = "Close ESC"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnHold
        '
        Me.btnHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnHold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHold.Image = My.Resources.Resources.Hold1
        Me.btnHold.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHold.Location = New System.Drawing.Point(124, 60)
        Me.btnHold.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Size = New System.Drawing.Size(115, 36)
        Me.btnHold.TabIndex = 35
        Me.btnHold.Text = "Hold ShftF5"
        Me.btnHold.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHold.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = My.Resources.Resources.print
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(245, 60)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(1, 36)
        Me.btnPrint.TabIndex = 36
        Me.btnPrint.Text = "Print F6"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Image = My.Resources.Resources.refresh
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(487, 60)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(115, 36)
        Me.btnRefresh.TabIndex = 39
        Me.btnRefresh.Text = "Refresh F8"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(366, 60)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(115, 36)
        Me.btnDelete.TabIndex = 38
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = My.Resources.Resources.cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(245, 60)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(115, 36)
        Me.btnCancel.TabIndex = 37
        Me.btnCancel.Text = "Cancel F7"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'panelsearch
        '
        Me.panelsearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelsearch.Controls.Add(Me.tlpitem)
        Me.panelsearch.Location = New System.Drawing.Point(136, 161)
        Me.panelsearch.Name = "panelsearch"
        Me.panelsearch.Size = New System.Drawing.Size(666, 328)
        Me.panelsearch.TabIndex = 2
        Me.panelsearch.Visible = False
        '
        'tlpitem
        '
        Me.tlpitem.ColumnCount = 8
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpitem.Controls.Add(Me.Label3, 0, 3)
        Me.tlpitem.Controls.Add(Me.dgvSubMenu, 0, 2)
        Me.tlpitem.Controls.Add(Me.btnBatchCreate, 6, 0)
        Me.tlpitem.Controls.Add(Me.btnItemEdit, 4, 0)
        Me.tlpitem.Controls.Add(Me.btnNew, 3, 0)
        Me.tlpitem.Controls.Add(Me.btnView, 5, 0)
        Me.tlpitem.Controls.Add(Me.lblSelected, 1, 0)
        Me.tlpitem.Controls.Add(Me.cboSearchType, 0, 1)
        Me.tlpitem.Controls.Add(Me.BTNrEFRESHsUBWINDOW, 2, 0)
        Me.tlpitem.Controls.Add(Me.btnPrintbarCode, 7, 0)
        Me.tlpitem.Controls.Add(Me.lblVirtuaSearch, 0, 0)
        Me.tlpitem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpitem.Location = New System.Drawing.Point(0, 0)
        Me.tlpitem.Name = "tlpitem"
        Me.tlpitem.RowCount = 4
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpitem.Size = New System.Drawing.Size(662, 324)
        Me.tlpitem.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tlpitem.SetColumnSpan(Me.Label3, 7)
        Me.Label3.DisableRightButtonSwap = False
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 304)
        Me.Label3.Name = "Label3"
        Me.Label3.SecondaryText = Nothing
        Me.Label3.Size = New System.Drawing.Size(586, 20)
        Me.Label3.TabIndex = 11
        Me.Label3.Tag = "New(F3) Edit(F4), Toggle  Search (Insert Key), Close [Escape Key]"
        Me.Label3.Text = "New(F3) Edit(F4), Toggle  Search (Insert Key), Close [Escape Key]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvSubMenu
        '
        Me.dgvSubMenu.AllowUserToAddRows = False
        Me.dgvSubMenu.AllowUserToDeleteRows = False
        Me.dgvSubMenu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSubMenu.BackgroundColor = System.Drawing.Color.Cornsilk
        Me.dgvSubMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlpitem.SetColumnSpan(Me.dgvSubMenu, 8)
        Me.dgvSubMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubMenu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSubMenu.Location = New System.Drawing.Point(3, 59)
        Me.dgvSubMenu.Name = "dgvSubMenu"
        Me.dgvSubMenu.Size = New System.Drawing.Size(656, 242)
        Me.dgvSubMenu.TabIndex = 0
        '
        'btnBatchCreate
        '
        Me.btnBatchCreate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBatchCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatchCreate.Image = My.Resources.Resources.new_30_x30
        Me.btnBatchCreate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBatchCreate.Location = New System.Drawing.Point(525, 4)
        Me.btnBatchCreate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBatchCreate.Name = "btnBatchCreate"
        Me.tlpitem.SetRowSpan(Me.btnBatchCreate, 2)
        Me.btnBatchCreate.Size = New System.Drawing.Size(64, 48)
        Me.btnBatchCreate.TabIndex = 7
        Me.btnBatchCreate.Text = "Batch"
        Me.btnBatchCreate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBatchCreate.UseVisualStyleBackColor = True
        '
        'btnItemEdit
        '
        Me.btnItemEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItemEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemEdit.Image = My.Resources.Resources.edit_30_x30
        Me.btnItemEdit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnItemEdit.Location = New System.Drawing.Point(385, 3)
        Me.btnItemEdit.Name = "btnItemEdit"
        Me.tlpitem.SetRowSpan(Me.btnItemEdit, 2)
        Me.btnItemEdit.Size = New System.Drawing.Size(64, 50)
        Me.btnItemEdit.TabIndex = 4
        Me.btnItemEdit.Text = "Edit"
        Me.btnItemEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnItemEdit.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = My.Resources.Resources.new_30_x30
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNew.Location = New System.Drawing.Point(315, 3)
        Me.btnNew.Name = "btnNew"
        Me.tlpitem.SetRowSpan(Me.btnNew, 2)
        Me.btnNew.Size = New System.Drawing.Size(64, 50)
        Me.btnNew.TabIndex = 3
        Me.btnNew.Text = "New"
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnView
        '
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = My.Resources.Resources.analysis_SML
        Me.btnView.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnView.Location = New System.Drawing.Point(455, 3)
        Me.btnView.Name = "btnView"
        Me.tlpitem.SetRowSpan(Me.btnView, 2)
        Me.btnView.Size = New System.Drawing.Size(64, 50)
        Me.btnView.TabIndex = 9
        Me.btnView.Text = "Analysis"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnView.UseVisualStyleBackColor = True
        '
        'lblSelected
        '
        Me.lblSelected.AutoSize = True
        Me.lblSelected.BackColor = System.Drawing.Color.DimGray
        Me.lblSelected.DisableRightButtonSwap = False
        Me.lblSelected.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSelected.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelected.ForeColor = System.Drawing.Color.Snow
        Me.lblSelected.Location = New System.Drawing.Point(188, 0)
        Me.lblSelected.Name = "lblSelected"
        Me.tlpitem.SetRowSpan(Me.lblSelected, 2)
        Me.lblSelected.SecondaryText = Nothing
        Me.lblSelected.Size = New System.Drawing.Size(51, 25)
        Me.lblSelected.TabIndex = 1
        Me.lblSelected.Text = "[]"
        Me.lblSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboSearchType
        '
        Me.cboSearchType.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchType.FocusBackColor = System.Drawing.Color.White
        Me.cboSearchType.FocusForeColor = System.Drawing.Color.Black
        Me.cboSearchType.FormattingEnabled = True
        Me.cboSearchType.Location = New System.Drawing.Point(3, 31)
        Me.cboSearchType.Name = "cboSearchType"
        Me.cboSearchType.Size = New System.Drawing.Size(179, 25)
        Me.cboSearchType.StrictItemSelect = False
        Me.cboSearchType.SuppressNavigation = False
        Me.cboSearchType.TabIndex = 10
        '
        'BTNrEFRESHsUBWINDOW
        '
        Me.BTNrEFRESHsUBWINDOW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTNrEFRESHsUBWINDOW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNrEFRESHsUBWINDOW.Image = My.Resources.Resources.refreshsmall
        Me.BTNrEFRESHsUBWINDOW.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BTNrEFRESHsUBWINDOW.Location = New System.Drawing.Point(245, 3)
        Me.BTNrEFRESHsUBWINDOW.Name = "BTNrEFRESHsUBWINDOW"
        Me.tlpitem.SetRowSpan(Me.BTNrEFRESHsUBWINDOW, 2)
        Me.BTNrEFRESHsUBWINDOW.Size = New System.Drawing.Size(64, 50)
        Me.BTNrEFRESHsUBWINDOW.TabIndex = 12
        Me.BTNrEFRESHsUBWINDOW.Text = "Refresh"
        Me.BTNrEFRESHsUBWINDOW.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTNrEFRESHsUBWINDOW.UseVisualStyleBackColor = True
        '
        'btnPrintbarCode
        '
        Me.btnPrintbarCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrintbarCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintbarCode.Image = My.Resources.Resources.print_30_x30
        Me.btnPrintbarCode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrintbarCode.Location = New System.Drawing.Point(595, 4)
        Me.btnPrintbarCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrintbarCode.Name = "btnPrintbarCode"
        Me.tlpitem.SetRowSpan(Me.btnPrintbarCode, 2)
        Me.btnPrintbarCode.Size = New System.Drawing.Size(64, 48)
        Me.btnPrintbarCode.TabIndex = 13
        Me.btnPrintbarCode.Text = "Print"
        Me.btnPrintbarCode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrintbarCode.UseVisualStyleBackColor = True
        '
        'lblVirtuaSearch
        '
        Me.lblVirtuaSearch.AutoSize = True
        Me.lblVirtuaSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVirtuaSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVirtuaSearch.ForeColor = System.Drawing.Color.Pink
        Me.lblVirtuaSearch.Location = New System.Drawing.Point(3, 0)
        Me.lblVirtuaSearch.Name = "lblVirtuaSearch"
        Me.lblVirtuaSearch.Size = New System.Drawing.Size(179, 28)
        Me.lblVirtuaSearch.TabIndex = 14
        Me.lblVirtuaSearch.Text = "Virtua Search 2.0"
        '
        'panelPrintSettings
        '
        Me.panelPrintSettings.Controls.Add(Me.tlpPrint)
        Me.panelPrintSettings.Location = New System.Drawing.Point(198, -26)
        Me.panelPrintSettings.Name = "panelPrintSettings"
        Me.panelPrintSettings.Size = New System.Drawing.Size(298, 196)
        Me.panelPrintSettings.TabIndex = 4
        '
        'tlpPrint
        '
        Me.tlpPrint.ColumnCount = 2
        Me.tlpPrint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.33773!))
        Me.tlpPrint.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.66227!))
        Me.tlpPrint.Controls.Add(Me.LabelDCS6, 0, 1)
        Me.tlpPrint.Controls.Add(Me.cmbPrintScheme1, 0, 2)
        Me.tlpPrint.Controls.Add(Me.LabelDCS7, 0, 3)
        Me.tlpPrint.Controls.Add(Me.cmbPrintScheme2, 0, 4)
        Me.tlpPrint.Controls.Add(Me.btnTestPrint1, 1, 2)
        Me.tlpPrint.Controls.Add(Me.btnTestPrint2, 1, 4)
        Me.tlpPrint.Controls.Add(Me.lblPrintSettings, 0, 0)
        Me.tlpPrint.Controls.Add(Me.btnCloseprintSettings, 1, 5)
        Me.tlpPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrint.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrint.Name = "tlpPrint"
        Me.tlpPrint.RowCount = 6
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.83929!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 19.19643!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.73214!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.30357!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpPrint.Size = New System.Drawing.Size(298, 196)
        Me.tlpPrint.TabIndex = 0
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS6.Location = New System.Drawing.Point(3, 42)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(197, 17)
        Me.LabelDCS6.TabIndex = 0
        Me.LabelDCS6.Text = "Print Scheme 1"
        '
        'cmbPrintScheme1
        '
        Me.cmbPrintScheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintScheme1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintScheme1.FocusBackColor = System.Drawing.Color.White
        Me.cmbPrintScheme1.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPrintScheme1.FormattingEnabled = True
        Me.cmbPrintScheme1.Location = New System.Drawing.Point(3, 62)
        Me.cmbPrintScheme1.Name = "cmbPrintScheme1"
        Me.cmbPrintScheme1.Size = New System.Drawing.Size(197, 25)
        Me.cmbPrintScheme1.StrictItemSelect = False
        Me.cmbPrintScheme1.SuppressNavigation = False
        Me.cmbPrintScheme1.TabIndex = 1
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS7.Location = New System.Drawing.Point(3, 108)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(197, 17)
        Me.LabelDCS7.TabIndex = 2
        Me.LabelDCS7.Text = "Print Scheme 2"
        '
        'cmbPrintScheme2
        '
        Me.cmbPrintScheme2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintScheme2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintScheme2.FocusBackColor = System.Drawing.Color.White
        Me.cmbPrintScheme2.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPrintScheme2.FormattingEnabled = True
        Me.cmbPrintScheme2.Location = New System.Drawing.Point(3, 128)
        Me.cmbPrintScheme2.Name = "cmbPrintScheme2"
        Me.cmbPrintScheme2.Size = New System.Drawing.Size(197, 25)
        Me.cmbPrintScheme2.StrictItemSelect = False
        Me.cmbPrintScheme2.SuppressNavigation = False
        Me.cmbPrintScheme2.TabIndex = 3
        '
        'btnTestPrint1
        '
        Me.btnTestPrint1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint1.Location = New System.Drawing.Point(206, 62)
        Me.btnTestPrint1.Name = "btnTestPrint1"
        Me.btnTestPrint1.Size = New System.Drawing.Size(89, 31)
        Me.btnTestPrint1.TabIndex = 4
        Me.btnTestPrint1.Text = "Test Print"
        Me.btnTestPrint1.UseVisualStyleBackColor = True
        '
        'btnTestPrint2
        '
        Me.btnTestPrint2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint2.Location = New System.Drawing.Point(206, 128)
        Me.btnTestPrint2.Name = "btnTestPrint2"
        Me.btnTestPrint2.Size = New System.Drawing.Size(89, 30)
        Me.btnTestPrint2.TabIndex = 5
        Me.btnTestPrint2.Text = "Test Print"
        Me.btnTestPrint2.UseVisualStyleBackColor = True
        '
        'lblPrintSettings
        '
        Me.lblPrintSettings.BackColor = System.Drawing.Color.Black
        Me.tlpPrint.SetColumnSpan(Me.lblPrintSettings, 2)
        Me.lblPrintSettings.DisableRightButtonSwap = False
        Me.lblPrintSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrintSettings.ForeColor = System.Drawing.Color.White
        Me.lblPrintSettings.Location = New System.Drawing.Point(3, 0)
        Me.lblPrintSettings.Name = "lblPrintSettings"
        Me.lblPrintSettings.SecondaryText = Nothing
        Me.lblPrintSettings.Size = New System.Drawing.Size(292, 20)
        Me.lblPrintSettings.TabIndex = 6
        Me.lblPrintSettings.Text = "Print Settings"
        '
        'btnCloseprintSettings
        '
        Me.btnCloseprintSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseprintSettings.Image = My.Resources.Resources.close_NW
        Me.btnCloseprintSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCloseprintSettings.Location = New System.Drawing.Point(206, 164)
        Me.btnCloseprintSettings.Name = "btnCloseprintSettings"
        Me.btnCloseprintSettings.Size = New System.Drawing.Size(89, 29)
        Me.btnCloseprintSettings.TabIndex = 9
        Me.btnCloseprintSettings.Text = "Close "
        Me.btnCloseprintSettings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCloseprintSettings.UseVisualStyleBackColor = True
        '
        'batchDisplay
        '
        Me.batchDisplay.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.batchDisplay.ColumnCount = 1
        Me.batchDisplay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.batchDisplay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.batchDisplay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.batchDisplay.Controls.Add(Me.DGVBatch, 0, 1)
        Me.batchDisplay.Controls.Add(Me.LabelDCS9, 0, 0)
        Me.batchDisplay.Location = New System.Drawing.Point(50, 152)
        Me.batchDisplay.Name = "batchDisplay"
        Me.batchDisplay.RowCount = 3
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.16505!))
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 88.83495!))
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.batchDisplay.Size = New System.Drawing.Size(674, 318)
        Me.batchDisplay.TabIndex = 7
        Me.batchDisplay.Visible = False
        '
        'DGVBatch
        '
        Me.DGVBatch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVBatch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVBatch.Location = New System.Drawing.Point(6, 40)
        Me.DGVBatch.MultiSelect = False
        Me.DGVBatch.Name = "DGVBatch"
        Me.DGVBatch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVBatch.Size = New System.Drawing.Size(662, 248)
        Me.DGVBatch.TabIndex = 0
        '
        'LabelDCS9
        '
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS9.Location = New System.Drawing.Point(6, 17)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(662, 17)
        Me.LabelDCS9.TabIndex = 1
        Me.LabelDCS9.Text = "Batches With different MRP / Expiry Found .Select Correct batch and Click Enter"
        Me.LabelDCS9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelHold
        '
        Me.panelHold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelHold.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.panelHold.Location = New System.Drawing.Point(404, 36)
        Me.panelHold.Name = "panelHold"
        Me.panelHold.Size = New System.Drawing.Size(661, 563)
        Me.panelHold.TabIndex = 3
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 5
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.60126!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.46625!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.10656!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.82593!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSearchVchtype, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbVchtype, 1, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.BtnAllShow, 4, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.DGVBillSearch, 1, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnOKHold, 3, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.BtnCloseHold, 4, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS6, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSearchVchNo, 1, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 7
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.223881!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.258065!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.036217!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 61.36821!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.1068!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(657, 559)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'lblSearchVchtype
        '
        Me.lblSearchVchtype.AutoSize = True
        Me.lblSearchVchtype.DisableRightButtonSwap = False
        Me.lblSearchVchtype.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSearchVchtype.Location = New System.Drawing.Point(153, 33)
        Me.lblSearchVchtype.Name = "lblSearchVchtype"
        Me.lblSearchVchtype.SecondaryText = Nothing
        Me.lblSearchVchtype.Size = New System.Drawing.Size(265, 17)
        Me.lblSearchVchtype.TabIndex = 0
        Me.lblSearchVchtype.Text = "VoucherType"
        '
        'cmbVchtype
        '
        Me.cmbVchtype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbVchtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVchtype.FocusBackColor = System.Drawing.Color.White
        Me.cmbVchtype.FocusForeColor = System.Drawing.Color.Black
        Me.cmbVchtype.FormattingEnabled = True
        Me.cmbVchtype.Location = New System.Drawing.Point(153, 53)
        Me.cmbVchtype.Name = "cmbVchtype"
        Me.cmbVchtype.Size = New System.Drawing.Size(265, 25)
        Me.cmbVchtype.StrictItemSelect = False
        Me.cmbVchtype.SuppressNavigation = False
        Me.cmbVchtype.TabIndex = 1
        '
        'BtnAllShow
        '
        Me.BtnAllShow.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtnAllShow.AutoSize = True
        Me.BtnAllShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnAllShow.Image = My.Resources.Resources.search
        Me.BtnAllShow.Location = New System.Drawing.Point(578, 53)
        Me.BtnAllShow.Name = "BtnAllShow"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.BtnAllShow, 2)
        Me.BtnAllShow.Size = New System.Drawing.Size(76, 60)
        Me.BtnAllShow.TabIndex = 5
        Me.BtnAllShow.TabStop = True
        Me.BtnAllShow.UseVisualStyleBackColor = True
        '
        'DGVBillSearch
        '
        Me.DGVBillSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.DGVBillSearch, 4)
        Me.DGVBillSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVBillSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVBillSearch.Location = New System.Drawing.Point(153, 119)
        Me.DGVBillSearch.Name = "DGVBillSearch"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.DGVBillSearch, 2)
        Me.DGVBillSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVBillSearch.Size = New System.Drawing.Size(501, 399)
        Me.DGVBillSearch.TabIndex = 6
        '
        'btnOKHold
        '
        Me.btnOKHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOKHold.Image = My.Resources.Resources.enter_30_x30
        Me.btnOKHold.Location = New System.Drawing.Point(502, 524)
        Me.btnOKHold.Name = "btnOKHold"
        Me.btnOKHold.Size = New System.Drawing.Size(70, 32)
        Me.btnOKHold.TabIndex = 7
        Me.btnOKHold.UseVisualStyleBackColor = True
        '
        'BtnCloseHold
        '
        Me.BtnCloseHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnCloseHold.Image = My.Resources.Resources.close_NW
        Me.BtnCloseHold.Location = New System.Drawing.Point(578, 524)
        Me.BtnCloseHold.Name = "BtnCloseHold"
        Me.BtnCloseHold.Size = New System.Drawing.Size(76, 32)
        Me.BtnCloseHold.TabIndex = 8
        Me.BtnCloseHold.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS6
        '
        Me.TableLayoutPanelDCS6.ColumnCount = 1
        Me.TableLayoutPanelDCS6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btntransform, 0, 2)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnCancelledShow, 0, 1)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnholdshow, 0, 0)
        Me.TableLayoutPanelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS6.Location = New System.Drawing.Point(3, 53)
        Me.TableLayoutPanelDCS6.Name = "TableLayoutPanelDCS6"
        Me.TableLayoutPanelDCS6.RowCount = 7
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.TableLayoutPanelDCS6, 5)
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS6.Size = New System.Drawing.Size(144, 503)
        Me.TableLayoutPanelDCS6.TabIndex = 9
        '
        'btntransform
        '
        Me.btntransform.AutoSize = True
        Me.btntransform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btntransform.Image = My.Resources.Resources.Purchase_return
        Me.btntransform.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntransform.Location = New System.Drawing.Point(3, 163)
        Me.btntransform.Name = "btntransform"
        Me.btntransform.Size = New System.Drawing.Size(138, 74)
        Me.btntransform.TabIndex = 3
        Me.btntransform.Text = "Transform"
        Me.btntransform.UseVisualStyleBackColor = True
        Me.btntransform.Visible = False
        '
        'btnCancelledShow
        '
        Me.btnCancelledShow.AutoSize = True
        Me.btnCancelledShow.Checked = True
        Me.btnCancelledShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancelledShow.Image = My.Resources.Resources.cancel
        Me.btnCancelledShow.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelledShow.Location = New System.Drawing.Point(3, 83)
        Me.btnCancelledShow.Name = "btnCancelledShow"
        Me.btnCancelledShow.Size = New System.Drawing.Size(138, 74)
        Me.btnCancelledShow.TabIndex = 4
        Me.btnCancelledShow.TabStop = True
        Me.btnCancelledShow.Text = "Cancelled"
        Me.btnCancelledShow.UseVisualStyleBackColor = True
        '
        'btnholdshow
        '
        Me.btnholdshow.AutoSize = True
        Me.btnholdshow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnholdshow.Image = My.Resources.Resources.Hold
        Me.btnholdshow.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnholdshow.Location = New System.Drawing.Point(3, 3)
        Me.btnholdshow.Name = "btnholdshow"
        Me.btnholdshow.Size = New System.Drawing.Size(138, 74)
        Me.btnholdshow.TabIndex = 5
        Me.btnholdshow.Text = "Hold"
        Me.btnholdshow.UseVisualStyleBackColor = True
        '
        'txtSearchVchNo
        '
        Me.txtSearchVchNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtSearchVchNo.DecimalPlaces = 0
        Me.txtSearchVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchVchNo.FocusBackColor = System.Drawing.Color.White
        Me.txtSearchVchNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearchVchNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearchVchNo.ForeColor = System.Drawing.Color.Silver
        Me.txtSearchVchNo.InlineText = "Voucher No no Search"
        Me.txtSearchVchNo.IsNegativeAllowed = False
        Me.txtSearchVchNo.Location = New System.Drawing.Point(153, 89)
        Me.txtSearchVchNo.MaxLines = 0R
        Me.txtSearchVchNo.MaxValue = 0R
        Me.txtSearchVchNo.MinValue = 0R
        Me.txtSearchVchNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearchVchNo.Name = "txtSearchVchNo"
        Me.txtSearchVchNo.ShowSearchButton = False
        Me.txtSearchVchNo.Size = New System.Drawing.Size(265, 25)
        Me.txtSearchVchNo.SuppressNavigation = False
        Me.txtSearchVchNo.TabIndex = 2
        Me.txtSearchVchNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._2DecimalPoint
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.Label2, 5)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(651, 24)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Advanced Features"
        '
        'dgvAccounts
        '
        Me.dgvAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DESC, Me.TaxPer, Me.Amount, Me.DrLID, Me.DrLedger, Me.CrLID, Me.CrLedger})
        Me.panelAccounts.SetColumnSpan(Me.dgvAccounts, 2)
        Me.dgvAccounts.Location = New System.Drawing.Point(3, 44)
        Me.dgvAccounts.Name = "dgvAccounts"
        Me.dgvAccounts.Size = New System.Drawing.Size(484, 222)
        Me.dgvAccounts.TabIndex = 10
        '
        'DESC
        '
        Me.DESC.HeaderText = "DESC"
        Me.DESC.Name = "DESC"
        Me.DESC.ReadOnly = True
        '
        'TaxPer
        '
        Me.TaxPer.HeaderText = "TaxPer"
        Me.TaxPer.Name = "TaxPer"
        '
        'Amount
        '
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        '
        'DrLID
        '
        Me.DrLID.HeaderText = "DRLID"
        Me.DrLID.Name = "DrLID"
        Me.DrLID.ReadOnly = True
        '
        'DrLedger
        '
        Me.DrLedger.HeaderText = "DrLedger"
        Me.DrLedger.Name = "DrLedger"
        Me.DrLedger.ReadOnly = True
        '
        'CrLID
        '
        Me.CrLID.HeaderText = "CrLID"
        Me.CrLID.Name = "CrLID"
        Me.CrLID.ReadOnly = True
        '
        'CrLedger
        '
        Me.CrLedger.HeaderText = "CrLedger"
        Me.CrLedger.Name = "CrLedger"
        Me.CrLedger.ReadOnly = True
        '
        'btnAccounts
        '
        Me.btnAccounts.Location = New System.Drawing.Point(3, 3)
        Me.btnAccounts.Name = "btnAccounts"
        Me.btnAccounts.Size = New System.Drawing.Size(98, 33)
        Me.btnAccounts.TabIndex = 11
        Me.btnAccounts.Text = "btnAccounts"
        Me.btnAccounts.UseVisualStyleBackColor = True
        '
        'panelAccounts
        '
        Me.panelAccounts.ColumnCount = 2
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.Controls.Add(Me.btnAccounts, 0, 0)
        Me.panelAccounts.Controls.Add(Me.dgvAccounts, 0, 1)
        Me.panelAccounts.Location = New System.Drawing.Point(280, 0)
        Me.panelAccounts.Name = "panelAccounts"
        Me.panelAccounts.RowCount = 2
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.24164!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 84.75836!))
        Me.panelAccounts.Size = New System.Drawing.Size(490, 269)
        Me.panelAccounts.TabIndex = 8
        '
        'frmRepacking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 603)
        Me.Controls.Add(Me.tlpmaintable)
        Me.Controls.Add(Me.batchDisplay)
        Me.Controls.Add(Me.panelPrintSettings)
        Me.Controls.Add(Me.panelAccounts)
        Me.Controls.Add(Me.panelsearch)
        Me.Controls.Add(Me.panelHold)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmRepacking"
        Me.Text = "Repacking"
        Me.tlpmaintable.ResumeLayout(False)
        Me.tabItems.ResumeLayout(False)
        Me.tpgFinishedProduct.ResumeLayout(False)
        Me.tlbgrid.ResumeLayout(False)
        Me.tlbgrid.PerformLayout()
        CType(Me.DGVItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgRawMaterials.ResumeLayout(False)
        Me.tlbRawMaterials.ResumeLayout(False)
        Me.tlbRawMaterials.PerformLayout()
        CType(Me.dgvItemRaw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemMasterRaw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgScrap.ResumeLayout(False)
        Me.tlbScrap.ResumeLayout(False)
        Me.tlbScrap.PerformLayout()
        CType(Me.dgvItemScrap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemMasterScrap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpDCS2.ResumeLayout(False)
        Me.tlpDCS2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.tlpAmount.ResumeLayout(False)
        CType(Me.dgvCalculation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS5.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.PerformLayout()
        Me.tlpPhysicalStock.ResumeLayout(False)
        Me.tlpPhysicalStock.PerformLayout()
        Me.TableLayoutPanelDCS8.ResumeLayout(False)
        Me.TableLayoutPanelDCS8.PerformLayout()
        Me.panelsearch.ResumeLayout(False)
        Me.tlpitem.ResumeLayout(False)
        Me.tlpitem.PerformLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPrintSettings.ResumeLayout(False)
        Me.tlpPrint.ResumeLayout(False)
        Me.tlpPrint.PerformLayout()
        Me.batchDisplay.ResumeLayout(False)
        Me.batchDisplay.PerformLayout()
        CType(Me.DGVBatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelHold.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        CType(Me.DGVBillSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS6.ResumeLayout(False)
        Me.TableLayoutPanelDCS6.PerformLayout()
        CType(Me.dgvAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAccounts.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
