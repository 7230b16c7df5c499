Partial Class frmItemMaster
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tgsActive = New JCS.ToggleSwitch()
        Me.PtbPhoto = New System.Windows.Forms.PictureBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnDeletePhoto = New System.Windows.Forms.Button()
        Me.txtImagePath = New DCSCustomControls.TextBoxDCS()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.BtnItemHistory = New System.Windows.Forms.Button()
        Me.chkMemory = New System.Windows.Forms.CheckBox()
        Me.FBDB = New System.Windows.Forms.FolderBrowserDialog()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tlpItemMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tlpItemColumns = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnDepartment = New System.Windows.Forms.Button()
        Me.cmbDepartment = New DCSCustomControls.ComboBoxDCS()
        Me.lblItemMasterDepartment = New DCSCustomControls.LabelDCS()
        Me.txtAddCharges = New DCSCustomControls.TextBoxDCS()
        Me.cboMeasurement = New DCSCustomControls.ComboBoxDCS()
        Me.txtNotes = New DCSCustomControls.TextBoxDCS()
        Me.txtMaxRate = New DCSCustomControls.TextBoxDCS()
        Me.lblMeasurement = New DCSCustomControls.LabelDCS()
        Me.lblAdditionalcharge = New DCSCustomControls.LabelDCS()
        Me.lblMaxRate = New DCSCustomControls.LabelDCS()
        Me.txtAgentCommission = New DCSCustomControls.TextBoxDCS()
        Me.lblNotes = New DCSCustomControls.LabelDCS()
        Me.lblAgentCommission = New DCSCustomControls.LabelDCS()
        Me.lblMinRate = New DCSCustomControls.LabelDCS()
        Me.lblROL = New DCSCustomControls.LabelDCS()
        Me.lblItemName = New DCSCustomControls.LabelDCS()
        Me.txtROL = New DCSCustomControls.TextBoxDCS()
        Me.txtItemName = New DCSCustomControls.TextBoxDCS()
        Me.txtMaxQty = New DCSCustomControls.TextBoxDCS()
        Me.lblMaximumQty = New DCSCustomControls.LabelDCS()
        Me.txtMinQty = New DCSCustomControls.TextBoxDCS()
        Me.txtPartCode = New DCSCustomControls.TextBoxDCS()
        Me.lblMinqty = New DCSCustomControls.LabelDCS()
        Me.lblItemMasterPartNo = New DCSCustomControls.LabelDCS()
        Me.lblItemMasterHSNCode = New DCSCustomControls.LabelDCS()
        Me.lblRack = New DCSCustomControls.LabelDCS()
        Me.lblProductType = New DCSCustomControls.LabelDCS()
        Me.lblItemCode = New DCSCustomControls.LabelDCS()
        Me.lblItemMasterCategory = New DCSCustomControls.LabelDCS()
        Me.txtUPC = New DCSCustomControls.TextBoxDCS()
        Me.TxtRack = New DCSCustomControls.TextBoxDCS()
        Me.cmbProductType = New DCSCustomControls.ComboBoxDCS()
        Me.txtItemCode = New DCSCustomControls.TextBoxDCS()
        Me.cmbmanufacturer = New DCSCustomControls.ComboBoxDCS()
        Me.lblItemMasterManufacture = New DCSCustomControls.LabelDCS()
        Me.cmbcategory = New DCSCustomControls.ComboBoxDCS()
        Me.btnCategory = New System.Windows.Forms.Button()
        Me.txtItemCodeUniCode = New DCSCustomControls.TextBoxDCS()
        Me.lblUPC = New DCSCustomControls.LabelDCS()
        Me.txtItemNameUnicode = New DCSCustomControls.TextBoxDCS()
        Me.btnManufacturer = New System.Windows.Forms.Button()
        Me.cmbHSN = New DCSCustomControls.ComboBoxDCS()
        Me.lblUniItemName = New DCSCustomControls.LabelDCS()
        Me.lblItemMasterUnit = New DCSCustomControls.LabelDCS()
        Me.cmbUnit = New DCSCustomControls.ComboBoxDCS()
        Me.btnHSNCode = New System.Windows.Forms.Button()
        Me.btnBatchCode = New System.Windows.Forms.Button()
        Me.lblProductDescription = New DCSCustomControls.LabelDCS()
        Me.txtProductDescription = New DCSCustomControls.TextBoxDCS()
        Me.txtMinRate = New DCSCustomControls.TextBoxDCS()
        Me.lblUniItemCode = New DCSCustomControls.LabelDCS()
        Me.tgsExpiry = New System.Windows.Forms.CheckBox()
        Me.cmbBatchMode = New DCSCustomControls.ComboBoxDCS()
        Me.cmbProductGroup = New DCSCustomControls.ComboBoxDCS()
        Me.lblProductGroup = New DCSCustomControls.LabelDCS()
        Me.lblBatchMode = New DCSCustomControls.LabelDCS()
        Me.btnProductGroup = New System.Windows.Forms.Button()
        Me.flpBorder = New System.Windows.Forms.FlowLayoutPanel()
        Me.tlpDuplicateItems = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvDuplicateItems = New System.Windows.Forms.DataGridView()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.tlpTaxDetails = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvTaxClass = New System.Windows.Forms.DataGridView()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.tlpRatewithTax = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvRateWithTax = New System.Windows.Forms.DataGridView()
        Me.RateTYpe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExclRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InclRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Profit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.tabRates = New TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl()
        Me.ItemRates = New System.Windows.Forms.TabPage()
        Me.flpItemRates = New System.Windows.Forms.FlowLayoutPanel()
        Me.tlpBatchCode = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblBatchCode = New DCSCustomControls.LabelDCS()
        Me.txtBatchCode = New DCSCustomControls.TextBoxDCS()
        Me.TLPpRATE = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtPrate = New DCSCustomControls.TextBoxDCS()
        Me.lblPrate = New DCSCustomControls.LabelDCS()
        Me.txtPrateIncl = New DCSCustomControls.LabelDCS()
        Me.txtPrateExcl = New DCSCustomControls.LabelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.tlpMRP = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtMRP = New DCSCustomControls.TextBoxDCS()
        Me.lblMRP = New DCSCustomControls.LabelDCS()
        Me.tlpSrate1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtSRate1 = New DCSCustomControls.TextBoxDCS()
        Me.lblSrate1 = New DCSCustomControls.LabelDCS()
        Me.txtSRate1Per = New DCSCustomControls.TextBoxDCS()
        Me.tlpSrate2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSRate2 = New DCSCustomControls.LabelDCS()
        Me.txtSRate2 = New DCSCustomControls.TextBoxDCS()
        Me.txtSRate2Per = New DCSCustomControls.TextBoxDCS()
        Me.tlpSrate3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtSRate3 = New DCSCustomControls.TextBoxDCS()
        Me.lblSrate3 = New DCSCustomControls.LabelDCS()
        Me.txtSRate3Per = New DCSCustomControls.TextBoxDCS()
        Me.tlpSrate4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtSRate4 = New DCSCustomControls.TextBoxDCS()
        Me.lblSrate4 = New DCSCustomControls.LabelDCS()
        Me.txtSRate4Per = New DCSCustomControls.TextBoxDCS()
        Me.tlpSrate5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtSRate5 = New DCSCustomControls.TextBoxDCS()
        Me.lblSrate5 = New DCSCustomControls.LabelDCS()
        Me.txtSRate5Per = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS11 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbPrate = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.ExistingBatch = New System.Windows.Forms.TabPage()
        Me.tlpBatchDetails = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvBatchDetails = New System.Windows.Forms.DataGridView()
        Me.BtnCreateNewBatch = New System.Windows.Forms.Button()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tlpImage = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS8 = New DCSCustomControls.TableLayoutPanelDCS()
        CType(Me.PtbPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tlpItemMain.SuspendLayout()
        Me.tlpItemColumns.SuspendLayout()
        Me.flpBorder.SuspendLayout()
        Me.tlpDuplicateItems.SuspendLayout()
        CType(Me.dgvDuplicateItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTaxDetails.SuspendLayout()
        CType(Me.dgvTaxClass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpRatewithTax.SuspendLayout()
        CType(Me.dgvRateWithTax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.tabRates.SuspendLayout()
        Me.ItemRates.SuspendLayout()
        Me.flpItemRates.SuspendLayout()
        Me.tlpBatchCode.SuspendLayout()
        Me.TLPpRATE.SuspendLayout()
        Me.tlpMRP.SuspendLayout()
        Me.tlpSrate1.SuspendLayout()
        Me.tlpSrate2.SuspendLayout()
        Me.tlpSrate3.SuspendLayout()
        Me.tlpSrate4.SuspendLayout()
        Me.tlpSrate5.SuspendLayout()
        Me.TableLayoutPanelDCS11.SuspendLayout()
        Me.ExistingBatch.SuspendLayout()
        Me.tlpBatchDetails.SuspendLayout()
        CType(Me.dgvBatchDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.tlpImage.SuspendLayout()
        Me.TableLayoutPanelDCS8.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(101, 34)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "&Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(110, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 34)
        Me.btnClose.TabIndex = 28
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tgsActive
        '
        Me.tgsActive.Location = New System.Drawing.Point(3, 285)
        Me.tgsActive.Name = "tgsActive"
        Me.tgsActive.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsActive.OffText = "Deactive"
        Me.tgsActive.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsActive.OnText = "Active"
        Me.tgsActive.Size = New System.Drawing.Size(197, 22)
        Me.tgsActive.TabIndex = 29
        Me.tgsActive.TabStop = False
        '
        'PtbPhoto
        '
        Me.PtbPhoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PtbPhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PtbPhoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PtbPhoto.Image = My.Resources.Resources.itemimage
        Me.PtbPhoto.Location = New System.Drawing.Point(3, 3)
        Me.PtbPhoto.Name = "PtbPhoto"
        Me.tlpImage.SetRowSpan(Me.PtbPhoto, 3)
        Me.PtbPhoto.Size = New System.Drawing.Size(602, 432)
        Me.PtbPhoto.TabIndex = 73
        Me.PtbPhoto.TabStop = False
        '
        'btnSearch
        '
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = My.Resources.Resources.search_NW
        Me.btnSearch.Location = New System.Drawing.Point(3, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(55, 31)
        Me.btnSearch.TabIndex = 66
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Image = My.Resources.Resources.image_upload
        Me.btnBrowse.Location = New System.Drawing.Point(611, 3)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(120, 79)
        Me.btnBrowse.TabIndex = 67
        Me.btnBrowse.TabStop = False
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnDeletePhoto
        '
        Me.btnDeletePhoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDeletePhoto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeletePhoto.Image = My.Resources.Resources.Delete
        Me.btnDeletePhoto.Location = New System.Drawing.Point(611, 88)
        Me.btnDeletePhoto.Name = "btnDeletePhoto"
        Me.btnDeletePhoto.Size = New System.Drawing.Size(120, 87)
        Me.btnDeletePhoto.TabIndex = 68
        Me.btnDeletePhoto.TabStop = False
        Me.btnDeletePhoto.UseVisualStyleBackColor = True
        '
        'txtImagePath
        '
        Me.txtImagePath.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtImagePath.DecimalPlaces = 0
        Me.txtImagePath.Enabled = False
        Me.txtImagePath.FocusBackColor = System.Drawing.Color.White
        Me.txtImagePath.FocusForeColor = System.Drawing.Color.Black
        Me.txtImagePath.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtImagePath.ForeColor = System.Drawing.Color.Silver
        Me.txtImagePath.InlineText = Nothing
        Me.txtImagePath.IsNegativeAllowed = False
        Me.txtImagePath.Location = New System.Drawing.Point(3, 441)
        Me.txtImagePath.MaxLength = 500
        Me.txtImagePath.MaxLines = 0R
        Me.txtImagePath.MaxValue = 0R
        Me.txtImagePath.MinValue = 0R
        Me.txtImagePath.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.ShowSearchButton = False
        Me.txtImagePath.Size = New System.Drawing.Size(601, 25)
        Me.txtImagePath.SuppressNavigation = False
        Me.txtImagePath.TabIndex = 74
        Me.txtImagePath.TabStop = False
        Me.txtImagePath.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'btnSettings
        '
        Me.btnSettings.FlatAppearance.BorderSize = 0
        Me.btnSettings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.Image = My.Resources.Resources.setting_NW
        Me.btnSettings.Location = New System.Drawing.Point(64, 3)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(55, 31)
        Me.btnSettings.TabIndex = 75
        Me.btnSettings.TabStop = False
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'BtnItemHistory
        '
        Me.BtnItemHistory.FlatAppearance.BorderSize = 0
        Me.BtnItemHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnItemHistory.Image = My.Resources.Resources.bugjet
        Me.BtnItemHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnItemHistory.Location = New System.Drawing.Point(125, 3)
        Me.BtnItemHistory.Name = "BtnItemHistory"
        Me.BtnItemHistory.Size = New System.Drawing.Size(55, 31)
        Me.BtnItemHistory.TabIndex = 110
        Me.BtnItemHistory.TabStop = False
        Me.BtnItemHistory.UseVisualStyleBackColor = True
        '
        'chkMemory
        '
        Me.chkMemory.AutoSize = True
        Me.chkMemory.Location = New System.Drawing.Point(3, 258)
        Me.chkMemory.Name = "chkMemory"
        Me.chkMemory.Size = New System.Drawing.Size(134, 21)
        Me.chkMemory.TabIndex = 115
        Me.chkMemory.TabStop = False
        Me.chkMemory.Text = "Memorise window"
        Me.chkMemory.UseVisualStyleBackColor = True
        '
        'OFD
        '
        Me.OFD.FileName = "OpenFileDialog1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(748, 547)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tlpItemMain)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(740, 517)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Item Entry Details"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tlpItemMain
        '
        Me.tlpItemMain.ColumnCount = 2
        Me.tlpItemMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.tlpItemMain.Controls.Add(Me.tlpItemColumns, 0, 0)
        Me.tlpItemMain.Controls.Add(Me.flpBorder, 1, 0)
        Me.tlpItemMain.Controls.Add(Me.FlowLayoutPanel2, 1, 2)
        Me.tlpItemMain.Controls.Add(Me.tabRates, 0, 1)
        Me.tlpItemMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpItemMain.Location = New System.Drawing.Point(3, 3)
        Me.tlpItemMain.Name = "tlpItemMain"
        Me.tlpItemMain.RowCount = 3
        Me.tlpItemMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 113.0!))
        Me.tlpItemMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.tlpItemMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpItemMain.Size = New System.Drawing.Size(734, 511)
        Me.tlpItemMain.TabIndex = 54
        '
        'tlpItemColumns
        '
        Me.tlpItemColumns.AutoScroll = True
        Me.tlpItemColumns.ColumnCount = 3
        Me.tlpItemColumns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemColumns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 276.0!))
        Me.tlpItemColumns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpItemColumns.Controls.Add(Me.btnDepartment, 2, 4)
        Me.tlpItemColumns.Controls.Add(Me.cmbDepartment, 1, 4)
        Me.tlpItemColumns.Controls.Add(Me.lblItemMasterDepartment, 0, 4)
        Me.tlpItemColumns.Controls.Add(Me.txtAddCharges, 1, 23)
        Me.tlpItemColumns.Controls.Add(Me.cboMeasurement, 1, 25)
        Me.tlpItemColumns.Controls.Add(Me.txtNotes, 1, 24)
        Me.tlpItemColumns.Controls.Add(Me.txtMaxRate, 1, 21)
        Me.tlpItemColumns.Controls.Add(Me.lblMeasurement, 0, 25)
        Me.tlpItemColumns.Controls.Add(Me.lblAdditionalcharge, 0, 23)
        Me.tlpItemColumns.Controls.Add(Me.lblMaxRate, 0, 21)
        Me.tlpItemColumns.Controls.Add(Me.txtAgentCommission, 1, 22)
        Me.tlpItemColumns.Controls.Add(Me.lblNotes, 0, 24)
        Me.tlpItemColumns.Controls.Add(Me.lblAgentCommission, 0, 22)
        Me.tlpItemColumns.Controls.Add(Me.lblMinRate, 0, 20)
        Me.tlpItemColumns.Controls.Add(Me.lblROL, 0, 17)
        Me.tlpItemColumns.Controls.Add(Me.lblItemName, 0, 0)
        Me.tlpItemColumns.Controls.Add(Me.txtROL, 1, 17)
        Me.tlpItemColumns.Controls.Add(Me.txtItemName, 1, 0)
        Me.tlpItemColumns.Controls.Add(Me.txtMaxQty, 1, 19)
        Me.tlpItemColumns.Controls.Add(Me.lblMaximumQty, 0, 19)
        Me.tlpItemColumns.Controls.Add(Me.txtMinQty, 1, 18)
        Me.tlpItemColumns.Controls.Add(Me.txtPartCode, 1, 14)
        Me.tlpItemColumns.Controls.Add(Me.lblMinqty, 0, 18)
        Me.tlpItemColumns.Controls.Add(Me.lblItemMasterPartNo, 0, 14)
        Me.tlpItemColumns.Controls.Add(Me.lblItemMasterHSNCode, 0, 6)
        Me.tlpItemColumns.Controls.Add(Me.lblRack, 0, 8)
        Me.tlpItemColumns.Controls.Add(Me.lblProductType, 0, 13)
        Me.tlpItemColumns.Controls.Add(Me.lblItemCode, 0, 1)
        Me.tlpItemColumns.Controls.Add(Me.lblItemMasterCategory, 0, 3)
        Me.tlpItemColumns.Controls.Add(Me.txtUPC, 1, 15)
        Me.tlpItemColumns.Controls.Add(Me.TxtRack, 1, 8)
        Me.tlpItemColumns.Controls.Add(Me.cmbProductType, 1, 13)
        Me.tlpItemColumns.Controls.Add(Me.txtItemCode, 1, 1)
        Me.tlpItemColumns.Controls.Add(Me.cmbmanufacturer, 1, 2)
        Me.tlpItemColumns.Controls.Add(Me.lblItemMasterManufacture, 0, 2)
        Me.tlpItemColumns.Controls.Add(Me.cmbcategory, 1, 3)
        Me.tlpItemColumns.Controls.Add(Me.btnCategory, 2, 3)
        Me.tlpItemColumns.Controls.Add(Me.txtItemCodeUniCode, 1, 10)
        Me.tlpItemColumns.Controls.Add(Me.lblUPC, 0, 15)
        Me.tlpItemColumns.Controls.Add(Me.txtItemNameUnicode, 1, 9)
        Me.tlpItemColumns.Controls.Add(Me.btnManufacturer, 2, 2)
        Me.tlpItemColumns.Controls.Add(Me.cmbHSN, 1, 6)
        Me.tlpItemColumns.Controls.Add(Me.lblUniItemName, 0, 9)
        Me.tlpItemColumns.Controls.Add(Me.lblItemMasterUnit, 0, 7)
        Me.tlpItemColumns.Controls.Add(Me.cmbUnit, 1, 7)
        Me.tlpItemColumns.Controls.Add(Me.btnHSNCode, 2, 6)
        Me.tlpItemColumns.Controls.Add(Me.btnBatchCode, 2, 7)
        Me.tlpItemColumns.Controls.Add(Me.lblProductDescription, 0, 16)
        Me.tlpItemColumns.Controls.Add(Me.txtProductDescription, 1, 16)
        Me.tlpItemColumns.Controls.Add(Me.txtMinRate, 1, 20)
        Me.tlpItemColumns.Controls.Add(Me.lblUniItemCode, 0, 10)
        Me.tlpItemColumns.Controls.Add(Me.tgsExpiry, 1, 11)
        Me.tlpItemColumns.Controls.Add(Me.cmbBatchMode, 1, 5)
        Me.tlpItemColumns.Controls.Add(Me.cmbProductGroup, 1, 12)
        Me.tlpItemColumns.Controls.Add(Me.lblProductGroup, 0, 12)
        Me.tlpItemColumns.Controls.Add(Me.lblBatchMode, 0, 5)
        Me.tlpItemColumns.Controls.Add(Me.btnProductGroup, 2, 12)
        Me.tlpItemColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpItemColumns.Location = New System.Drawing.Point(3, 3)
        Me.tlpItemColumns.Name = "tlpItemColumns"
        Me.tlpItemColumns.RowCount = 27
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpItemColumns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpItemColumns.Size = New System.Drawing.Size(522, 340)
        Me.tlpItemColumns.TabIndex = 0
        '
        'btnDepartment
        '
        Me.btnDepartment.FlatAppearance.BorderSize = 0
        Me.btnDepartment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDepartment.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepartment.Image = My.Resources.Resources.new_SML
        Me.btnDepartment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDepartment.Location = New System.Drawing.Point(491, 125)
        Me.btnDepartment.Margin = New System.Windows.Forms.Padding(5)
        Me.btnDepartment.Name = "btnDepartment"
        Me.btnDepartment.Size = New System.Drawing.Size(26, 20)
        Me.btnDepartment.TabIndex = 115
        Me.btnDepartment.TabStop = False
        Me.btnDepartment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDepartment.UseVisualStyleBackColor = True
        '
        'cmbDepartment
        '
        Me.cmbDepartment.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDepartment.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDepartment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbDepartment.FocusBackColor = System.Drawing.Color.White
        Me.cmbDepartment.FocusForeColor = System.Drawing.Color.Black
        Me.cmbDepartment.FormattingEnabled = True
        Me.cmbDepartment.Items.AddRange(New Object() {"Tourists", "Families", "Seniors", "Business Traveler", "Deletgates", "Politicians", "Celebrities"})
        Me.cmbDepartment.Location = New System.Drawing.Point(213, 124)
        Me.cmbDepartment.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbDepartment.MaxLength = 50
        Me.cmbDepartment.Name = "cmbDepartment"
        Me.cmbDepartment.Size = New System.Drawing.Size(270, 25)
        Me.cmbDepartment.StrictItemSelect = False
        Me.cmbDepartment.SuppressNavigation = False
        Me.cmbDepartment.TabIndex = 5
        '
        'lblItemMasterDepartment
        '
        Me.lblItemMasterDepartment.AutoSize = True
        Me.lblItemMasterDepartment.DisableRightButtonSwap = False
        Me.lblItemMasterDepartment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemMasterDepartment.Location = New System.Drawing.Point(3, 120)
        Me.lblItemMasterDepartment.Name = "lblItemMasterDepartment"
        Me.lblItemMasterDepartment.SecondaryText = Nothing
        Me.lblItemMasterDepartment.Size = New System.Drawing.Size(204, 30)
        Me.lblItemMasterDepartment.TabIndex = 113
        Me.lblItemMasterDepartment.Text = "Department:"
        Me.lblItemMasterDepartment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddCharges
        '
        Me.txtAddCharges.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtAddCharges.DecimalPlaces = 2
        Me.txtAddCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddCharges.FocusBackColor = System.Drawing.Color.White
        Me.txtAddCharges.FocusForeColor = System.Drawing.Color.Black
        Me.txtAddCharges.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAddCharges.ForeColor = System.Drawing.Color.Silver
        Me.txtAddCharges.InlineText = "Extra Charge"
        Me.txtAddCharges.IsNegativeAllowed = False
        Me.txtAddCharges.Location = New System.Drawing.Point(213, 693)
        Me.txtAddCharges.MaxLength = 10
        Me.txtAddCharges.MaxLines = 0R
        Me.txtAddCharges.MaxValue = 0R
        Me.txtAddCharges.MinValue = 0R
        Me.txtAddCharges.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAddCharges.Name = "txtAddCharges"
        Me.txtAddCharges.ShowSearchButton = False
        Me.txtAddCharges.Size = New System.Drawing.Size(270, 25)
        Me.txtAddCharges.SuppressNavigation = False
        Me.txtAddCharges.TabIndex = 23
        Me.txtAddCharges.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'cboMeasurement
        '
        Me.cboMeasurement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboMeasurement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMeasurement.FocusBackColor = System.Drawing.Color.White
        Me.cboMeasurement.FocusForeColor = System.Drawing.Color.Black
        Me.cboMeasurement.FormattingEnabled = True
        Me.cboMeasurement.Items.AddRange(New Object() {"NOS", "WEIGHT"})
        Me.cboMeasurement.Location = New System.Drawing.Point(213, 799)
        Me.cboMeasurement.Name = "cboMeasurement"
        Me.cboMeasurement.Size = New System.Drawing.Size(270, 25)
        Me.cboMeasurement.StrictItemSelect = False
        Me.cboMeasurement.SuppressNavigation = False
        Me.cboMeasurement.TabIndex = 25
        '
        'txtNotes
        '
        Me.txtNotes.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtNotes.DecimalPlaces = 0
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNotes.FocusBackColor = System.Drawing.Color.White
        Me.txtNotes.FocusForeColor = System.Drawing.Color.Black
        Me.txtNotes.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtNotes.ForeColor = System.Drawing.Color.Silver
        Me.txtNotes.InlineText = "Additional Description About The Item"
        Me.txtNotes.IsNegativeAllowed = False
        Me.txtNotes.Location = New System.Drawing.Point(213, 723)
        Me.txtNotes.MaxLines = 0R
        Me.txtNotes.MaxValue = 0R
        Me.txtNotes.MinValue = 0R
        Me.txtNotes.Multiline = True
        Me.txtNotes.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.ShowSearchButton = False
        Me.txtNotes.Size = New System.Drawing.Size(270, 70)
        Me.txtNotes.SuppressNavigation = False
        Me.txtNotes.TabIndex = 24
        Me.txtNotes.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'txtMaxRate
        '
        Me.txtMaxRate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtMaxRate.DecimalPlaces = 2
        Me.txtMaxRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMaxRate.FocusBackColor = System.Drawing.Color.White
        Me.txtMaxRate.FocusForeColor = System.Drawing.Color.Black
        Me.txtMaxRate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMaxRate.ForeColor = System.Drawing.Color.Silver
        Me.txtMaxRate.InlineText = "Max Rate"
        Me.txtMaxRate.IsNegativeAllowed = False
        Me.txtMaxRate.Location = New System.Drawing.Point(213, 633)
        Me.txtMaxRate.MaxLength = 10
        Me.txtMaxRate.MaxLines = 0R
        Me.txtMaxRate.MaxValue = 0R
        Me.txtMaxRate.MinValue = 0R
        Me.txtMaxRate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMaxRate.Name = "txtMaxRate"
        Me.txtMaxRate.ShowSearchButton = False
        Me.txtMaxRate.Size = New System.Drawing.Size(270, 25)
        Me.txtMaxRate.SuppressNavigation = False
        Me.txtMaxRate.TabIndex = 21
        Me.txtMaxRate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblMeasurement
        '
        Me.lblMeasurement.AutoSize = True
        Me.lblMeasurement.DisableRightButtonSwap = False
        Me.lblMeasurement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMeasurement.Location = New System.Drawing.Point(3, 796)
        Me.lblMeasurement.Name = "lblMeasurement"
        Me.lblMeasurement.SecondaryText = Nothing
        Me.lblMeasurement.Size = New System.Drawing.Size(204, 18)
        Me.lblMeasurement.TabIndex = 112
        Me.lblMeasurement.Text = "Measurement"
        Me.lblMeasurement.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAdditionalcharge
        '
        Me.lblAdditionalcharge.AutoSize = True
        Me.lblAdditionalcharge.DisableRightButtonSwap = False
        Me.lblAdditionalcharge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAdditionalcharge.Location = New System.Drawing.Point(3, 690)
        Me.lblAdditionalcharge.Name = "lblAdditionalcharge"
        Me.lblAdditionalcharge.SecondaryText = Nothing
        Me.lblAdditionalcharge.Size = New System.Drawing.Size(204, 30)
        Me.lblAdditionalcharge.TabIndex = 15
        Me.lblAdditionalcharge.Text = "AdditionalCharge"
        Me.lblAdditionalcharge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMaxRate
        '
        Me.lblMaxRate.AutoSize = True
        Me.lblMaxRate.DisableRightButtonSwap = False
        Me.lblMaxRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMaxRate.Location = New System.Drawing.Point(3, 630)
        Me.lblMaxRate.Name = "lblMaxRate"
        Me.lblMaxRate.SecondaryText = Nothing
        Me.lblMaxRate.Size = New System.Drawing.Size(204, 30)
        Me.lblMaxRate.TabIndex = 2
        Me.lblMaxRate.Text = "Maximum Rate"
        Me.lblMaxRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentCommission
        '
        Me.txtAgentCommission.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtAgentCommission.DecimalPlaces = 2
        Me.txtAgentCommission.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAgentCommission.FocusBackColor = System.Drawing.Color.White
        Me.txtAgentCommission.FocusForeColor = System.Drawing.Color.Black
        Me.txtAgentCommission.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAgentCommission.ForeColor = System.Drawing.Color.Silver
        Me.txtAgentCommission.InlineText = "Agent Comm"
        Me.txtAgentCommission.IsNegativeAllowed = False
        Me.txtAgentCommission.Location = New System.Drawing.Point(213, 663)
        Me.txtAgentCommission.MaxLength = 10
        Me.txtAgentCommission.MaxLines = 0R
        Me.txtAgentCommission.MaxValue = 0R
        Me.txtAgentCommission.MinValue = 0R
        Me.txtAgentCommission.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAgentCommission.Name = "txtAgentCommission"
        Me.txtAgentCommission.ShowSearchButton = False
        Me.txtAgentCommission.Size = New System.Drawing.Size(270, 25)
        Me.txtAgentCommission.SuppressNavigation = False
        Me.txtAgentCommission.TabIndex = 22
        Me.txtAgentCommission.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.DisableRightButtonSwap = False
        Me.lblNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNotes.Location = New System.Drawing.Point(3, 720)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.SecondaryText = Nothing
        Me.lblNotes.Size = New System.Drawing.Size(204, 76)
        Me.lblNotes.TabIndex = 16
        Me.lblNotes.Text = "Notes"
        Me.lblNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAgentCommission
        '
        Me.lblAgentCommission.AutoSize = True
        Me.lblAgentCommission.DisableRightButtonSwap = False
        Me.lblAgentCommission.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAgentCommission.Location = New System.Drawing.Point(3, 660)
        Me.lblAgentCommission.Name = "lblAgentCommission"
        Me.lblAgentCommission.SecondaryText = Nothing
        Me.lblAgentCommission.Size = New System.Drawing.Size(204, 30)
        Me.lblAgentCommission.TabIndex = 4
        Me.lblAgentCommission.Text = "Agent Commission %"
        Me.lblAgentCommission.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMinRate
        '
        Me.lblMinRate.AutoSize = True
        Me.lblMinRate.DisableRightButtonSwap = False
        Me.lblMinRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMinRate.Location = New System.Drawing.Point(3, 600)
        Me.lblMinRate.Name = "lblMinRate"
        Me.lblMinRate.SecondaryText = Nothing
        Me.lblMinRate.Size = New System.Drawing.Size(204, 30)
        Me.lblMinRate.TabIndex = 1
        Me.lblMinRate.Text = "Minimum Rate"
        Me.lblMinRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblROL
        '
        Me.lblROL.AutoSize = True
        Me.lblROL.DisableRightButtonSwap = False
        Me.lblROL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblROL.Location = New System.Drawing.Point(3, 510)
        Me.lblROL.Name = "lblROL"
        Me.lblROL.SecondaryText = Nothing
        Me.lblROL.Size = New System.Drawing.Size(204, 30)
        Me.lblROL.TabIndex = 0
        Me.lblROL.Text = "ROL"
        Me.lblROL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemName
        '
        Me.lblItemName.AutoSize = True
        Me.lblItemName.DisableRightButtonSwap = False
        Me.lblItemName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemName.Location = New System.Drawing.Point(3, 0)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.SecondaryText = Nothing
        Me.lblItemName.Size = New System.Drawing.Size(204, 30)
        Me.lblItemName.TabIndex = 2
        Me.lblItemName.Text = "Item Name: "
        Me.lblItemName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtROL
        '
        Me.txtROL.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtROL.DecimalPlaces = 0
        Me.txtROL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtROL.FocusBackColor = System.Drawing.Color.White
        Me.txtROL.FocusForeColor = System.Drawing.Color.Black
        Me.txtROL.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtROL.ForeColor = System.Drawing.Color.Silver
        Me.txtROL.InlineText = "ReOrder Level"
        Me.txtROL.IsNegativeAllowed = False
        Me.txtROL.Location = New System.Drawing.Point(213, 513)
        Me.txtROL.MaxLength = 10
        Me.txtROL.MaxLines = 0R
        Me.txtROL.MaxValue = 0R
        Me.txtROL.MinValue = 0R
        Me.txtROL.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtROL.Name = "txtROL"
        Me.txtROL.ShowSearchButton = False
        Me.txtROL.Size = New System.Drawing.Size(270, 25)
        Me.txtROL.SuppressNavigation = False
        Me.txtROL.TabIndex = 17
        Me.txtROL.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'txtItemName
        '
        Me.txtItemName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtItemName.DecimalPlaces = 0
        Me.txtItemName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemName.FocusBackColor = System.Drawing.Color.White
        Me.txtItemName.FocusForeColor = System.Drawing.Color.Black
        Me.txtItemName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtItemName.ForeColor = System.Drawing.Color.Silver
        Me.txtItemName.InlineText = "Enter Item Name"
        Me.txtItemName.IsNegativeAllowed = False
        Me.txtItemName.Location = New System.Drawing.Point(213, 4)
        Me.txtItemName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtItemName.MaxLength = 70
        Me.txtItemName.MaxLines = 0R
        Me.txtItemName.MaxValue = 0R
        Me.txtItemName.MinValue = 0R
        Me.txtItemName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ShowSearchButton = False
        Me.txtItemName.Size = New System.Drawing.Size(270, 25)
        Me.txtItemName.SuppressNavigation = False
        Me.txtItemName.TabIndex = 1
        Me.txtItemName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'txtMaxQty
        '
        Me.txtMaxQty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtMaxQty.DecimalPlaces = 0
        Me.txtMaxQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMaxQty.FocusBackColor = System.Drawing.Color.White
        Me.txtMaxQty.FocusForeColor = System.Drawing.Color.Black
        Me.txtMaxQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMaxQty.ForeColor = System.Drawing.Color.Silver
        Me.txtMaxQty.InlineText = "Max Qty can be kept in stock"
        Me.txtMaxQty.IsNegativeAllowed = False
        Me.txtMaxQty.Location = New System.Drawing.Point(213, 573)
        Me.txtMaxQty.MaxLength = 10
        Me.txtMaxQty.MaxLines = 0R
        Me.txtMaxQty.MaxValue = 0R
        Me.txtMaxQty.MinValue = 0R
        Me.txtMaxQty.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMaxQty.Name = "txtMaxQty"
        Me.txtMaxQty.ShowSearchButton = False
        Me.txtMaxQty.Size = New System.Drawing.Size(270, 25)
        Me.txtMaxQty.SuppressNavigation = False
        Me.txtMaxQty.TabIndex = 19
        Me.txtMaxQty.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblMaximumQty
        '
        Me.lblMaximumQty.AutoSize = True
        Me.lblMaximumQty.DisableRightButtonSwap = False
        Me.lblMaximumQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMaximumQty.Location = New System.Drawing.Point(3, 570)
        Me.lblMaximumQty.Name = "lblMaximumQty"
        Me.lblMaximumQty.SecondaryText = Nothing
        Me.lblMaximumQty.Size = New System.Drawing.Size(204, 30)
        Me.lblMaximumQty.TabIndex = 25
        Me.lblMaximumQty.Text = "Maximum Qty"
        Me.lblMaximumQty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMinQty
        '
        Me.txtMinQty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtMinQty.DecimalPlaces = 0
        Me.txtMinQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMinQty.FocusBackColor = System.Drawing.Color.White
        Me.txtMinQty.FocusForeColor = System.Drawing.Color.Black
        Me.txtMinQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMinQty.ForeColor = System.Drawing.Color.Silver
        Me.txtMinQty.InlineText = "Min Qty"
        Me.txtMinQty.IsNegativeAllowed = False
        Me.txtMinQty.Location = New System.Drawing.Point(213, 543)
        Me.txtMinQty.MaxLength = 10
        Me.txtMinQty.MaxLines = 0R
        Me.txtMinQty.MaxValue = 0R
        Me.txtMinQty.MinValue = 0R
        Me.txtMinQty.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMinQty.Name = "txtMinQty"
        Me.txtMinQty.ShowSearchButton = False
        Me.txtMinQty.Size = New System.Drawing.Size(270, 25)
        Me.txtMinQty.SuppressNavigation = False
        Me.txtMinQty.TabIndex = 18
        Me.txtMinQty.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'txtPartCode
        '
        Me.txtPartCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtPartCode.DecimalPlaces = 0
        Me.txtPartCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPartCode.FocusBackColor = System.Drawing.Color.White
        Me.txtPartCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtPartCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPartCode.ForeColor = System.Drawing.Color.Silver
        Me.txtPartCode.InlineText = "Enter The Part Number"
        Me.txtPartCode.IsNegativeAllowed = False
        Me.txtPartCode.Location = New System.Drawing.Point(213, 424)
        Me.txtPartCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPartCode.MaxLength = 50
        Me.txtPartCode.MaxLines = 0R
        Me.txtPartCode.MaxValue = 0R
        Me.txtPartCode.MinValue = 0R
        Me.txtPartCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPartCode.Name = "txtPartCode"
        Me.txtPartCode.ShowSearchButton = False
        Me.txtPartCode.Size = New System.Drawing.Size(270, 25)
        Me.txtPartCode.SuppressNavigation = False
        Me.txtPartCode.TabIndex = 14
        Me.txtPartCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblMinqty
        '
        Me.lblMinqty.AutoSize = True
        Me.lblMinqty.DisableRightButtonSwap = False
        Me.lblMinqty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMinqty.Location = New System.Drawing.Point(3, 540)
        Me.lblMinqty.Name = "lblMinqty"
        Me.lblMinqty.SecondaryText = Nothing
        Me.lblMinqty.Size = New System.Drawing.Size(204, 30)
        Me.lblMinqty.TabIndex = 13
        Me.lblMinqty.Text = "Minimum Qty"
        Me.lblMinqty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemMasterPartNo
        '
        Me.lblItemMasterPartNo.AutoSize = True
        Me.lblItemMasterPartNo.DisableRightButtonSwap = False
        Me.lblItemMasterPartNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemMasterPartNo.Location = New System.Drawing.Point(3, 420)
        Me.lblItemMasterPartNo.Name = "lblItemMasterPartNo"
        Me.lblItemMasterPartNo.SecondaryText = Nothing
        Me.lblItemMasterPartNo.Size = New System.Drawing.Size(204, 30)
        Me.lblItemMasterPartNo.TabIndex = 14
        Me.lblItemMasterPartNo.Text = "PLU/Part Number"
        Me.lblItemMasterPartNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemMasterHSNCode
        '
        Me.lblItemMasterHSNCode.AutoSize = True
        Me.lblItemMasterHSNCode.DisableRightButtonSwap = False
        Me.lblItemMasterHSNCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemMasterHSNCode.Location = New System.Drawing.Point(3, 180)
        Me.lblItemMasterHSNCode.Name = "lblItemMasterHSNCode"
        Me.lblItemMasterHSNCode.SecondaryText = Nothing
        Me.lblItemMasterHSNCode.Size = New System.Drawing.Size(204, 30)
        Me.lblItemMasterHSNCode.TabIndex = 8
        Me.lblItemMasterHSNCode.Text = "Tax Slab / HSN Code (GST /VAT) :"
        Me.lblItemMasterHSNCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRack
        '
        Me.lblRack.AutoSize = True
        Me.lblRack.DisableRightButtonSwap = False
        Me.lblRack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRack.Location = New System.Drawing.Point(3, 240)
        Me.lblRack.Name = "lblRack"
        Me.lblRack.SecondaryText = Nothing
        Me.lblRack.Size = New System.Drawing.Size(204, 30)
        Me.lblRack.TabIndex = 3
        Me.lblRack.Text = "Rack"
        Me.lblRack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProductType
        '
        Me.lblProductType.AutoSize = True
        Me.lblProductType.DisableRightButtonSwap = False
        Me.lblProductType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProductType.Location = New System.Drawing.Point(3, 390)
        Me.lblProductType.Name = "lblProductType"
        Me.lblProductType.SecondaryText = Nothing
        Me.lblProductType.Size = New System.Drawing.Size(204, 30)
        Me.lblProductType.TabIndex = 18
        Me.lblProductType.Text = "Product Type:"
        Me.lblProductType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemCode
        '
        Me.lblItemCode.AutoSize = True
        Me.lblItemCode.DisableRightButtonSwap = False
        Me.lblItemCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemCode.Location = New System.Drawing.Point(3, 30)
        Me.lblItemCode.Name = "lblItemCode"
        Me.lblItemCode.SecondaryText = Nothing
        Me.lblItemCode.Size = New System.Drawing.Size(204, 30)
        Me.lblItemCode.TabIndex = 0
        Me.lblItemCode.Text = "Item Code: "
        Me.lblItemCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemMasterCategory
        '
        Me.lblItemMasterCategory.AutoSize = True
        Me.lblItemMasterCategory.DisableRightButtonSwap = False
        Me.lblItemMasterCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemMasterCategory.Location = New System.Drawing.Point(3, 90)
        Me.lblItemMasterCategory.Name = "lblItemMasterCategory"
        Me.lblItemMasterCategory.SecondaryText = Nothing
        Me.lblItemMasterCategory.Size = New System.Drawing.Size(204, 30)
        Me.lblItemMasterCategory.TabIndex = 6
        Me.lblItemMasterCategory.Text = "Category :"
        Me.lblItemMasterCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUPC
        '
        Me.txtUPC.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtUPC.DecimalPlaces = 0
        Me.txtUPC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUPC.FocusBackColor = System.Drawing.Color.White
        Me.txtUPC.FocusForeColor = System.Drawing.Color.Black
        Me.txtUPC.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtUPC.ForeColor = System.Drawing.Color.Silver
        Me.txtUPC.InlineText = Nothing
        Me.txtUPC.IsNegativeAllowed = False
        Me.txtUPC.Location = New System.Drawing.Point(213, 453)
        Me.txtUPC.MaxLines = 0R
        Me.txtUPC.MaxValue = 0R
        Me.txtUPC.MinValue = 0R
        Me.txtUPC.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtUPC.Name = "txtUPC"
        Me.txtUPC.ShowSearchButton = False
        Me.txtUPC.Size = New System.Drawing.Size(270, 25)
        Me.txtUPC.SuppressNavigation = False
        Me.txtUPC.TabIndex = 15
        Me.txtUPC.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'TxtRack
        '
        Me.TxtRack.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.TxtRack.DecimalPlaces = 0
        Me.TxtRack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtRack.FocusBackColor = System.Drawing.Color.White
        Me.TxtRack.FocusForeColor = System.Drawing.Color.Black
        Me.TxtRack.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.TxtRack.ForeColor = System.Drawing.Color.Silver
        Me.TxtRack.InlineText = "Enter The Rack Name"
        Me.TxtRack.IsNegativeAllowed = False
        Me.TxtRack.Location = New System.Drawing.Point(213, 243)
        Me.TxtRack.MaxLength = 20
        Me.TxtRack.MaxLines = 0R
        Me.TxtRack.MaxValue = 0R
        Me.TxtRack.MinValue = 0R
        Me.TxtRack.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TxtRack.Name = "TxtRack"
        Me.TxtRack.ShowSearchButton = False
        Me.TxtRack.Size = New System.Drawing.Size(270, 25)
        Me.TxtRack.SuppressNavigation = False
        Me.TxtRack.TabIndex = 9
        Me.TxtRack.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'cmbProductType
        '
        Me.cmbProductType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbProductType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProductType.FocusBackColor = System.Drawing.Color.White
        Me.cmbProductType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbProductType.FormattingEnabled = True
        Me.cmbProductType.ItemHeight = 17
        Me.cmbProductType.Items.AddRange(New Object() {"StockItem", "Service"})
        Me.cmbProductType.Location = New System.Drawing.Point(213, 394)
        Me.cmbProductType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbProductType.MaxLength = 50
        Me.cmbProductType.Name = "cmbProductType"
        Me.cmbProductType.Size = New System.Drawing.Size(270, 25)
        Me.cmbProductType.StrictItemSelect = False
        Me.cmbProductType.SuppressNavigation = False
        Me.cmbProductType.TabIndex = 13
        '
        'txtItemCode
        '
        Me.txtItemCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtItemCode.DecimalPlaces = 0
        Me.txtItemCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemCode.FocusBackColor = System.Drawing.Color.White
        Me.txtItemCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtItemCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtItemCode.ForeColor = System.Drawing.Color.Silver
        Me.txtItemCode.InlineText = "Enter Item Code"
        Me.txtItemCode.IsNegativeAllowed = False
        Me.txtItemCode.Location = New System.Drawing.Point(213, 34)
        Me.txtItemCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtItemCode.MaxLength = 70
        Me.txtItemCode.MaxLines = 0R
        Me.txtItemCode.MaxValue = 0R
        Me.txtItemCode.MinValue = 0R
        Me.txtItemCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.ShowSearchButton = False
        Me.txtItemCode.Size = New System.Drawing.Size(270, 25)
        Me.txtItemCode.SuppressNavigation = False
        Me.txtItemCode.TabIndex = 2
        Me.txtItemCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'cmbmanufacturer
        '
        Me.cmbmanufacturer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmanufacturer.FocusBackColor = System.Drawing.Color.White
        Me.cmbmanufacturer.FocusForeColor = System.Drawing.Color.Black
        Me.cmbmanufacturer.FormattingEnabled = True
        Me.cmbmanufacturer.Items.AddRange(New Object() {"Tourists", "Families", "Seniors", "Business Traveler", "Deletgates", "Politicians", "Celebrities"})
        Me.cmbmanufacturer.Location = New System.Drawing.Point(213, 64)
        Me.cmbmanufacturer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbmanufacturer.MaxLength = 50
        Me.cmbmanufacturer.Name = "cmbmanufacturer"
        Me.cmbmanufacturer.Size = New System.Drawing.Size(270, 25)
        Me.cmbmanufacturer.StrictItemSelect = False
        Me.cmbmanufacturer.SuppressNavigation = False
        Me.cmbmanufacturer.TabIndex = 3
        '
        'lblItemMasterManufacture
        '
        Me.lblItemMasterManufacture.AutoSize = True
        Me.lblItemMasterManufacture.DisableRightButtonSwap = False
        Me.lblItemMasterManufacture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemMasterManufacture.Location = New System.Drawing.Point(3, 60)
        Me.lblItemMasterManufacture.Name = "lblItemMasterManufacture"
        Me.lblItemMasterManufacture.SecondaryText = Nothing
        Me.lblItemMasterManufacture.Size = New System.Drawing.Size(204, 30)
        Me.lblItemMasterManufacture.TabIndex = 4
        Me.lblItemMasterManufacture.Text = "Manufacturer"
        Me.lblItemMasterManufacture.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbcategory
        '
        Me.cmbcategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbcategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbcategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcategory.FocusBackColor = System.Drawing.Color.White
        Me.cmbcategory.FocusForeColor = System.Drawing.Color.Black
        Me.cmbcategory.FormattingEnabled = True
        Me.cmbcategory.Items.AddRange(New Object() {"Tourists", "Families", "Seniors", "Business Traveler", "Deletgates", "Politicians", "Celebrities"})
        Me.cmbcategory.Location = New System.Drawing.Point(213, 94)
        Me.cmbcategory.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbcategory.MaxLength = 50
        Me.cmbcategory.Name = "cmbcategory"
        Me.cmbcategory.Size = New System.Drawing.Size(270, 25)
        Me.cmbcategory.StrictItemSelect = False
        Me.cmbcategory.SuppressNavigation = False
        Me.cmbcategory.TabIndex = 4
        '
        'btnCategory
        '
        Me.btnCategory.FlatAppearance.BorderSize = 0
        Me.btnCategory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCategory.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCategory.Image = My.Resources.Resources.new_SML
        Me.btnCategory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCategory.Location = New System.Drawing.Point(491, 95)
        Me.btnCategory.Margin = New System.Windows.Forms.Padding(5)
        Me.btnCategory.Name = "btnCategory"
        Me.btnCategory.Size = New System.Drawing.Size(26, 20)
        Me.btnCategory.TabIndex = 79
        Me.btnCategory.TabStop = False
        Me.btnCategory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCategory.UseVisualStyleBackColor = True
        '
        'txtItemCodeUniCode
        '
        Me.txtItemCodeUniCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtItemCodeUniCode.DecimalPlaces = 0
        Me.txtItemCodeUniCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemCodeUniCode.FocusBackColor = System.Drawing.Color.White
        Me.txtItemCodeUniCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtItemCodeUniCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtItemCodeUniCode.ForeColor = System.Drawing.Color.Silver
        Me.txtItemCodeUniCode.InlineText = "Unicode Of ItemCode"
        Me.txtItemCodeUniCode.IsNegativeAllowed = False
        Me.txtItemCodeUniCode.Location = New System.Drawing.Point(213, 303)
        Me.txtItemCodeUniCode.MaxLength = 50
        Me.txtItemCodeUniCode.MaxLines = 0R
        Me.txtItemCodeUniCode.MaxValue = 0R
        Me.txtItemCodeUniCode.MinValue = 0R
        Me.txtItemCodeUniCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtItemCodeUniCode.Name = "txtItemCodeUniCode"
        Me.txtItemCodeUniCode.ShowSearchButton = False
        Me.txtItemCodeUniCode.Size = New System.Drawing.Size(270, 25)
        Me.txtItemCodeUniCode.SuppressNavigation = False
        Me.txtItemCodeUniCode.TabIndex = 11
        Me.txtItemCodeUniCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblUPC
        '
        Me.lblUPC.AutoSize = True
        Me.lblUPC.DisableRightButtonSwap = False
        Me.lblUPC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUPC.Location = New System.Drawing.Point(3, 450)
        Me.lblUPC.Name = "lblUPC"
        Me.lblUPC.SecondaryText = Nothing
        Me.lblUPC.Size = New System.Drawing.Size(204, 30)
        Me.lblUPC.TabIndex = 104
        Me.lblUPC.Text = "UPC/EAN"
        Me.lblUPC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemNameUnicode
        '
        Me.txtItemNameUnicode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtItemNameUnicode.DecimalPlaces = 0
        Me.txtItemNameUnicode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemNameUnicode.FocusBackColor = System.Drawing.Color.White
        Me.txtItemNameUnicode.FocusForeColor = System.Drawing.Color.Black
        Me.txtItemNameUnicode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtItemNameUnicode.ForeColor = System.Drawing.Color.Silver
        Me.txtItemNameUnicode.InlineText = "Unicode Of ItemName"
        Me.txtItemNameUnicode.IsNegativeAllowed = False
        Me.txtItemNameUnicode.Location = New System.Drawing.Point(213, 273)
        Me.txtItemNameUnicode.MaxLength = 100
        Me.txtItemNameUnicode.MaxLines = 0R
        Me.txtItemNameUnicode.MaxValue = 0R
        Me.txtItemNameUnicode.MinValue = 0R
        Me.txtItemNameUnicode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtItemNameUnicode.Name = "txtItemNameUnicode"
        Me.txtItemNameUnicode.ShowSearchButton = False
        Me.txtItemNameUnicode.Size = New System.Drawing.Size(270, 25)
        Me.txtItemNameUnicode.SuppressNavigation = False
        Me.txtItemNameUnicode.TabIndex = 10
        Me.txtItemNameUnicode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'btnManufacturer
        '
        Me.btnManufacturer.FlatAppearance.BorderSize = 0
        Me.btnManufacturer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManufacturer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnManufacturer.Image = My.Resources.Resources.new_SML
        Me.btnManufacturer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnManufacturer.Location = New System.Drawing.Point(491, 65)
        Me.btnManufacturer.Margin = New System.Windows.Forms.Padding(5)
        Me.btnManufacturer.Name = "btnManufacturer"
        Me.btnManufacturer.Size = New System.Drawing.Size(26, 20)
        Me.btnManufacturer.TabIndex = 78
        Me.btnManufacturer.TabStop = False
        Me.btnManufacturer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnManufacturer.UseVisualStyleBackColor = True
        '
        'cmbHSN
        '
        Me.cmbHSN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbHSN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbHSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbHSN.FocusBackColor = System.Drawing.Color.White
        Me.cmbHSN.FocusForeColor = System.Drawing.Color.Black
        Me.cmbHSN.FormattingEnabled = True
        Me.cmbHSN.Items.AddRange(New Object() {"Tourists", "Families", "Seniors", "Business Traveler", "Deletgates", "Politicians", "Celebrities"})
        Me.cmbHSN.Location = New System.Drawing.Point(213, 184)
        Me.cmbHSN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbHSN.MaxLength = 50
        Me.cmbHSN.Name = "cmbHSN"
        Me.cmbHSN.Size = New System.Drawing.Size(270, 25)
        Me.cmbHSN.StrictItemSelect = False
        Me.cmbHSN.SuppressNavigation = False
        Me.cmbHSN.TabIndex = 7
        '
        'lblUniItemName
        '
        Me.lblUniItemName.AutoSize = True
        Me.lblUniItemName.DisableRightButtonSwap = False
        Me.lblUniItemName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUniItemName.Location = New System.Drawing.Point(3, 270)
        Me.lblUniItemName.Name = "lblUniItemName"
        Me.lblUniItemName.SecondaryText = Nothing
        Me.lblUniItemName.Size = New System.Drawing.Size(204, 30)
        Me.lblUniItemName.TabIndex = 96
        Me.lblUniItemName.Text = "Unicode Item Name"
        Me.lblUniItemName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemMasterUnit
        '
        Me.lblItemMasterUnit.AutoSize = True
        Me.lblItemMasterUnit.DisableRightButtonSwap = False
        Me.lblItemMasterUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemMasterUnit.Location = New System.Drawing.Point(3, 210)
        Me.lblItemMasterUnit.Name = "lblItemMasterUnit"
        Me.lblItemMasterUnit.SecondaryText = Nothing
        Me.lblItemMasterUnit.Size = New System.Drawing.Size(204, 30)
        Me.lblItemMasterUnit.TabIndex = 14
        Me.lblItemMasterUnit.Text = "Unit:"
        Me.lblItemMasterUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbUnit
        '
        Me.cmbUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit.FocusBackColor = System.Drawing.Color.White
        Me.cmbUnit.FocusForeColor = System.Drawing.Color.Black
        Me.cmbUnit.FormattingEnabled = True
        Me.cmbUnit.ItemHeight = 17
        Me.cmbUnit.Items.AddRange(New Object() {"Tourists", "Families", "Seniors", "Business Traveler", "Deletgates", "Politicians", "Celebrities"})
        Me.cmbUnit.Location = New System.Drawing.Point(213, 214)
        Me.cmbUnit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbUnit.MaxLength = 50
        Me.cmbUnit.Name = "cmbUnit"
        Me.cmbUnit.Size = New System.Drawing.Size(270, 25)
        Me.cmbUnit.StrictItemSelect = False
        Me.cmbUnit.SuppressNavigation = False
        Me.cmbUnit.TabIndex = 8
        '
        'btnHSNCode
        '
        Me.btnHSNCode.FlatAppearance.BorderSize = 0
        Me.btnHSNCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHSNCode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHSNCode.Image = My.Resources.Resources.new_SML
        Me.btnHSNCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHSNCode.Location = New System.Drawing.Point(491, 185)
        Me.btnHSNCode.Margin = New System.Windows.Forms.Padding(5)
        Me.btnHSNCode.Name = "btnHSNCode"
        Me.btnHSNCode.Size = New System.Drawing.Size(26, 20)
        Me.btnHSNCode.TabIndex = 80
        Me.btnHSNCode.TabStop = False
        Me.btnHSNCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHSNCode.UseVisualStyleBackColor = True
        '
        'btnBatchCode
        '
        Me.btnBatchCode.FlatAppearance.BorderSize = 0
        Me.btnBatchCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatchCode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBatchCode.Image = My.Resources.Resources.new_SML
        Me.btnBatchCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBatchCode.Location = New System.Drawing.Point(491, 215)
        Me.btnBatchCode.Margin = New System.Windows.Forms.Padding(5)
        Me.btnBatchCode.Name = "btnBatchCode"
        Me.btnBatchCode.Size = New System.Drawing.Size(26, 20)
        Me.btnBatchCode.TabIndex = 83
        Me.btnBatchCode.TabStop = False
        Me.btnBatchCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBatchCode.UseVisualStyleBackColor = True
        '
        'lblProductDescription
        '
        Me.lblProductDescription.AutoSize = True
        Me.lblProductDescription.DisableRightButtonSwap = False
        Me.lblProductDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProductDescription.Location = New System.Drawing.Point(3, 480)
        Me.lblProductDescription.Name = "lblProductDescription"
        Me.lblProductDescription.SecondaryText = Nothing
        Me.lblProductDescription.Size = New System.Drawing.Size(204, 30)
        Me.lblProductDescription.TabIndex = 92
        Me.lblProductDescription.Text = "Description"
        Me.lblProductDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProductDescription
        '
        Me.txtProductDescription.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtProductDescription.DecimalPlaces = 0
        Me.txtProductDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProductDescription.FocusBackColor = System.Drawing.Color.White
        Me.txtProductDescription.FocusForeColor = System.Drawing.Color.Black
        Me.txtProductDescription.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtProductDescription.ForeColor = System.Drawing.Color.Silver
        Me.txtProductDescription.InlineText = "Description Of The Item"
        Me.txtProductDescription.IsNegativeAllowed = False
        Me.txtProductDescription.Location = New System.Drawing.Point(213, 483)
        Me.txtProductDescription.MaxLength = 70
        Me.txtProductDescription.MaxLines = 0R
        Me.txtProductDescription.MaxValue = 0R
        Me.txtProductDescription.MinValue = 0R
        Me.txtProductDescription.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtProductDescription.Name = "txtProductDescription"
        Me.txtProductDescription.ShowSearchButton = False
        Me.txtProductDescription.Size = New System.Drawing.Size(270, 25)
        Me.txtProductDescription.SuppressNavigation = False
        Me.txtProductDescription.TabIndex = 16
        Me.txtProductDescription.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'txtMinRate
        '
        Me.txtMinRate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtMinRate.DecimalPlaces = 2
        Me.txtMinRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMinRate.FocusBackColor = System.Drawing.Color.White
        Me.txtMinRate.FocusForeColor = System.Drawing.Color.Black
        Me.txtMinRate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMinRate.ForeColor = System.Drawing.Color.Silver
        Me.txtMinRate.InlineText = "Min Rate"
        Me.txtMinRate.IsNegativeAllowed = False
        Me.txtMinRate.Location = New System.Drawing.Point(213, 603)
        Me.txtMinRate.MaxLength = 10
        Me.txtMinRate.MaxLines = 0R
        Me.txtMinRate.MaxValue = 0R
        Me.txtMinRate.MinValue = 0R
        Me.txtMinRate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMinRate.Name = "txtMinRate"
        Me.txtMinRate.ShowSearchButton = False
        Me.txtMinRate.Size = New System.Drawing.Size(270, 25)
        Me.txtMinRate.SuppressNavigation = False
        Me.txtMinRate.TabIndex = 20
        Me.txtMinRate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblUniItemCode
        '
        Me.lblUniItemCode.AutoSize = True
        Me.lblUniItemCode.DisableRightButtonSwap = False
        Me.lblUniItemCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUniItemCode.Location = New System.Drawing.Point(3, 300)
        Me.lblUniItemCode.Name = "lblUniItemCode"
        Me.lblUniItemCode.SecondaryText = Nothing
        Me.lblUniItemCode.Size = New System.Drawing.Size(204, 30)
        Me.lblUniItemCode.TabIndex = 97
        Me.lblUniItemCode.Text = "Unicode Item Code"
        Me.lblUniItemCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tgsExpiry
        '
        Me.tgsExpiry.AutoSize = True
        Me.tgsExpiry.Location = New System.Drawing.Point(213, 333)
        Me.tgsExpiry.Name = "tgsExpiry"
        Me.tgsExpiry.Size = New System.Drawing.Size(113, 21)
        Me.tgsExpiry.TabIndex = 12
        Me.tgsExpiry.TabStop = False
        Me.tgsExpiry.Text = "Expiry Enabled"
        Me.tgsExpiry.UseVisualStyleBackColor = True
        '
        'cmbBatchMode
        '
        Me.cmbBatchMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBatchMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBatchMode.FocusBackColor = System.Drawing.Color.White
        Me.cmbBatchMode.FocusForeColor = System.Drawing.Color.Black
        Me.cmbBatchMode.FormattingEnabled = True
        Me.cmbBatchMode.Items.AddRange(New Object() {"Normal Item Single Barcode", "BoardRate Product Single Barcode", "Batch With Single MRP", "Batch With Multi MRP", "Batch With Multi MRP & Expiry"})
        Me.cmbBatchMode.Location = New System.Drawing.Point(213, 153)
        Me.cmbBatchMode.Name = "cmbBatchMode"
        Me.cmbBatchMode.Size = New System.Drawing.Size(270, 25)
        Me.cmbBatchMode.StrictItemSelect = False
        Me.cmbBatchMode.SuppressNavigation = False
        Me.cmbBatchMode.TabIndex = 6
        '
        'cmbProductGroup
        '
        Me.cmbProductGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbProductGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProductGroup.FocusBackColor = System.Drawing.Color.White
        Me.cmbProductGroup.FocusForeColor = System.Drawing.Color.Black
        Me.cmbProductGroup.FormattingEnabled = True
        Me.cmbProductGroup.ItemHeight = 17
        Me.cmbProductGroup.Location = New System.Drawing.Point(213, 363)
        Me.cmbProductGroup.Name = "cmbProductGroup"
        Me.cmbProductGroup.Size = New System.Drawing.Size(270, 25)
        Me.cmbProductGroup.StrictItemSelect = False
        Me.cmbProductGroup.SuppressNavigation = False
        Me.cmbProductGroup.TabIndex = 12
        '
        'lblProductGroup
        '
        Me.lblProductGroup.AutoSize = True
        Me.lblProductGroup.DisableRightButtonSwap = False
        Me.lblProductGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProductGroup.Location = New System.Drawing.Point(3, 360)
        Me.lblProductGroup.Name = "lblProductGroup"
        Me.lblProductGroup.SecondaryText = Nothing
        Me.lblProductGroup.Size = New System.Drawing.Size(204, 30)
        Me.lblProductGroup.TabIndex = 98
        Me.lblProductGroup.Text = "Product Group"
        Me.lblProductGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBatchMode
        '
        Me.lblBatchMode.AutoSize = True
        Me.lblBatchMode.DisableRightButtonSwap = False
        Me.lblBatchMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBatchMode.Location = New System.Drawing.Point(3, 150)
        Me.lblBatchMode.Name = "lblBatchMode"
        Me.lblBatchMode.SecondaryText = Nothing
        Me.lblBatchMode.Size = New System.Drawing.Size(204, 30)
        Me.lblBatchMode.TabIndex = 7
        Me.lblBatchMode.Text = "Batch Mode"
        Me.lblBatchMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnProductGroup
        '
        Me.btnProductGroup.FlatAppearance.BorderSize = 0
        Me.btnProductGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProductGroup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProductGroup.Image = My.Resources.Resources.new_SML
        Me.btnProductGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProductGroup.Location = New System.Drawing.Point(491, 365)
        Me.btnProductGroup.Margin = New System.Windows.Forms.Padding(5)
        Me.btnProductGroup.Name = "btnProductGroup"
        Me.btnProductGroup.Size = New System.Drawing.Size(26, 20)
        Me.btnProductGroup.TabIndex = 101
        Me.btnProductGroup.TabStop = False
        Me.btnProductGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProductGroup.UseVisualStyleBackColor = True
        '
        'flpBorder
        '
        Me.flpBorder.Controls.Add(Me.btnSearch)
        Me.flpBorder.Controls.Add(Me.btnSettings)
        Me.flpBorder.Controls.Add(Me.BtnItemHistory)
        Me.flpBorder.Controls.Add(Me.tlpDuplicateItems)
        Me.flpBorder.Controls.Add(Me.tlpTaxDetails)
        Me.flpBorder.Controls.Add(Me.chkMemory)
        Me.flpBorder.Controls.Add(Me.tgsActive)
        Me.flpBorder.Controls.Add(Me.tlpRatewithTax)
        Me.flpBorder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpBorder.Location = New System.Drawing.Point(531, 3)
        Me.flpBorder.Name = "flpBorder"
        Me.tlpItemMain.SetRowSpan(Me.flpBorder, 2)
        Me.flpBorder.Size = New System.Drawing.Size(200, 453)
        Me.flpBorder.TabIndex = 1
        '
        'tlpDuplicateItems
        '
        Me.tlpDuplicateItems.ColumnCount = 1
        Me.tlpDuplicateItems.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDuplicateItems.Controls.Add(Me.dgvDuplicateItems, 0, 1)
        Me.tlpDuplicateItems.Controls.Add(Me.LabelDCS2, 0, 0)
        Me.tlpDuplicateItems.Location = New System.Drawing.Point(3, 40)
        Me.tlpDuplicateItems.Name = "tlpDuplicateItems"
        Me.tlpDuplicateItems.RowCount = 2
        Me.tlpDuplicateItems.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpDuplicateItems.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDuplicateItems.Size = New System.Drawing.Size(200, 75)
        Me.tlpDuplicateItems.TabIndex = 5
        '
        'dgvDuplicateItems
        '
        Me.dgvDuplicateItems.AllowUserToAddRows = False
        Me.dgvDuplicateItems.AllowUserToDeleteRows = False
        Me.dgvDuplicateItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDuplicateItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDuplicateItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDuplicateItems.Location = New System.Drawing.Point(3, 23)
        Me.dgvDuplicateItems.Name = "dgvDuplicateItems"
        Me.dgvDuplicateItems.RowHeadersVisible = False
        Me.dgvDuplicateItems.Size = New System.Drawing.Size(194, 49)
        Me.dgvDuplicateItems.TabIndex = 114
        Me.dgvDuplicateItems.TabStop = False
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(82, 17)
        Me.LabelDCS2.TabIndex = 115
        Me.LabelDCS2.Text = "Search Items"
        '
        'tlpTaxDetails
        '
        Me.tlpTaxDetails.ColumnCount = 1
        Me.tlpTaxDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxDetails.Controls.Add(Me.dgvTaxClass, 0, 1)
        Me.tlpTaxDetails.Controls.Add(Me.LabelDCS3, 0, 0)
        Me.tlpTaxDetails.Location = New System.Drawing.Point(3, 121)
        Me.tlpTaxDetails.Name = "tlpTaxDetails"
        Me.tlpTaxDetails.RowCount = 2
        Me.tlpTaxDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxDetails.Size = New System.Drawing.Size(200, 131)
        Me.tlpTaxDetails.TabIndex = 4
        '
        'dgvTaxClass
        '
        Me.dgvTaxClass.AllowUserToAddRows = False
        Me.dgvTaxClass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTaxClass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTaxClass.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTaxClass.EnableHeadersVisualStyles = False
        Me.dgvTaxClass.Location = New System.Drawing.Point(3, 23)
        Me.dgvTaxClass.Name = "dgvTaxClass"
        Me.dgvTaxClass.ReadOnly = True
        Me.dgvTaxClass.RowHeadersVisible = False
        Me.dgvTaxClass.Size = New System.Drawing.Size(194, 105)
        Me.dgvTaxClass.TabIndex = 108
        Me.dgvTaxClass.TabStop = False
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(66, 17)
        Me.LabelDCS3.TabIndex = 109
        Me.LabelDCS3.Text = "TaxDetails"
        '
        'tlpRatewithTax
        '
        Me.tlpRatewithTax.ColumnCount = 1
        Me.tlpRatewithTax.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRatewithTax.Controls.Add(Me.dgvRateWithTax, 0, 1)
        Me.tlpRatewithTax.Controls.Add(Me.LabelDCS8, 0, 0)
        Me.tlpRatewithTax.Location = New System.Drawing.Point(3, 313)
        Me.tlpRatewithTax.Name = "tlpRatewithTax"
        Me.tlpRatewithTax.RowCount = 2
        Me.tlpRatewithTax.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRatewithTax.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRatewithTax.Size = New System.Drawing.Size(200, 131)
        Me.tlpRatewithTax.TabIndex = 116
        '
        'dgvRateWithTax
        '
        Me.dgvRateWithTax.AllowUserToAddRows = False
        Me.dgvRateWithTax.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRateWithTax.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RateTYpe, Me.ExclRate, Me.InclRate, Me.Profit})
        Me.dgvRateWithTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRateWithTax.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRateWithTax.EnableHeadersVisualStyles = False
        Me.dgvRateWithTax.Location = New System.Drawing.Point(3, 23)
        Me.dgvRateWithTax.Name = "dgvRateWithTax"
        Me.dgvRateWithTax.ReadOnly = True
        Me.dgvRateWithTax.RowHeadersVisible = False
        Me.dgvRateWithTax.Size = New System.Drawing.Size(194, 105)
        Me.dgvRateWithTax.TabIndex = 108
        Me.dgvRateWithTax.TabStop = False
        '
        'RateTYpe
        '
        Me.RateTYpe.Frozen = True
        Me.RateTYpe.HeaderText = "Rate"
        Me.RateTYpe.Name = "RateTYpe"
        Me.RateTYpe.ReadOnly = True
        Me.RateTYpe.Width = 59
        '
        'ExclRate
        '
        Me.ExclRate.Frozen = True
        Me.ExclRate.HeaderText = "ExclRate"
        Me.ExclRate.Name = "ExclRate"
        Me.ExclRate.ReadOnly = True
        Me.ExclRate.Width = 81
        '
        'InclRate
        '
        Me.InclRate.Frozen = True
        Me.InclRate.HeaderText = "InclRate"
        Me.InclRate.Name = "InclRate"
        Me.InclRate.ReadOnly = True
        Me.InclRate.Width = 78
        '
        'Profit
        '
        Me.Profit.Frozen = True
        Me.Profit.HeaderText = "Profit"
        Me.Profit.Name = "Profit"
        Me.Profit.ReadOnly = True
        Me.Profit.Width = 64
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS8.Location = New System.Drawing.Point(3, 3)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(194, 17)
        Me.LabelDCS8.TabIndex = 109
        Me.LabelDCS8.Text = "Tax Inclusive /Exclusive Rates"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(531, 462)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(200, 46)
        Me.FlowLayoutPanel2.TabIndex = 4
        '
        'tabRates
        '
        Me.tabRates.Controls.Add(Me.ItemRates)
        Me.tabRates.Controls.Add(Me.ExistingBatch)
        Me.tabRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabRates.Location = New System.Drawing.Point(3, 349)
        Me.tabRates.Multiline = True
        Me.tabRates.Name = "tabRates"
        Me.tlpItemMain.SetRowSpan(Me.tabRates, 2)
        Me.tabRates.SelectedIndex = 0
        Me.tabRates.Size = New System.Drawing.Size(522, 159)
        Me.tabRates.TabIndex = 2
        '
        'ItemRates
        '
        Me.ItemRates.Controls.Add(Me.flpItemRates)
        Me.ItemRates.Location = New System.Drawing.Point(4, 27)
        Me.ItemRates.Name = "ItemRates"
        Me.ItemRates.Padding = New System.Windows.Forms.Padding(3)
        Me.ItemRates.Size = New System.Drawing.Size(514, 128)
        Me.ItemRates.TabIndex = 0
        Me.ItemRates.Text = "ItemRates"
        Me.ItemRates.UseVisualStyleBackColor = True
        '
        'flpItemRates
        '
        Me.flpItemRates.Controls.Add(Me.tlpBatchCode)
        Me.flpItemRates.Controls.Add(Me.TLPpRATE)
        Me.flpItemRates.Controls.Add(Me.tlpMRP)
        Me.flpItemRates.Controls.Add(Me.tlpSrate1)
        Me.flpItemRates.Controls.Add(Me.tlpSrate2)
        Me.flpItemRates.Controls.Add(Me.tlpSrate3)
        Me.flpItemRates.Controls.Add(Me.tlpSrate4)
        Me.flpItemRates.Controls.Add(Me.tlpSrate5)
        Me.flpItemRates.Controls.Add(Me.TableLayoutPanelDCS11)
        Me.flpItemRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpItemRates.Location = New System.Drawing.Point(3, 3)
        Me.flpItemRates.Name = "flpItemRates"
        Me.flpItemRates.Size = New System.Drawing.Size(508, 122)
        Me.flpItemRates.TabIndex = 3
        '
        'tlpBatchCode
        '
        Me.tlpBatchCode.ColumnCount = 1
        Me.tlpBatchCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBatchCode.Controls.Add(Me.lblBatchCode, 0, 0)
        Me.tlpBatchCode.Controls.Add(Me.txtBatchCode, 0, 1)
        Me.tlpBatchCode.Location = New System.Drawing.Point(3, 3)
        Me.tlpBatchCode.Name = "tlpBatchCode"
        Me.tlpBatchCode.RowCount = 2
        Me.tlpBatchCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBatchCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBatchCode.Size = New System.Drawing.Size(158, 51)
        Me.tlpBatchCode.TabIndex = 0
        '
        'lblBatchCode
        '
        Me.lblBatchCode.AutoSize = True
        Me.lblBatchCode.DisableRightButtonSwap = False
        Me.lblBatchCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBatchCode.Location = New System.Drawing.Point(3, 0)
        Me.lblBatchCode.Name = "lblBatchCode"
        Me.lblBatchCode.SecondaryText = Nothing
        Me.lblBatchCode.Size = New System.Drawing.Size(152, 20)
        Me.lblBatchCode.TabIndex = 2
        Me.lblBatchCode.Text = "BatchCode"
        '
        'txtBatchCode
        '
        Me.txtBatchCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.PhoneNo
        Me.txtBatchCode.DecimalPlaces = 0
        Me.txtBatchCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBatchCode.FocusBackColor = System.Drawing.Color.White
        Me.txtBatchCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtBatchCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBatchCode.ForeColor = System.Drawing.Color.Silver
        Me.txtBatchCode.InlineText = Nothing
        Me.txtBatchCode.IsNegativeAllowed = False
        Me.txtBatchCode.Location = New System.Drawing.Point(3, 23)
        Me.txtBatchCode.MaxLength = 25
        Me.txtBatchCode.MaxLines = 0R
        Me.txtBatchCode.MaxValue = 0R
        Me.txtBatchCode.MinValue = 0R
        Me.txtBatchCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBatchCode.Name = "txtBatchCode"
        Me.txtBatchCode.ShowSearchButton = False
        Me.txtBatchCode.Size = New System.Drawing.Size(152, 25)
        Me.txtBatchCode.SuppressNavigation = False
        Me.txtBatchCode.TabIndex = 1
        Me.txtBatchCode.TabStop = False
        Me.txtBatchCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'TLPpRATE
        '
        Me.TLPpRATE.ColumnCount = 3
        Me.TLPpRATE.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPpRATE.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TLPpRATE.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TLPpRATE.Controls.Add(Me.txtPrate, 0, 1)
        Me.TLPpRATE.Controls.Add(Me.lblPrate, 0, 0)
        Me.TLPpRATE.Controls.Add(Me.txtPrateIncl, 1, 1)
        Me.TLPpRATE.Controls.Add(Me.txtPrateExcl, 2, 1)
        Me.TLPpRATE.Controls.Add(Me.LabelDCS6, 1, 0)
        Me.TLPpRATE.Controls.Add(Me.LabelDCS7, 2, 0)
        Me.TLPpRATE.Location = New System.Drawing.Point(167, 3)
        Me.TLPpRATE.Name = "TLPpRATE"
        Me.TLPpRATE.RowCount = 2
        Me.TLPpRATE.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.18182!))
        Me.TLPpRATE.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 56.81818!))
        Me.TLPpRATE.Size = New System.Drawing.Size(84, 48)
        Me.TLPpRATE.TabIndex = 1
        '
        'txtPrate
        '
        Me.txtPrate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtPrate.DecimalPlaces = 4
        Me.txtPrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrate.FocusBackColor = System.Drawing.Color.White
        Me.txtPrate.FocusForeColor = System.Drawing.Color.Black
        Me.txtPrate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPrate.ForeColor = System.Drawing.Color.Silver
        Me.txtPrate.InlineText = "Purchase Rate"
        Me.txtPrate.IsNegativeAllowed = False
        Me.txtPrate.Location = New System.Drawing.Point(3, 23)
        Me.txtPrate.MaxLength = 10
        Me.txtPrate.MaxLines = 0R
        Me.txtPrate.MaxValue = 0R
        Me.txtPrate.MinValue = 0R
        Me.txtPrate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPrate.Name = "txtPrate"
        Me.txtPrate.ShowSearchButton = False
        Me.txtPrate.Size = New System.Drawing.Size(78, 25)
        Me.txtPrate.SuppressNavigation = False
        Me.txtPrate.TabIndex = 2
        Me.txtPrate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblPrate
        '
        Me.lblPrate.AutoSize = True
        Me.lblPrate.DisableRightButtonSwap = False
        Me.lblPrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPrate.Location = New System.Drawing.Point(3, 0)
        Me.lblPrate.Name = "lblPrate"
        Me.lblPrate.SecondaryText = Nothing
        Me.lblPrate.Size = New System.Drawing.Size(78, 20)
        Me.lblPrate.TabIndex = 10
        Me.lblPrate.Text = "P.Rate"
        '
        'txtPrateIncl
        '
        Me.txtPrateIncl.AutoSize = True
        Me.txtPrateIncl.DisableRightButtonSwap = False
        Me.txtPrateIncl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrateIncl.Location = New System.Drawing.Point(87, 23)
        Me.txtPrateIncl.Margin = New System.Windows.Forms.Padding(3)
        Me.txtPrateIncl.Name = "txtPrateIncl"
        Me.txtPrateIncl.SecondaryText = Nothing
        Me.txtPrateIncl.Size = New System.Drawing.Size(1, 22)
        Me.txtPrateIncl.TabIndex = 11
        Me.txtPrateIncl.Text = "000"
        Me.txtPrateIncl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrateExcl
        '
        Me.txtPrateExcl.AutoSize = True
        Me.txtPrateExcl.DisableRightButtonSwap = False
        Me.txtPrateExcl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrateExcl.Location = New System.Drawing.Point(87, 23)
        Me.txtPrateExcl.Margin = New System.Windows.Forms.Padding(3)
        Me.txtPrateExcl.Name = "txtPrateExcl"
        Me.txtPrateExcl.SecondaryText = Nothing
        Me.txtPrateExcl.Size = New System.Drawing.Size(1, 22)
        Me.txtPrateExcl.TabIndex = 11
        Me.txtPrateExcl.Text = "000"
        Me.txtPrateExcl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS6.Location = New System.Drawing.Point(87, 0)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(1, 20)
        Me.LabelDCS6.TabIndex = 11
        Me.LabelDCS6.Text = "Excl Tax"
        Me.LabelDCS6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS7.Location = New System.Drawing.Point(87, 0)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(1, 20)
        Me.LabelDCS7.TabIndex = 11
        Me.LabelDCS7.Text = "InclTax"
        Me.LabelDCS7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpMRP
        '
        Me.tlpMRP.ColumnCount = 1
        Me.tlpMRP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMRP.Controls.Add(Me.txtMRP, 0, 1)
        Me.tlpMRP.Controls.Add(Me.lblMRP, 0, 0)
        Me.tlpMRP.Location = New System.Drawing.Point(257, 3)
        Me.tlpMRP.Name = "tlpMRP"
        Me.tlpMRP.RowCount = 2
        Me.tlpMRP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpMRP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tlpMRP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpMRP.Size = New System.Drawing.Size(76, 48)
        Me.tlpMRP.TabIndex = 2
        '
        'txtMRP
        '
        Me.txtMRP.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtMRP.DecimalPlaces = 4
        Me.txtMRP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMRP.FocusBackColor = System.Drawing.Color.White
        Me.txtMRP.FocusForeColor = System.Drawing.Color.Black
        Me.txtMRP.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMRP.ForeColor = System.Drawing.Color.Silver
        Me.txtMRP.InlineText = "MRP"
        Me.txtMRP.IsNegativeAllowed = False
        Me.txtMRP.Location = New System.Drawing.Point(3, 22)
        Me.txtMRP.MaxLength = 10
        Me.txtMRP.MaxLines = 0R
        Me.txtMRP.MaxValue = 0R
        Me.txtMRP.MinValue = 0R
        Me.txtMRP.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMRP.Name = "txtMRP"
        Me.txtMRP.ShowSearchButton = False
        Me.txtMRP.Size = New System.Drawing.Size(70, 25)
        Me.txtMRP.SuppressNavigation = False
        Me.txtMRP.TabIndex = 3
        Me.txtMRP.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblMRP
        '
        Me.lblMRP.AutoSize = True
        Me.lblMRP.DisableRightButtonSwap = False
        Me.lblMRP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMRP.Location = New System.Drawing.Point(3, 0)
        Me.lblMRP.Name = "lblMRP"
        Me.lblMRP.SecondaryText = Nothing
        Me.lblMRP.Size = New System.Drawing.Size(70, 19)
        Me.lblMRP.TabIndex = 29
        Me.lblMRP.Text = "MRP"
        '
        'tlpSrate1
        '
        Me.tlpSrate1.ColumnCount = 2
        Me.tlpSrate1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpSrate1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate1.Controls.Add(Me.txtSRate1, 1, 1)
        Me.tlpSrate1.Controls.Add(Me.lblSrate1, 0, 0)
        Me.tlpSrate1.Controls.Add(Me.txtSRate1Per, 0, 1)
        Me.tlpSrate1.Location = New System.Drawing.Point(339, 3)
        Me.tlpSrate1.Name = "tlpSrate1"
        Me.tlpSrate1.RowCount = 2
        Me.tlpSrate1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpSrate1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tlpSrate1.Size = New System.Drawing.Size(99, 48)
        Me.tlpSrate1.TabIndex = 3
        '
        'txtSRate1
        '
        Me.txtSRate1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtSRate1.DecimalPlaces = 4
        Me.txtSRate1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate1.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate1.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate1.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate1.InlineText = "SRate 1"
        Me.txtSRate1.IsNegativeAllowed = False
        Me.txtSRate1.Location = New System.Drawing.Point(38, 22)
        Me.txtSRate1.MaxLength = 10
        Me.txtSRate1.MaxLines = 0R
        Me.txtSRate1.MaxValue = 0R
        Me.txtSRate1.MinValue = 0R
        Me.txtSRate1.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate1.Name = "txtSRate1"
        Me.txtSRate1.ShowSearchButton = False
        Me.txtSRate1.Size = New System.Drawing.Size(58, 25)
        Me.txtSRate1.SuppressNavigation = False
        Me.txtSRate1.TabIndex = 5
        Me.txtSRate1.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblSrate1
        '
        Me.lblSrate1.AutoSize = True
        Me.tlpSrate1.SetColumnSpan(Me.lblSrate1, 2)
        Me.lblSrate1.DisableRightButtonSwap = False
        Me.lblSrate1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSrate1.Location = New System.Drawing.Point(3, 0)
        Me.lblSrate1.Name = "lblSrate1"
        Me.lblSrate1.SecondaryText = Nothing
        Me.lblSrate1.Size = New System.Drawing.Size(93, 19)
        Me.lblSrate1.TabIndex = 30
        Me.lblSrate1.Text = "S.Rate1"
        '
        'txtSRate1Per
        '
        Me.txtSRate1Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtSRate1Per.DecimalPlaces = 0
        Me.txtSRate1Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate1Per.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate1Per.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate1Per.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate1Per.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate1Per.InlineText = Nothing
        Me.txtSRate1Per.IsNegativeAllowed = False
        Me.txtSRate1Per.Location = New System.Drawing.Point(3, 22)
        Me.txtSRate1Per.MaxLines = 0R
        Me.txtSRate1Per.MaxValue = 0R
        Me.txtSRate1Per.MinValue = 0R
        Me.txtSRate1Per.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate1Per.Name = "txtSRate1Per"
        Me.txtSRate1Per.ShowSearchButton = False
        Me.txtSRate1Per.Size = New System.Drawing.Size(29, 25)
        Me.txtSRate1Per.SuppressNavigation = False
        Me.txtSRate1Per.TabIndex = 4
        Me.txtSRate1Per.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'tlpSrate2
        '
        Me.tlpSrate2.ColumnCount = 2
        Me.tlpSrate2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpSrate2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate2.Controls.Add(Me.lblSRate2, 0, 0)
        Me.tlpSrate2.Controls.Add(Me.txtSRate2, 1, 1)
        Me.tlpSrate2.Controls.Add(Me.txtSRate2Per, 0, 1)
        Me.tlpSrate2.Location = New System.Drawing.Point(3, 60)
        Me.tlpSrate2.Name = "tlpSrate2"
        Me.tlpSrate2.RowCount = 2
        Me.tlpSrate2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpSrate2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tlpSrate2.Size = New System.Drawing.Size(85, 48)
        Me.tlpSrate2.TabIndex = 4
        '
        'lblSRate2
        '
        Me.lblSRate2.AutoSize = True
        Me.tlpSrate2.SetColumnSpan(Me.lblSRate2, 2)
        Me.lblSRate2.DisableRightButtonSwap = False
        Me.lblSRate2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSRate2.Location = New System.Drawing.Point(3, 0)
        Me.lblSRate2.Name = "lblSRate2"
        Me.lblSRate2.SecondaryText = Nothing
        Me.lblSRate2.Size = New System.Drawing.Size(79, 19)
        Me.lblSRate2.TabIndex = 31
        Me.lblSRate2.Text = "SRate2"
        '
        'txtSRate2
        '
        Me.txtSRate2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtSRate2.DecimalPlaces = 4
        Me.txtSRate2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate2.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate2.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate2.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate2.InlineText = "SRate 2"
        Me.txtSRate2.IsNegativeAllowed = False
        Me.txtSRate2.Location = New System.Drawing.Point(34, 22)
        Me.txtSRate2.MaxLength = 10
        Me.txtSRate2.MaxLines = 0R
        Me.txtSRate2.MaxValue = 0R
        Me.txtSRate2.MinValue = 0R
        Me.txtSRate2.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate2.Name = "txtSRate2"
        Me.txtSRate2.ShowSearchButton = False
        Me.txtSRate2.Size = New System.Drawing.Size(48, 25)
        Me.txtSRate2.SuppressNavigation = False
        Me.txtSRate2.TabIndex = 7
        Me.txtSRate2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'txtSRate2Per
        '
        Me.txtSRate2Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtSRate2Per.DecimalPlaces = 0
        Me.txtSRate2Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate2Per.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate2Per.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate2Per.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate2Per.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate2Per.InlineText = Nothing
        Me.txtSRate2Per.IsNegativeAllowed = False
        Me.txtSRate2Per.Location = New System.Drawing.Point(3, 22)
        Me.txtSRate2Per.MaxLines = 0R
        Me.txtSRate2Per.MaxValue = 0R
        Me.txtSRate2Per.MinValue = 0R
        Me.txtSRate2Per.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate2Per.Name = "txtSRate2Per"
        Me.txtSRate2Per.ShowSearchButton = False
        Me.txtSRate2Per.Size = New System.Drawing.Size(25, 25)
        Me.txtSRate2Per.SuppressNavigation = False
        Me.txtSRate2Per.TabIndex = 6
        Me.txtSRate2Per.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'tlpSrate3
        '
        Me.tlpSrate3.ColumnCount = 2
        Me.tlpSrate3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpSrate3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate3.Controls.Add(Me.txtSRate3, 1, 1)
        Me.tlpSrate3.Controls.Add(Me.lblSrate3, 0, 0)
        Me.tlpSrate3.Controls.Add(Me.txtSRate3Per, 0, 1)
        Me.tlpSrate3.Location = New System.Drawing.Point(94, 60)
        Me.tlpSrate3.Name = "tlpSrate3"
        Me.tlpSrate3.RowCount = 2
        Me.tlpSrate3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpSrate3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tlpSrate3.Size = New System.Drawing.Size(90, 48)
        Me.tlpSrate3.TabIndex = 5
        '
        'txtSRate3
        '
        Me.txtSRate3.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtSRate3.DecimalPlaces = 4
        Me.txtSRate3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate3.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate3.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate3.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate3.InlineText = "SRate 3"
        Me.txtSRate3.IsNegativeAllowed = False
        Me.txtSRate3.Location = New System.Drawing.Point(33, 22)
        Me.txtSRate3.MaxLength = 10
        Me.txtSRate3.MaxLines = 0R
        Me.txtSRate3.MaxValue = 0R
        Me.txtSRate3.MinValue = 0R
        Me.txtSRate3.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate3.Name = "txtSRate3"
        Me.txtSRate3.ShowSearchButton = False
        Me.txtSRate3.Size = New System.Drawing.Size(54, 25)
        Me.txtSRate3.SuppressNavigation = False
        Me.txtSRate3.TabIndex = 9
        Me.txtSRate3.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblSrate3
        '
        Me.lblSrate3.AutoSize = True
        Me.tlpSrate3.SetColumnSpan(Me.lblSrate3, 2)
        Me.lblSrate3.DisableRightButtonSwap = False
        Me.lblSrate3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSrate3.Location = New System.Drawing.Point(3, 0)
        Me.lblSrate3.Name = "lblSrate3"
        Me.lblSrate3.SecondaryText = Nothing
        Me.lblSrate3.Size = New System.Drawing.Size(84, 19)
        Me.lblSrate3.TabIndex = 32
        Me.lblSrate3.Text = "SRate3"
        '
        'txtSRate3Per
        '
        Me.txtSRate3Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtSRate3Per.DecimalPlaces = 0
        Me.txtSRate3Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate3Per.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate3Per.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate3Per.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate3Per.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate3Per.InlineText = Nothing
        Me.txtSRate3Per.IsNegativeAllowed = False
        Me.txtSRate3Per.Location = New System.Drawing.Point(3, 22)
        Me.txtSRate3Per.MaxLines = 0R
        Me.txtSRate3Per.MaxValue = 0R
        Me.txtSRate3Per.MinValue = 0R
        Me.txtSRate3Per.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate3Per.Name = "txtSRate3Per"
        Me.txtSRate3Per.ShowSearchButton = False
        Me.txtSRate3Per.Size = New System.Drawing.Size(24, 25)
        Me.txtSRate3Per.SuppressNavigation = False
        Me.txtSRate3Per.TabIndex = 8
        Me.txtSRate3Per.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'tlpSrate4
        '
        Me.tlpSrate4.ColumnCount = 2
        Me.tlpSrate4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tlpSrate4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate4.Controls.Add(Me.txtSRate4, 1, 1)
        Me.tlpSrate4.Controls.Add(Me.lblSrate4, 0, 0)
        Me.tlpSrate4.Controls.Add(Me.txtSRate4Per, 0, 1)
        Me.tlpSrate4.Location = New System.Drawing.Point(190, 60)
        Me.tlpSrate4.Name = "tlpSrate4"
        Me.tlpSrate4.RowCount = 2
        Me.tlpSrate4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpSrate4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tlpSrate4.Size = New System.Drawing.Size(90, 48)
        Me.tlpSrate4.TabIndex = 6
        '
        'txtSRate4
        '
        Me.txtSRate4.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtSRate4.DecimalPlaces = 4
        Me.txtSRate4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate4.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate4.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate4.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate4.InlineText = "SRate 4"
        Me.txtSRate4.IsNegativeAllowed = False
        Me.txtSRate4.Location = New System.Drawing.Point(37, 22)
        Me.txtSRate4.MaxLength = 10
        Me.txtSRate4.MaxLines = 0R
        Me.txtSRate4.MaxValue = 0R
        Me.txtSRate4.MinValue = 0R
        Me.txtSRate4.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate4.Name = "txtSRate4"
        Me.txtSRate4.ShowSearchButton = False
        Me.txtSRate4.Size = New System.Drawing.Size(50, 25)
        Me.txtSRate4.SuppressNavigation = False
        Me.txtSRate4.TabIndex = 11
        Me.txtSRate4.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblSrate4
        '
        Me.lblSrate4.AutoSize = True
        Me.tlpSrate4.SetColumnSpan(Me.lblSrate4, 2)
        Me.lblSrate4.DisableRightButtonSwap = False
        Me.lblSrate4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSrate4.Location = New System.Drawing.Point(3, 0)
        Me.lblSrate4.Name = "lblSrate4"
        Me.lblSrate4.SecondaryText = Nothing
        Me.lblSrate4.Size = New System.Drawing.Size(84, 19)
        Me.lblSrate4.TabIndex = 33
        Me.lblSrate4.Text = "SRate 4"
        '
        'txtSRate4Per
        '
        Me.txtSRate4Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtSRate4Per.DecimalPlaces = 0
        Me.txtSRate4Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate4Per.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate4Per.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate4Per.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate4Per.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate4Per.InlineText = Nothing
        Me.txtSRate4Per.IsNegativeAllowed = False
        Me.txtSRate4Per.Location = New System.Drawing.Point(3, 22)
        Me.txtSRate4Per.MaxLines = 0R
        Me.txtSRate4Per.MaxValue = 0R
        Me.txtSRate4Per.MinValue = 0R
        Me.txtSRate4Per.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate4Per.Name = "txtSRate4Per"
        Me.txtSRate4Per.ShowSearchButton = False
        Me.txtSRate4Per.Size = New System.Drawing.Size(28, 25)
        Me.txtSRate4Per.SuppressNavigation = False
        Me.txtSRate4Per.TabIndex = 10
        Me.txtSRate4Per.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'tlpSrate5
        '
        Me.tlpSrate5.ColumnCount = 2
        Me.tlpSrate5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpSrate5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSrate5.Controls.Add(Me.txtSRate5, 1, 1)
        Me.tlpSrate5.Controls.Add(Me.lblSrate5, 0, 0)
        Me.tlpSrate5.Controls.Add(Me.txtSRate5Per, 0, 1)
        Me.tlpSrate5.Location = New System.Drawing.Point(286, 60)
        Me.tlpSrate5.Name = "tlpSrate5"
        Me.tlpSrate5.RowCount = 2
        Me.tlpSrate5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpSrate5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tlpSrate5.Size = New System.Drawing.Size(90, 48)
        Me.tlpSrate5.TabIndex = 7
        '
        'txtSRate5
        '
        Me.txtSRate5.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Currency
        Me.txtSRate5.DecimalPlaces = 4
        Me.txtSRate5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate5.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate5.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate5.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate5.InlineText = "SRate 5"
        Me.txtSRate5.IsNegativeAllowed = False
        Me.txtSRate5.Location = New System.Drawing.Point(39, 22)
        Me.txtSRate5.MaxLength = 10
        Me.txtSRate5.MaxLines = 0R
        Me.txtSRate5.MaxValue = 0R
        Me.txtSRate5.MinValue = 0R
        Me.txtSRate5.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate5.Name = "txtSRate5"
        Me.txtSRate5.ShowSearchButton = False
        Me.txtSRate5.Size = New System.Drawing.Size(48, 25)
        Me.txtSRate5.SuppressNavigation = False
        Me.txtSRate5.TabIndex = 14
        Me.txtSRate5.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'lblSrate5
        '
        Me.lblSrate5.AutoSize = True
        Me.tlpSrate5.SetColumnSpan(Me.lblSrate5, 2)
        Me.lblSrate5.DisableRightButtonSwap = False
        Me.lblSrate5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSrate5.Location = New System.Drawing.Point(3, 0)
        Me.lblSrate5.Name = "lblSrate5"
        Me.lblSrate5.SecondaryText = Nothing
        Me.lblSrate5.Size = New System.Drawing.Size(84, 19)
        Me.lblSrate5.TabIndex = 34
        Me.lblSrate5.Text = "S Rate 5"
        '
        'txtSRate5Per
        '
        Me.txtSRate5Per.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphanumeric
        Me.txtSRate5Per.DecimalPlaces = 0
        Me.txtSRate5Per.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate5Per.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate5Per.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate5Per.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate5Per.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate5Per.InlineText = Nothing
        Me.txtSRate5Per.IsNegativeAllowed = False
        Me.txtSRate5Per.Location = New System.Drawing.Point(3, 22)
        Me.txtSRate5Per.MaxLines = 0R
        Me.txtSRate5Per.MaxValue = 0R
        Me.txtSRate5Per.MinValue = 0R
        Me.txtSRate5Per.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate5Per.Name = "txtSRate5Per"
        Me.txtSRate5Per.ShowSearchButton = False
        Me.txtSRate5Per.Size = New System.Drawing.Size(30, 25)
        Me.txtSRate5Per.SuppressNavigation = False
        Me.txtSRate5Per.TabIndex = 13
        Me.txtSRate5Per.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'TableLayoutPanelDCS11
        '
        Me.TableLayoutPanelDCS11.ColumnCount = 1
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS11.Controls.Add(Me.cmbPrate, 0, 1)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.TableLayoutPanelDCS11.Location = New System.Drawing.Point(382, 60)
        Me.TableLayoutPanelDCS11.Name = "TableLayoutPanelDCS11"
        Me.TableLayoutPanelDCS11.RowCount = 2
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS11.Size = New System.Drawing.Size(110, 48)
        Me.TableLayoutPanelDCS11.TabIndex = 8
        '
        'cmbPrate
        '
        Me.cmbPrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrate.FocusBackColor = System.Drawing.Color.White
        Me.cmbPrate.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPrate.FormattingEnabled = True
        Me.cmbPrate.ItemHeight = 17
        Me.cmbPrate.Items.AddRange(New Object() {"PRate (+)", "CostRate Incl Tax", "MRP (-)", "CostRate Excl Tax"})
        Me.cmbPrate.Location = New System.Drawing.Point(3, 22)
        Me.cmbPrate.Name = "cmbPrate"
        Me.cmbPrate.Size = New System.Drawing.Size(104, 25)
        Me.cmbPrate.StrictItemSelect = False
        Me.cmbPrate.SuppressNavigation = False
        Me.cmbPrate.TabIndex = 15
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS1.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(104, 19)
        Me.LabelDCS1.TabIndex = 18
        Me.LabelDCS1.Text = "Based On"
        '
        'ExistingBatch
        '
        Me.ExistingBatch.Controls.Add(Me.tlpBatchDetails)
        Me.ExistingBatch.Location = New System.Drawing.Point(4, 27)
        Me.ExistingBatch.Name = "ExistingBatch"
        Me.ExistingBatch.Padding = New System.Windows.Forms.Padding(3)
        Me.ExistingBatch.Size = New System.Drawing.Size(514, 128)
        Me.ExistingBatch.TabIndex = 1
        Me.ExistingBatch.Text = "Existing Batches"
        Me.ExistingBatch.UseVisualStyleBackColor = True
        '
        'tlpBatchDetails
        '
        Me.tlpBatchDetails.ColumnCount = 2
        Me.tlpBatchDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBatchDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 233.0!))
        Me.tlpBatchDetails.Controls.Add(Me.dgvBatchDetails, 0, 1)
        Me.tlpBatchDetails.Controls.Add(Me.BtnCreateNewBatch, 0, 0)
        Me.tlpBatchDetails.Controls.Add(Me.LabelDCS4, 1, 0)
        Me.tlpBatchDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBatchDetails.Location = New System.Drawing.Point(3, 3)
        Me.tlpBatchDetails.Name = "tlpBatchDetails"
        Me.tlpBatchDetails.RowCount = 2
        Me.tlpBatchDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 23.25581!))
        Me.tlpBatchDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 76.74419!))
        Me.tlpBatchDetails.Size = New System.Drawing.Size(508, 122)
        Me.tlpBatchDetails.TabIndex = 3
        '
        'dgvBatchDetails
        '
        Me.dgvBatchDetails.AllowUserToAddRows = False
        Me.dgvBatchDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlpBatchDetails.SetColumnSpan(Me.dgvBatchDetails, 2)
        Me.dgvBatchDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBatchDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBatchDetails.Location = New System.Drawing.Point(3, 31)
        Me.dgvBatchDetails.Name = "dgvBatchDetails"
        Me.dgvBatchDetails.ReadOnly = True
        Me.dgvBatchDetails.Size = New System.Drawing.Size(502, 88)
        Me.dgvBatchDetails.TabIndex = 88
        Me.dgvBatchDetails.TabStop = False
        '
        'BtnCreateNewBatch
        '
        Me.BtnCreateNewBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnCreateNewBatch.FlatAppearance.BorderSize = 0
        Me.BtnCreateNewBatch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnCreateNewBatch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateNewBatch.Image = My.Resources.Resources._new
        Me.BtnCreateNewBatch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCreateNewBatch.Location = New System.Drawing.Point(3, 3)
        Me.BtnCreateNewBatch.Name = "BtnCreateNewBatch"
        Me.BtnCreateNewBatch.Size = New System.Drawing.Size(269, 22)
        Me.BtnCreateNewBatch.TabIndex = 111
        Me.BtnCreateNewBatch.Text = "Create /Updates Batches and Rates"
        Me.BtnCreateNewBatch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCreateNewBatch.UseVisualStyleBackColor = True
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS4.Location = New System.Drawing.Point(278, 0)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(227, 28)
        Me.LabelDCS4.TabIndex = 112
        Me.LabelDCS4.Text = "Batch and rates in the second step after saving (MULTI UNIT)"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tlpImage)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(740, 517)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Image and Advanced"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tlpImage
        '
        Me.tlpImage.ColumnCount = 2
        Me.tlpImage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.83379!))
        Me.tlpImage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.16621!))
        Me.tlpImage.Controls.Add(Me.PtbPhoto, 0, 0)
        Me.tlpImage.Controls.Add(Me.btnDeletePhoto, 1, 1)
        Me.tlpImage.Controls.Add(Me.btnBrowse, 1, 0)
        Me.tlpImage.Controls.Add(Me.txtImagePath, 0, 3)
        Me.tlpImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpImage.Location = New System.Drawing.Point(3, 3)
        Me.tlpImage.Name = "tlpImage"
        Me.tlpImage.RowCount = 6
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.61905!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.38095!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 260.0!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpImage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpImage.Size = New System.Drawing.Size(734, 511)
        Me.tlpImage.TabIndex = 0
        '
        'TableLayoutPanelDCS8
        '
        Me.TableLayoutPanelDCS8.ColumnCount = 1
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS8.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS8.Name = "TableLayoutPanelDCS8"
        Me.TableLayoutPanelDCS8.RowCount = 1
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.66059!))
        Me.TableLayoutPanelDCS8.Size = New System.Drawing.Size(754, 553)
        Me.TableLayoutPanelDCS8.TabIndex = 55
        '
        'frmItemMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(754, 553)
        Me.Controls.Add(Me.TableLayoutPanelDCS8)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItemMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ItemMaster"
        CType(Me.PtbPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.tlpItemMain.ResumeLayout(False)
        Me.tlpItemColumns.ResumeLayout(False)
        Me.tlpItemColumns.PerformLayout()
        Me.flpBorder.ResumeLayout(False)
        Me.flpBorder.PerformLayout()
        Me.tlpDuplicateItems.ResumeLayout(False)
        Me.tlpDuplicateItems.PerformLayout()
        CType(Me.dgvDuplicateItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTaxDetails.ResumeLayout(False)
        Me.tlpTaxDetails.PerformLayout()
        CType(Me.dgvTaxClass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpRatewithTax.ResumeLayout(False)
        Me.tlpRatewithTax.PerformLayout()
        CType(Me.dgvRateWithTax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.tabRates.ResumeLayout(False)
        Me.ItemRates.ResumeLayout(False)
        Me.flpItemRates.ResumeLayout(False)
        Me.tlpBatchCode.ResumeLayout(False)
        Me.tlpBatchCode.PerformLayout()
        Me.TLPpRATE.ResumeLayout(False)
        Me.TLPpRATE.PerformLayout()
        Me.tlpMRP.ResumeLayout(False)
        Me.tlpMRP.PerformLayout()
        Me.tlpSrate1.ResumeLayout(False)
        Me.tlpSrate1.PerformLayout()
        Me.tlpSrate2.ResumeLayout(False)
        Me.tlpSrate2.PerformLayout()
        Me.tlpSrate3.ResumeLayout(False)
        Me.tlpSrate3.PerformLayout()
        Me.tlpSrate4.ResumeLayout(False)
        Me.tlpSrate4.PerformLayout()
        Me.tlpSrate5.ResumeLayout(False)
        Me.tlpSrate5.PerformLayout()
        Me.TableLayoutPanelDCS11.ResumeLayout(False)
        Me.TableLayoutPanelDCS11.PerformLayout()
        Me.ExistingBatch.ResumeLayout(False)
        Me.tlpBatchDetails.ResumeLayout(False)
        Me.tlpBatchDetails.PerformLayout()
        CType(Me.dgvBatchDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.tlpImage.ResumeLayout(False)
        Me.tlpImage.PerformLayout()
        Me.TableLayoutPanelDCS8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
