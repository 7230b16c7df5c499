Partial Class frmBatchShifting
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tlpmaintable = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tlpButton = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.panelExistingBatch = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.lblUnit = New DCSCustomControls.LabelDCS()
        Me.cmbUnit = New DCSCustomControls.ComboBoxDCS()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.txtItemName = New DCSCustomControls.LabelDCS()
        Me.dtpOldExpiry = New System.Windows.Forms.DateTimePicker()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtOldPrate = New DCSCustomControls.TextBoxDCS()
        Me.txtOldCrate = New DCSCustomControls.TextBoxDCS()
        Me.txtOldMRP = New DCSCustomControls.TextBoxDCS()
        Me.txtOldSRate1 = New DCSCustomControls.TextBoxDCS()
        Me.txtOldSRate2 = New DCSCustomControls.TextBoxDCS()
        Me.txtOldSRate3 = New DCSCustomControls.TextBoxDCS()
        Me.txtOldSRate4 = New DCSCustomControls.TextBoxDCS()
        Me.txtOldSRate5 = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS12 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS13 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS14 = New DCSCustomControls.LabelDCS()
        Me.lblOldBarcode = New DCSCustomControls.LabelDCS()
        Me.dgvItemMaster = New System.Windows.Forms.DataGridView()
        Me.txtOldBarcode = New DCSCustomControls.TextBoxDCS()
        Me.btnFill = New System.Windows.Forms.Button()
        Me.DCS = New DCSCustomControls.LabelDCS()
        Me.tlpDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtVchNo = New DCSCustomControls.TextBoxDCS()
        Me.Label9 = New DCSCustomControls.LabelDCS()
        Me.Label10 = New DCSCustomControls.LabelDCS()
        Me.dtpVchDate = New DCSCustomControls.DateTimePickerDCS()
        Me.txtvchnoPrefix = New DCSCustomControls.TextBoxDCS()
        Me.Label11 = New DCSCustomControls.LabelDCS()
        Me.dtpVchTime = New DCSCustomControls.DateTimePickerDCS()
        Me.lblCostcentre = New DCSCustomControls.LabelDCS()
        Me.cmbCostCentre = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.txtRefNo = New DCSCustomControls.TextBoxDCS()
        Me.Label13 = New DCSCustomControls.LabelDCS()
        Me.cmbStaff = New DCSCustomControls.ComboBoxDCS()
        Me.TableLayoutPanel2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnsettings = New System.Windows.Forms.Button()
        Me.txtNarration = New DCSCustomControls.TextBoxDCS()
        Me.lblExistingBatchCode = New DCSCustomControls.LabelDCS()
        Me.lblNarration = New DCSCustomControls.LabelDCS()
        Me.panelnewBatch = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblBatchCode = New DCSCustomControls.LabelDCS()
        Me.txtBatchCode = New DCSCustomControls.TextBoxDCS()
        Me.lblConversion = New DCSCustomControls.LabelDCS()
        Me.txtConversion = New DCSCustomControls.TextBoxDCS()
        Me.lblbatchMode = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtSRate5 = New DCSCustomControls.TextBoxDCS()
        Me.txtSRate4 = New DCSCustomControls.TextBoxDCS()
        Me.lblItemRates = New DCSCustomControls.LabelDCS()
        Me.txtSRate3 = New DCSCustomControls.TextBoxDCS()
        Me.txtSRate2 = New DCSCustomControls.TextBoxDCS()
        Me.txtSRate1 = New DCSCustomControls.TextBoxDCS()
        Me.txtCrate = New DCSCustomControls.TextBoxDCS()
        Me.txtPrate = New DCSCustomControls.TextBoxDCS()
        Me.lblPrate = New DCSCustomControls.LabelDCS()
        Me.lblMRP = New DCSCustomControls.LabelDCS()
        Me.lblSRate1 = New DCSCustomControls.LabelDCS()
        Me.lblSRate2 = New DCSCustomControls.LabelDCS()
        Me.lblSRate3 = New DCSCustomControls.LabelDCS()
        Me.lblSRate4 = New DCSCustomControls.LabelDCS()
        Me.lblSRate5 = New DCSCustomControls.LabelDCS()
        Me.lblCrate = New DCSCustomControls.LabelDCS()
        Me.txtMRP = New DCSCustomControls.TextBoxDCS()
        Me.dtpExpiryDate = New DCSCustomControls.DateTimePickerDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.lblNewBatchHelp = New DCSCustomControls.LabelDCS()
        Me.lblNewBatchCode = New DCSCustomControls.LabelDCS()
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
        Me.batchDisplay = New DCSCustomControls.TableLayoutPanelDCS()
        Me.DGVBatch = New System.Windows.Forms.DataGridView()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.tlpmaintable.SuspendLayout()
        Me.tlpButton.SuspendLayout()
        Me.panelExistingBatch.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        CType(Me.dgvItemMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpDCS2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.panelnewBatch.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.panelsearch.SuspendLayout()
        Me.tlpitem.SuspendLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.batchDisplay.SuspendLayout()
        CType(Me.DGVBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpmaintable
        '
        Me.tlpmaintable.ColumnCount = 1
        Me.tlpmaintable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.58253!))
        Me.tlpmaintable.Controls.Add(Me.tlpButton, 0, 7)
        Me.tlpmaintable.Controls.Add(Me.panelExistingBatch, 0, 2)
        Me.tlpmaintable.Controls.Add(Me.tlpDCS2, 0, 0)
        Me.tlpmaintable.Controls.Add(Me.txtNarration, 0, 6)
        Me.tlpmaintable.Controls.Add(Me.lblExistingBatchCode, 0, 1)
        Me.tlpmaintable.Controls.Add(Me.lblNarration, 0, 5)
        Me.tlpmaintable.Controls.Add(Me.panelnewBatch, 0, 4)
        Me.tlpmaintable.Controls.Add(Me.lblNewBatchCode, 0, 3)
        Me.tlpmaintable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpmaintable.Location = New System.Drawing.Point(0, 0)
        Me.tlpmaintable.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpmaintable.Name = "tlpmaintable"
        Me.tlpmaintable.RowCount = 8
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 99.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 136.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.tlpmaintable.Size = New System.Drawing.Size(1030, 529)
        Me.tlpmaintable.TabIndex = 1
        '
        'tlpButton
        '
        Me.tlpButton.ColumnCount = 7
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpButton.Controls.Add(Me.btnClose, 2, 0)
        Me.tlpButton.Controls.Add(Me.btnRefresh, 1, 0)
        Me.tlpButton.Controls.Add(Me.btnSave, 0, 0)
        Me.tlpButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpButton.Location = New System.Drawing.Point(3, 487)
        Me.tlpButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpButton.Name = "tlpButton"
        Me.tlpButton.RowCount = 1
        Me.tlpButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButton.Size = New System.Drawing.Size(1024, 38)
        Me.tlpButton.TabIndex = 99
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(295, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(140, 30)
        Me.btnClose.TabIndex = 40
        Me.btnClose.Text = "Close ESC"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Image = My.Resources.Resources.refresh1
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(149, 4)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(140, 30)
        Me.btnRefresh.TabIndex = 39
        Me.btnRefresh.Text = "Refresh F8"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(140, 30)
        Me.btnSave.TabIndex = 34
        Me.btnSave.Text = "Save F5"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'panelExistingBatch
        '
        Me.panelExistingBatch.ColumnCount = 6
        Me.panelExistingBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.46498!))
        Me.panelExistingBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.34491!))
        Me.panelExistingBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.46069!))
        Me.panelExistingBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 169.0!))
        Me.panelExistingBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.79796!))
        Me.panelExistingBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.931461!))
        Me.panelExistingBatch.Controls.Add(Me.LabelDCS3, 0, 0)
        Me.panelExistingBatch.Controls.Add(Me.lblUnit, 4, 0)
        Me.panelExistingBatch.Controls.Add(Me.cmbUnit, 4, 1)
        Me.panelExistingBatch.Controls.Add(Me.txtSearch, 0, 1)
        Me.panelExistingBatch.Controls.Add(Me.txtItemName, 1, 1)
        Me.panelExistingBatch.Controls.Add(Me.dtpOldExpiry, 3, 1)
        Me.panelExistingBatch.Controls.Add(Me.LabelDCS1, 3, 0)
        Me.panelExistingBatch.Controls.Add(Me.TableLayoutPanelDCS1, 0, 2)
        Me.panelExistingBatch.Controls.Add(Me.lblOldBarcode, 2, 0)
        Me.panelExistingBatch.Controls.Add(Me.dgvItemMaster, 5, 0)
        Me.panelExistingBatch.Controls.Add(Me.txtOldBarcode, 2, 1)
        Me.panelExistingBatch.Controls.Add(Me.btnFill, 5, 1)
        Me.panelExistingBatch.Controls.Add(Me.DCS, 1, 0)
        Me.panelExistingBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelExistingBatch.Location = New System.Drawing.Point(3, 128)
        Me.panelExistingBatch.Name = "panelExistingBatch"
        Me.panelExistingBatch.RowCount = 3
        Me.panelExistingBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.panelExistingBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.panelExistingBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.panelExistingBatch.Size = New System.Drawing.Size(1024, 128)
        Me.panelExistingBatch.TabIndex = 106
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 13)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(228, 17)
        Me.LabelDCS3.TabIndex = 21
        Me.LabelDCS3.Text = "Item Search [F9]"
        '
        'lblUnit
        '
        Me.lblUnit.AutoSize = True
        Me.lblUnit.DisableRightButtonSwap = False
        Me.lblUnit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblUnit.Location = New System.Drawing.Point(789, 13)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.SecondaryText = Nothing
        Me.lblUnit.Size = New System.Drawing.Size(146, 17)
        Me.lblUnit.TabIndex = 1
        Me.lblUnit.Text = "Unit"
        '
        'cmbUnit
        '
        Me.cmbUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit.Enabled = False
        Me.cmbUnit.FocusBackColor = System.Drawing.Color.White
        Me.cmbUnit.FocusForeColor = System.Drawing.Color.Black
        Me.cmbUnit.FormattingEnabled = True
        Me.cmbUnit.Location = New System.Drawing.Point(789, 33)
        Me.cmbUnit.Name = "cmbUnit"
        Me.cmbUnit.Size = New System.Drawing.Size(146, 25)
        Me.cmbUnit.StrictItemSelect = False
        Me.cmbUnit.SuppressNavigation = False
        Me.cmbUnit.TabIndex = 2
        '
        'txtSearch
        '
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.Location = New System.Drawing.Point(3, 33)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(228, 25)
        Me.txtSearch.TabIndex = 22
        '
        'txtItemName
        '
        Me.txtItemName.AutoSize = True
        Me.txtItemName.DisableRightButtonSwap = False
        Me.txtItemName.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtItemName.Location = New System.Drawing.Point(237, 30)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.SecondaryText = Nothing
        Me.txtItemName.Size = New System.Drawing.Size(185, 17)
        Me.txtItemName.TabIndex = 20
        '
        'dtpOldExpiry
        '
        Me.dtpOldExpiry.CustomFormat = "dd-MMM-yyyy"
        Me.dtpOldExpiry.Enabled = False
        Me.dtpOldExpiry.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOldExpiry.Location = New System.Drawing.Point(620, 33)
        Me.dtpOldExpiry.Name = "dtpOldExpiry"
        Me.dtpOldExpiry.Size = New System.Drawing.Size(141, 25)
        Me.dtpOldExpiry.TabIndex = 18
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(620, 13)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(163, 17)
        Me.LabelDCS1.TabIndex = 17
        Me.LabelDCS1.Text = "Old Expiry Date:"
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 9
        Me.panelExistingBatch.SetColumnSpan(Me.TableLayoutPanelDCS1, 6)
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOldPrate, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOldCrate, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOldMRP, 3, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOldSRate1, 4, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOldSRate2, 5, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOldSRate3, 6, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOldSRate4, 7, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtOldSRate5, 8, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS4, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS6, 2, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS7, 3, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS8, 4, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS10, 5, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS11, 6, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS12, 7, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS13, 8, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS14, 0, 1)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(3, 63)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 2
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(1018, 62)
        Me.TableLayoutPanelDCS1.TabIndex = 103
        '
        'txtOldPrate
        '
        Me.txtOldPrate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtOldPrate.DecimalPlaces = 4
        Me.txtOldPrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldPrate.Enabled = False
        Me.txtOldPrate.FocusBackColor = System.Drawing.Color.White
        Me.txtOldPrate.FocusForeColor = System.Drawing.Color.Black
        Me.txtOldPrate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOldPrate.ForeColor = System.Drawing.Color.Silver
        Me.txtOldPrate.InlineText = "MRP"
        Me.txtOldPrate.IsNegativeAllowed = False
        Me.txtOldPrate.Location = New System.Drawing.Point(116, 33)
        Me.txtOldPrate.MaxLength = 10
        Me.txtOldPrate.MaxLines = 0.0R
        Me.txtOldPrate.MaxValue = 0.0R
        Me.txtOldPrate.MinValue = 0.0R
        Me.txtOldPrate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOldPrate.Name = "txtOldPrate"
        Me.txtOldPrate.ShowSearchButton = False
        Me.txtOldPrate.Size = New System.Drawing.Size(107, 25)
        Me.txtOldPrate.SuppressNavigation = False
        Me.txtOldPrate.TabIndex = 35
        Me.txtOldPrate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtOldCrate
        '
        Me.txtOldCrate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtOldCrate.DecimalPlaces = 4
        Me.txtOldCrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldCrate.Enabled = False
        Me.txtOldCrate.FocusBackColor = System.Drawing.Color.White
        Me.txtOldCrate.FocusForeColor = System.Drawing.Color.Black
        Me.txtOldCrate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOldCrate.ForeColor = System.Drawing.Color.Silver
        Me.txtOldCrate.InlineText = "SRate 4"
        Me.txtOldCrate.IsNegativeAllowed = False
        Me.txtOldCrate.Location = New System.Drawing.Point(229, 33)
        Me.txtOldCrate.MaxLength = 10
        Me.txtOldCrate.MaxLines = 0.0R
        Me.txtOldCrate.MaxValue = 0.0R
        Me.txtOldCrate.MinValue = 0.0R
        Me.txtOldCrate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOldCrate.Name = "txtOldCrate"
        Me.txtOldCrate.ShowSearchButton = False
        Me.txtOldCrate.Size = New System.Drawing.Size(107, 25)
        Me.txtOldCrate.SuppressNavigation = False
        Me.txtOldCrate.TabIndex = 39
        Me.txtOldCrate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtOldMRP
        '
        Me.txtOldMRP.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtOldMRP.DecimalPlaces = 4
        Me.txtOldMRP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldMRP.Enabled = False
        Me.txtOldMRP.FocusBackColor = System.Drawing.Color.White
        Me.txtOldMRP.FocusForeColor = System.Drawing.Color.Black
        Me.txtOldMRP.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOldMRP.ForeColor = System.Drawing.Color.Silver
        Me.txtOldMRP.InlineText = "SRate 5"
        Me.txtOldMRP.IsNegativeAllowed = False
        Me.txtOldMRP.Location = New System.Drawing.Point(342, 33)
        Me.txtOldMRP.MaxLength = 10
        Me.txtOldMRP.MaxLines = 0.0R
        Me.txtOldMRP.MaxValue = 0.0R
        Me.txtOldMRP.MinValue = 0.0R
        Me.txtOldMRP.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOldMRP.Name = "txtOldMRP"
        Me.txtOldMRP.ShowSearchButton = False
        Me.txtOldMRP.Size = New System.Drawing.Size(107, 25)
        Me.txtOldMRP.SuppressNavigation = False
        Me.txtOldMRP.TabIndex = 40
        Me.txtOldMRP.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtOldSRate1
        '
        Me.txtOldSRate1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtOldSRate1.DecimalPlaces = 4
        Me.txtOldSRate1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldSRate1.Enabled = False
        Me.txtOldSRate1.FocusBackColor = System.Drawing.Color.White
        Me.txtOldSRate1.FocusForeColor = System.Drawing.Color.Black
        Me.txtOldSRate1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOldSRate1.ForeColor = System.Drawing.Color.Silver
        Me.txtOldSRate1.InlineText = "SRate 3"
        Me.txtOldSRate1.IsNegativeAllowed = False
        Me.txtOldSRate1.Location = New System.Drawing.Point(455, 33)
        Me.txtOldSRate1.MaxLength = 10
        Me.txtOldSRate1.MaxLines = 0.0R
        Me.txtOldSRate1.MaxValue = 0.0R
        Me.txtOldSRate1.MinValue = 0.0R
        Me.txtOldSRate1.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOldSRate1.Name = "txtOldSRate1"
        Me.txtOldSRate1.ShowSearchButton = False
        Me.txtOldSRate1.Size = New System.Drawing.Size(107, 25)
        Me.txtOldSRate1.SuppressNavigation = False
        Me.txtOldSRate1.TabIndex = 38
        Me.txtOldSRate1.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtOldSRate2
        '
        Me.txtOldSRate2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtOldSRate2.DecimalPlaces = 4
        Me.txtOldSRate2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldSRate2.Enabled = False
        Me.txtOldSRate2.FocusBackColor = System.Drawing.Color.White
        Me.txtOldSRate2.FocusForeColor = System.Drawing.Color.Black
        Me.txtOldSRate2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOldSRate2.ForeColor = System.Drawing.Color.Silver
        Me.txtOldSRate2.InlineText = "Purchase Rate"
        Me.txtOldSRate2.IsNegativeAllowed = False
        Me.txtOldSRate2.Location = New System.Drawing.Point(568, 33)
        Me.txtOldSRate2.MaxLength = 10
        Me.txtOldSRate2.MaxLines = 0.0R
        Me.txtOldSRate2.MaxValue = 0.0R
        Me.txtOldSRate2.MinValue = 0.0R
        Me.txtOldSRate2.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOldSRate2.Name = "txtOldSRate2"
        Me.txtOldSRate2.ShowSearchButton = False
        Me.txtOldSRate2.Size = New System.Drawing.Size(107, 25)
        Me.txtOldSRate2.SuppressNavigation = False
        Me.txtOldSRate2.TabIndex = 33
        Me.txtOldSRate2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtOldSRate3
        '
        Me.txtOldSRate3.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtOldSRate3.DecimalPlaces = 4
        Me.txtOldSRate3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldSRate3.Enabled = False
        Me.txtOldSRate3.FocusBackColor = System.Drawing.Color.White
        Me.txtOldSRate3.FocusForeColor = System.Drawing.Color.Black
        Me.txtOldSRate3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOldSRate3.ForeColor = System.Drawing.Color.Silver
        Me.txtOldSRate3.InlineText = "SRate 2"
        Me.txtOldSRate3.IsNegativeAllowed = False
        Me.txtOldSRate3.Location = New System.Drawing.Point(681, 33)
        Me.txtOldSRate3.MaxLength = 10
        Me.txtOldSRate3.MaxLines = 0.0R
        Me.txtOldSRate3.MaxValue = 0.0R
        Me.txtOldSRate3.MinValue = 0.0R
        Me.txtOldSRate3.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOldSRate3.Name = "txtOldSRate3"
        Me.txtOldSRate3.ShowSearchButton = False
        Me.txtOldSRate3.Size = New System.Drawing.Size(107, 25)
        Me.txtOldSRate3.SuppressNavigation = False
        Me.txtOldSRate3.TabIndex = 37
        Me.txtOldSRate3.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtOldSRate4
        '
        Me.txtOldSRate4.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtOldSRate4.DecimalPlaces = 4
        Me.txtOldSRate4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldSRate4.Enabled = False
        Me.txtOldSRate4.FocusBackColor = System.Drawing.Color.White
        Me.txtOldSRate4.FocusForeColor = System.Drawing.Color.Black
        Me.txtOldSRate4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOldSRate4.ForeColor = System.Drawing.Color.Silver
        Me.txtOldSRate4.InlineText = "Cosr Rate"
        Me.txtOldSRate4.IsNegativeAllowed = False
        Me.txtOldSRate4.Location = New System.Drawing.Point(794, 33)
        Me.txtOldSRate4.MaxLength = 10
        Me.txtOldSRate4.MaxLines = 0.0R
        Me.txtOldSRate4.MaxValue = 0.0R
        Me.txtOldSRate4.MinValue = 0.0R
        Me.txtOldSRate4.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOldSRate4.Name = "txtOldSRate4"
        Me.txtOldSRate4.ShowSearchButton = False
        Me.txtOldSRate4.Size = New System.Drawing.Size(107, 25)
        Me.txtOldSRate4.SuppressNavigation = False
        Me.txtOldSRate4.TabIndex = 34
        Me.txtOldSRate4.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtOldSRate5
        '
        Me.txtOldSRate5.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtOldSRate5.DecimalPlaces = 4
        Me.txtOldSRate5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldSRate5.Enabled = False
        Me.txtOldSRate5.FocusBackColor = System.Drawing.Color.White
        Me.txtOldSRate5.FocusForeColor = System.Drawing.Color.Black
        Me.txtOldSRate5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOldSRate5.ForeColor = System.Drawing.Color.Silver
        Me.txtOldSRate5.InlineText = "SRate 1"
        Me.txtOldSRate5.IsNegativeAllowed = False
        Me.txtOldSRate5.Location = New System.Drawing.Point(907, 33)
        Me.txtOldSRate5.MaxLength = 10
        Me.txtOldSRate5.MaxLines = 0.0R
        Me.txtOldSRate5.MaxValue = 0.0R
        Me.txtOldSRate5.MinValue = 0.0R
        Me.txtOldSRate5.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOldSRate5.Name = "txtOldSRate5"
        Me.txtOldSRate5.ShowSearchButton = False
        Me.txtOldSRate5.Size = New System.Drawing.Size(108, 25)
        Me.txtOldSRate5.SuppressNavigation = False
        Me.txtOldSRate5.TabIndex = 36
        Me.txtOldSRate5.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS4.Location = New System.Drawing.Point(116, 13)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(107, 17)
        Me.LabelDCS4.TabIndex = 41
        Me.LabelDCS4.Text = "PRate"
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS6.Location = New System.Drawing.Point(229, 13)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(107, 17)
        Me.LabelDCS6.TabIndex = 42
        Me.LabelDCS6.Text = "CRate"
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS7.Location = New System.Drawing.Point(342, 13)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(107, 17)
        Me.LabelDCS7.TabIndex = 43
        Me.LabelDCS7.Text = "MRP"
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS8.Location = New System.Drawing.Point(455, 13)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(107, 17)
        Me.LabelDCS8.TabIndex = 44
        Me.LabelDCS8.Text = "SRate1"
        '
        'LabelDCS10
        '
        Me.LabelDCS10.AutoSize = True
        Me.LabelDCS10.DisableRightButtonSwap = False
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS10.Location = New System.Drawing.Point(568, 13)
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.SecondaryText = Nothing
        Me.LabelDCS10.Size = New System.Drawing.Size(107, 17)
        Me.LabelDCS10.TabIndex = 45
        Me.LabelDCS10.Text = "SRate2"
        '
        'LabelDCS11
        '
        Me.LabelDCS11.AutoSize = True
        Me.LabelDCS11.DisableRightButtonSwap = False
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS11.Location = New System.Drawing.Point(681, 13)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(107, 17)
        Me.LabelDCS11.TabIndex = 46
        Me.LabelDCS11.Text = "SRate3"
        '
        'LabelDCS12
        '
        Me.LabelDCS12.AutoSize = True
        Me.LabelDCS12.DisableRightButtonSwap = False
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS12.Location = New System.Drawing.Point(794, 13)
        Me.LabelDCS12.Name = "LabelDCS12"
        Me.LabelDCS12.SecondaryText = Nothing
        Me.LabelDCS12.Size = New System.Drawing.Size(107, 17)
        Me.LabelDCS12.TabIndex = 47
        Me.LabelDCS12.Text = "SRate4"
        '
        'LabelDCS13
        '
        Me.LabelDCS13.AutoSize = True
        Me.LabelDCS13.DisableRightButtonSwap = False
        Me.LabelDCS13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS13.Location = New System.Drawing.Point(907, 13)
        Me.LabelDCS13.Name = "LabelDCS13"
        Me.LabelDCS13.SecondaryText = Nothing
        Me.LabelDCS13.Size = New System.Drawing.Size(108, 17)
        Me.LabelDCS13.TabIndex = 48
        Me.LabelDCS13.Text = "SRate5"
        '
        'LabelDCS14
        '
        Me.LabelDCS14.AutoSize = True
        Me.LabelDCS14.DisableRightButtonSwap = False
        Me.LabelDCS14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS14.Location = New System.Drawing.Point(3, 30)
        Me.LabelDCS14.Name = "LabelDCS14"
        Me.LabelDCS14.SecondaryText = Nothing
        Me.LabelDCS14.Size = New System.Drawing.Size(107, 32)
        Me.LabelDCS14.TabIndex = 49
        Me.LabelDCS14.Text = "Item Rates:"
        '
        'lblOldBarcode
        '
        Me.lblOldBarcode.AutoSize = True
        Me.lblOldBarcode.DisableRightButtonSwap = False
        Me.lblOldBarcode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblOldBarcode.Location = New System.Drawing.Point(428, 13)
        Me.lblOldBarcode.Name = "lblOldBarcode"
        Me.lblOldBarcode.SecondaryText = Nothing
        Me.lblOldBarcode.Size = New System.Drawing.Size(186, 17)
        Me.lblOldBarcode.TabIndex = 96
        Me.lblOldBarcode.Text = "Old Barcode"
        '
        'dgvItemMaster
        '
        Me.dgvItemMaster.AllowUserToAddRows = False
        Me.dgvItemMaster.AllowUserToDeleteRows = False
        Me.dgvItemMaster.AllowUserToOrderColumns = True
        Me.dgvItemMaster.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemMaster.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvItemMaster.Location = New System.Drawing.Point(941, 3)
        Me.dgvItemMaster.Name = "dgvItemMaster"
        Me.dgvItemMaster.Size = New System.Drawing.Size(40, 10)
        Me.dgvItemMaster.TabIndex = 100
        Me.dgvItemMaster.TabStop = False
        Me.dgvItemMaster.Visible = False
        '
        'txtOldBarcode
        '
        Me.txtOldBarcode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.txtOldBarcode.DecimalPlaces = 0
        Me.txtOldBarcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldBarcode.Enabled = False
        Me.txtOldBarcode.FocusBackColor = System.Drawing.Color.White
        Me.txtOldBarcode.FocusForeColor = System.Drawing.Color.Black
        Me.txtOldBarcode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOldBarcode.ForeColor = System.Drawing.Color.Silver
        Me.txtOldBarcode.InlineText = Nothing
        Me.txtOldBarcode.IsNegativeAllowed = False
        Me.txtOldBarcode.Location = New System.Drawing.Point(428, 33)
        Me.txtOldBarcode.MaxLines = 0.0R
        Me.txtOldBarcode.MaxValue = 0.0R
        Me.txtOldBarcode.MinValue = 0.0R
        Me.txtOldBarcode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOldBarcode.Name = "txtOldBarcode"
        Me.txtOldBarcode.ShowSearchButton = False
        Me.txtOldBarcode.Size = New System.Drawing.Size(186, 25)
        Me.txtOldBarcode.SuppressNavigation = True
        Me.txtOldBarcode.TabIndex = 23
        Me.txtOldBarcode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'btnFill
        '
        Me.btnFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFill.Image = My.Resources.Resources.add21
        Me.btnFill.Location = New System.Drawing.Point(941, 33)
        Me.btnFill.Name = "btnFill"
        Me.btnFill.Size = New System.Drawing.Size(80, 24)
        Me.btnFill.TabIndex = 26
        Me.btnFill.UseVisualStyleBackColor = True
        Me.btnFill.Visible = False
        '
        'DCS
        '
        Me.DCS.AutoSize = True
        Me.DCS.DisableRightButtonSwap = False
        Me.DCS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DCS.Location = New System.Drawing.Point(237, 13)
        Me.DCS.Name = "DCS"
        Me.DCS.SecondaryText = Nothing
        Me.DCS.Size = New System.Drawing.Size(185, 17)
        Me.DCS.TabIndex = 101
        Me.DCS.Text = "ItemName"
        '
        'tlpDCS2
        '
        Me.tlpDCS2.ColumnCount = 7
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDCS2.Controls.Add(Me.txtVchNo, 1, 2)
        Me.tlpDCS2.Controls.Add(Me.Label9, 0, 1)
        Me.tlpDCS2.Controls.Add(Me.Label10, 2, 1)
        Me.tlpDCS2.Controls.Add(Me.dtpVchDate, 2, 2)
        Me.tlpDCS2.Controls.Add(Me.txtvchnoPrefix, 0, 2)
        Me.tlpDCS2.Controls.Add(Me.Label11, 3, 1)
        Me.tlpDCS2.Controls.Add(Me.dtpVchTime, 3, 2)
        Me.tlpDCS2.Controls.Add(Me.lblCostcentre, 4, 1)
        Me.tlpDCS2.Controls.Add(Me.cmbCostCentre, 4, 2)
        Me.tlpDCS2.Controls.Add(Me.LabelDCS5, 5, 1)
        Me.tlpDCS2.Controls.Add(Me.txtRefNo, 5, 2)
        Me.tlpDCS2.Controls.Add(Me.Label13, 6, 1)
        Me.tlpDCS2.Controls.Add(Me.cmbStaff, 6, 2)
        Me.tlpDCS2.Controls.Add(Me.TableLayoutPanel2, 5, 0)
        Me.tlpDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDCS2.Location = New System.Drawing.Point(3, 4)
        Me.tlpDCS2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpDCS2.Name = "tlpDCS2"
        Me.tlpDCS2.RowCount = 3
        Me.tlpDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tlpDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tlpDCS2.Size = New System.Drawing.Size(1024, 91)
        Me.tlpDCS2.TabIndex = 0
        '
        'txtVchNo
        '
        Me.txtVchNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtVchNo.DecimalPlaces = 0
        Me.txtVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVchNo.FocusBackColor = System.Drawing.Color.White
        Me.txtVchNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtVchNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtVchNo.ForeColor = System.Drawing.Color.Silver
        Me.txtVchNo.InlineText = Nothing
        Me.txtVchNo.IsNegativeAllowed = False
        Me.txtVchNo.Location = New System.Drawing.Point(149, 60)
        Me.txtVchNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtVchNo.MaxLength = 20
        Me.txtVchNo.MaxLines = 0.0R
        Me.txtVchNo.MaxValue = 0.0R
        Me.txtVchNo.MinValue = 0.0R
        Me.txtVchNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtVchNo.Name = "txtVchNo"
        Me.txtVchNo.ShowSearchButton = False
        Me.txtVchNo.Size = New System.Drawing.Size(140, 25)
        Me.txtVchNo.SuppressNavigation = False
        Me.txtVchNo.TabIndex = 15
        Me.txtVchNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.tlpDCS2.SetColumnSpan(Me.Label9, 2)
        Me.Label9.DisableRightButtonSwap = False
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label9.Location = New System.Drawing.Point(3, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.SecondaryText = Nothing
        Me.Label9.Size = New System.Drawing.Size(286, 17)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Invoice Number"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.DisableRightButtonSwap = False
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label10.Location = New System.Drawing.Point(295, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.SecondaryText = Nothing
        Me.Label10.Size = New System.Drawing.Size(140, 17)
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
        Me.dtpVchDate.Location = New System.Drawing.Point(295, 60)
        Me.dtpVchDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpVchDate.Name = "dtpVchDate"
        Me.dtpVchDate.Size = New System.Drawing.Size(140, 25)
        Me.dtpVchDate.TabIndex = 16
        Me.dtpVchDate.Value = New Date(2017, 2, 2, 0, 0, 0, 0)
        Me.dtpVchDate.ValueFormatted = New Date(2017, 2, 2, 0, 0, 0, 0)
        '
        'txtvchnoPrefix
        '
        Me.txtvchnoPrefix.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.txtvchnoPrefix.DecimalPlaces = 0
        Me.txtvchnoPrefix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvchnoPrefix.FocusBackColor = System.Drawing.Color.White
        Me.txtvchnoPrefix.FocusForeColor = System.Drawing.Color.Black
        Me.txtvchnoPrefix.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtvchnoPrefix.ForeColor = System.Drawing.Color.Silver
        Me.txtvchnoPrefix.InlineText = Nothing
        Me.txtvchnoPrefix.IsNegativeAllowed = False
        Me.txtvchnoPrefix.Location = New System.Drawing.Point(3, 60)
        Me.txtvchnoPrefix.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtvchnoPrefix.MaxLength = 20
        Me.txtvchnoPrefix.MaxLines = 0.0R
        Me.txtvchnoPrefix.MaxValue = 0.0R
        Me.txtvchnoPrefix.MinValue = 0.0R
        Me.txtvchnoPrefix.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtvchnoPrefix.Name = "txtvchnoPrefix"
        Me.txtvchnoPrefix.ShowSearchButton = False
        Me.txtvchnoPrefix.Size = New System.Drawing.Size(140, 25)
        Me.txtvchnoPrefix.SuppressNavigation = False
        Me.txtvchnoPrefix.TabIndex = 14
        Me.txtvchnoPrefix.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.DisableRightButtonSwap = False
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label11.Location = New System.Drawing.Point(441, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.SecondaryText = Nothing
        Me.Label11.Size = New System.Drawing.Size(140, 17)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Time"
        '
        'dtpVchTime
        '
        Me.dtpVchTime.CustomFormat = "hh:mm:ss tt"
        Me.dtpVchTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpVchTime.FocusBackColor = System.Drawing.Color.White
        Me.dtpVchTime.FocusForeColor = System.Drawing.Color.Black
        Me.dtpVchTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVchTime.Location = New System.Drawing.Point(441, 60)
        Me.dtpVchTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpVchTime.Name = "dtpVchTime"
        Me.dtpVchTime.ShowUpDown = True
        Me.dtpVchTime.Size = New System.Drawing.Size(140, 25)
        Me.dtpVchTime.TabIndex = 19
        Me.dtpVchTime.Value = New Date(2017, 2, 2, 0, 0, 0, 0)
        Me.dtpVchTime.ValueFormatted = New Date(2017, 2, 2, 0, 0, 0, 0)
        '
        'lblCostcentre
        '
        Me.lblCostcentre.AutoSize = True
        Me.lblCostcentre.DisableRightButtonSwap = False
        Me.lblCostcentre.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCostcentre.Location = New System.Drawing.Point(587, 39)
        Me.lblCostcentre.Name = "lblCostcentre"
        Me.lblCostcentre.SecondaryText = Nothing
        Me.lblCostcentre.Size = New System.Drawing.Size(140, 17)
        Me.lblCostcentre.TabIndex = 17
        Me.lblCostcentre.Text = "Cost Centre"
        '
        'cmbCostCentre
        '
        Me.cmbCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCostCentre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.cmbCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCostCentre.FormattingEnabled = True
        Me.cmbCostCentre.Location = New System.Drawing.Point(587, 60)
        Me.cmbCostCentre.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbCostCentre.Name = "cmbCostCentre"
        Me.cmbCostCentre.Size = New System.Drawing.Size(140, 25)
        Me.cmbCostCentre.StrictItemSelect = False
        Me.cmbCostCentre.SuppressNavigation = False
        Me.cmbCostCentre.TabIndex = 11
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS5.Location = New System.Drawing.Point(733, 39)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(140, 17)
        Me.LabelDCS5.TabIndex = 31
        Me.LabelDCS5.Text = "Reference No"
        '
        'txtRefNo
        '
        Me.txtRefNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.txtRefNo.DecimalPlaces = 0
        Me.txtRefNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRefNo.FocusBackColor = System.Drawing.Color.White
        Me.txtRefNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtRefNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRefNo.ForeColor = System.Drawing.Color.Silver
        Me.txtRefNo.InlineText = Nothing
        Me.txtRefNo.IsNegativeAllowed = False
        Me.txtRefNo.Location = New System.Drawing.Point(733, 60)
        Me.txtRefNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRefNo.MaxLength = 50
        Me.txtRefNo.MaxLines = 0.0R
        Me.txtRefNo.MaxValue = 0.0R
        Me.txtRefNo.MinValue = 0.0R
        Me.txtRefNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.ShowSearchButton = False
        Me.txtRefNo.Size = New System.Drawing.Size(140, 25)
        Me.txtRefNo.SuppressNavigation = False
        Me.txtRefNo.TabIndex = 18
        Me.txtRefNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.DisableRightButtonSwap = False
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label13.Location = New System.Drawing.Point(879, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.SecondaryText = Nothing
        Me.Label13.Size = New System.Drawing.Size(142, 17)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Staff"
        '
        'cmbStaff
        '
        Me.cmbStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStaff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaff.FocusBackColor = System.Drawing.Color.White
        Me.cmbStaff.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStaff.FormattingEnabled = True
        Me.cmbStaff.Location = New System.Drawing.Point(879, 60)
        Me.cmbStaff.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbStaff.Name = "cmbStaff"
        Me.cmbStaff.Size = New System.Drawing.Size(142, 25)
        Me.cmbStaff.StrictItemSelect = False
        Me.cmbStaff.SuppressNavigation = False
        Me.cmbStaff.TabIndex = 20
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.tlpDCS2.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnEdit, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSearch, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnNext, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnPrevious, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnsettings, 4, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(733, 4)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(288, 24)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'btnEdit
        '
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEdit.FlatAppearance.BorderSize = 0
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Image = My.Resources.Resources.edit_NW
        Me.btnEdit.Location = New System.Drawing.Point(174, 4)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(51, 16)
        Me.btnEdit.TabIndex = 46
        Me.btnEdit.TabStop = False
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search_NW
        Me.btnSearch.Location = New System.Drawing.Point(117, 4)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(51, 16)
        Me.btnSearch.TabIndex = 45
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Image = My.Resources.Resources.right_arrow_NW
        Me.btnNext.Location = New System.Drawing.Point(60, 4)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(51, 16)
        Me.btnNext.TabIndex = 44
        Me.btnNext.TabStop = False
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrevious.FlatAppearance.BorderSize = 0
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrevious.Image = My.Resources.Resources.left_arrow_NW
        Me.btnPrevious.Location = New System.Drawing.Point(3, 4)
        Me.btnPrevious.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(51, 16)
        Me.btnPrevious.TabIndex = 43
        Me.btnPrevious.TabStop = False
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnsettings
        '
        Me.btnsettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnsettings.FlatAppearance.BorderSize = 0
        Me.btnsettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsettings.Image = My.Resources.Resources.setting_NW
        Me.btnsettings.Location = New System.Drawing.Point(231, 4)
        Me.btnsettings.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnsettings.Name = "btnsettings"
        Me.btnsettings.Size = New System.Drawing.Size(54, 16)
        Me.btnsettings.TabIndex = 49
        Me.btnsettings.TabStop = False
        Me.btnsettings.UseVisualStyleBackColor = True
        '
        'txtNarration
        '
        Me.txtNarration.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.txtNarration.DecimalPlaces = 0
        Me.txtNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNarration.FocusBackColor = System.Drawing.Color.White
        Me.txtNarration.FocusForeColor = System.Drawing.Color.Black
        Me.txtNarration.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtNarration.ForeColor = System.Drawing.Color.Silver
        Me.txtNarration.InlineText = "User Narration"
        Me.txtNarration.IsNegativeAllowed = False
        Me.txtNarration.Location = New System.Drawing.Point(3, 449)
        Me.txtNarration.MaxLength = 500
        Me.txtNarration.MaxLines = 0.0R
        Me.txtNarration.MaxValue = 0.0R
        Me.txtNarration.MinValue = 0.0R
        Me.txtNarration.Multiline = True
        Me.txtNarration.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.ShowSearchButton = False
        Me.txtNarration.Size = New System.Drawing.Size(1024, 31)
        Me.txtNarration.SuppressNavigation = False
        Me.txtNarration.TabIndex = 102
        Me.txtNarration.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'lblExistingBatchCode
        '
        Me.lblExistingBatchCode.AutoSize = True
        Me.lblExistingBatchCode.BackColor = System.Drawing.Color.Black
        Me.lblExistingBatchCode.DisableRightButtonSwap = False
        Me.lblExistingBatchCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblExistingBatchCode.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExistingBatchCode.ForeColor = System.Drawing.Color.White
        Me.lblExistingBatchCode.Location = New System.Drawing.Point(3, 99)
        Me.lblExistingBatchCode.Name = "lblExistingBatchCode"
        Me.lblExistingBatchCode.SecondaryText = Nothing
        Me.lblExistingBatchCode.Size = New System.Drawing.Size(1024, 26)
        Me.lblExistingBatchCode.TabIndex = 102
        Me.lblExistingBatchCode.Text = "Existing Barcode (OLD Barcode)"
        '
        'lblNarration
        '
        Me.lblNarration.AutoSize = True
        Me.lblNarration.DisableRightButtonSwap = False
        Me.lblNarration.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNarration.Location = New System.Drawing.Point(3, 429)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.SecondaryText = Nothing
        Me.lblNarration.Size = New System.Drawing.Size(1024, 17)
        Me.lblNarration.TabIndex = 101
        Me.lblNarration.Text = "Narration:"
        Me.lblNarration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panelnewBatch
        '
        Me.panelnewBatch.ColumnCount = 5
        Me.panelnewBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.26563!))
        Me.panelnewBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.55078!))
        Me.panelnewBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.04297!))
        Me.panelnewBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.3125!))
        Me.panelnewBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.82813!))
        Me.panelnewBatch.Controls.Add(Me.lblBatchCode, 0, 0)
        Me.panelnewBatch.Controls.Add(Me.txtBatchCode, 0, 1)
        Me.panelnewBatch.Controls.Add(Me.lblConversion, 1, 0)
        Me.panelnewBatch.Controls.Add(Me.txtConversion, 1, 1)
        Me.panelnewBatch.Controls.Add(Me.lblbatchMode, 4, 1)
        Me.panelnewBatch.Controls.Add(Me.TableLayoutPanelDCS2, 0, 2)
        Me.panelnewBatch.Controls.Add(Me.dtpExpiryDate, 2, 1)
        Me.panelnewBatch.Controls.Add(Me.LabelDCS2, 2, 0)
        Me.panelnewBatch.Controls.Add(Me.lblNewBatchHelp, 3, 1)
        Me.panelnewBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelnewBatch.Location = New System.Drawing.Point(3, 293)
        Me.panelnewBatch.Name = "panelnewBatch"
        Me.panelnewBatch.RowCount = 3
        Me.panelnewBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.panelnewBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.panelnewBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.panelnewBatch.Size = New System.Drawing.Size(1024, 130)
        Me.panelnewBatch.TabIndex = 105
        '
        'lblBatchCode
        '
        Me.lblBatchCode.AutoSize = True
        Me.lblBatchCode.DisableRightButtonSwap = False
        Me.lblBatchCode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblBatchCode.Location = New System.Drawing.Point(3, 13)
        Me.lblBatchCode.Name = "lblBatchCode"
        Me.lblBatchCode.SecondaryText = Nothing
        Me.lblBatchCode.Size = New System.Drawing.Size(222, 17)
        Me.lblBatchCode.TabIndex = 0
        Me.lblBatchCode.Text = "New BatchCode"
        '
        'txtBatchCode
        '
        Me.txtBatchCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Alphabets
        Me.txtBatchCode.DecimalPlaces = 0
        Me.txtBatchCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBatchCode.FocusBackColor = System.Drawing.Color.White
        Me.txtBatchCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtBatchCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBatchCode.ForeColor = System.Drawing.Color.Silver
        Me.txtBatchCode.InlineText = Nothing
        Me.txtBatchCode.IsNegativeAllowed = False
        Me.txtBatchCode.Location = New System.Drawing.Point(3, 33)
        Me.txtBatchCode.MaxLength = 25
        Me.txtBatchCode.MaxLines = 0.0R
        Me.txtBatchCode.MaxValue = 0.0R
        Me.txtBatchCode.MinValue = 0.0R
        Me.txtBatchCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBatchCode.Name = "txtBatchCode"
        Me.txtBatchCode.ShowSearchButton = False
        Me.txtBatchCode.Size = New System.Drawing.Size(222, 25)
        Me.txtBatchCode.SuppressNavigation = True
        Me.txtBatchCode.TabIndex = 1
        Me.txtBatchCode.TabStop = False
        Me.txtBatchCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'lblConversion
        '
        Me.lblConversion.AutoSize = True
        Me.lblConversion.DisableRightButtonSwap = False
        Me.lblConversion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblConversion.Location = New System.Drawing.Point(231, 13)
        Me.lblConversion.Name = "lblConversion"
        Me.lblConversion.SecondaryText = Nothing
        Me.lblConversion.Size = New System.Drawing.Size(142, 17)
        Me.lblConversion.TabIndex = 2
        Me.lblConversion.Text = "Conversion"
        '
        'txtConversion
        '
        Me.txtConversion.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtConversion.DecimalPlaces = 2
        Me.txtConversion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtConversion.Enabled = False
        Me.txtConversion.FocusBackColor = System.Drawing.Color.White
        Me.txtConversion.FocusForeColor = System.Drawing.Color.Black
        Me.txtConversion.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtConversion.InlineText = Nothing
        Me.txtConversion.IsNegativeAllowed = False
        Me.txtConversion.Location = New System.Drawing.Point(231, 33)
        Me.txtConversion.MaxLength = 50
        Me.txtConversion.MaxLines = 0.0R
        Me.txtConversion.MaxValue = 0.0R
        Me.txtConversion.MinValue = 0.0R
        Me.txtConversion.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtConversion.Name = "txtConversion"
        Me.txtConversion.ShowSearchButton = False
        Me.txtConversion.Size = New System.Drawing.Size(142, 25)
        Me.txtConversion.SuppressNavigation = False
        Me.txtConversion.TabIndex = 3
        Me.txtConversion.Text = "1"
        Me.txtConversion.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'lblbatchMode
        '
        Me.lblbatchMode.AutoSize = True
        Me.lblbatchMode.DisableRightButtonSwap = False
        Me.lblbatchMode.Location = New System.Drawing.Point(780, 30)
        Me.lblbatchMode.Name = "lblbatchMode"
        Me.lblbatchMode.SecondaryText = Nothing
        Me.lblbatchMode.Size = New System.Drawing.Size(0, 17)
        Me.lblbatchMode.TabIndex = 16
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 9
        Me.panelnewBatch.SetColumnSpan(Me.TableLayoutPanelDCS2, 5)
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.11899!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.519368!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.4993!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.099396!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.15259!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.15259!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.15259!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.15259!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.15259!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtSRate5, 8, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtSRate4, 7, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblItemRates, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtSRate3, 6, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtSRate2, 5, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtSRate1, 4, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtCrate, 2, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtPrate, 1, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblPrate, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblMRP, 3, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblSRate1, 4, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblSRate2, 5, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblSRate3, 6, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblSRate4, 7, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblSRate5, 8, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblCrate, 2, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtMRP, 3, 1)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 63)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 2
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(1018, 64)
        Me.TableLayoutPanelDCS2.TabIndex = 104
        '
        'txtSRate5
        '
        Me.txtSRate5.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtSRate5.DecimalPlaces = 4
        Me.txtSRate5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate5.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate5.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate5.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate5.InlineText = "SRate 5"
        Me.txtSRate5.IsNegativeAllowed = False
        Me.txtSRate5.Location = New System.Drawing.Point(902, 33)
        Me.txtSRate5.MaxLength = 10
        Me.txtSRate5.MaxLines = 0.0R
        Me.txtSRate5.MaxValue = 0.0R
        Me.txtSRate5.MinValue = 0.0R
        Me.txtSRate5.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate5.Name = "txtSRate5"
        Me.txtSRate5.ShowSearchButton = False
        Me.txtSRate5.Size = New System.Drawing.Size(113, 25)
        Me.txtSRate5.SuppressNavigation = False
        Me.txtSRate5.TabIndex = 15
        Me.txtSRate5.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtSRate4
        '
        Me.txtSRate4.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtSRate4.DecimalPlaces = 4
        Me.txtSRate4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate4.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate4.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate4.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate4.InlineText = "SRate 4"
        Me.txtSRate4.IsNegativeAllowed = False
        Me.txtSRate4.Location = New System.Drawing.Point(789, 33)
        Me.txtSRate4.MaxLength = 10
        Me.txtSRate4.MaxLines = 0.0R
        Me.txtSRate4.MaxValue = 0.0R
        Me.txtSRate4.MinValue = 0.0R
        Me.txtSRate4.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate4.Name = "txtSRate4"
        Me.txtSRate4.ShowSearchButton = False
        Me.txtSRate4.Size = New System.Drawing.Size(107, 25)
        Me.txtSRate4.SuppressNavigation = False
        Me.txtSRate4.TabIndex = 14
        Me.txtSRate4.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'lblItemRates
        '
        Me.lblItemRates.AutoSize = True
        Me.lblItemRates.DisableRightButtonSwap = False
        Me.lblItemRates.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblItemRates.Location = New System.Drawing.Point(78, 30)
        Me.lblItemRates.Name = "lblItemRates"
        Me.lblItemRates.SecondaryText = Nothing
        Me.lblItemRates.Size = New System.Drawing.Size(72, 34)
        Me.lblItemRates.TabIndex = 24
        Me.lblItemRates.Text = "Item Rates:"
        '
        'txtSRate3
        '
        Me.txtSRate3.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtSRate3.DecimalPlaces = 4
        Me.txtSRate3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate3.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate3.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate3.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate3.InlineText = "SRate 3"
        Me.txtSRate3.IsNegativeAllowed = False
        Me.txtSRate3.Location = New System.Drawing.Point(676, 33)
        Me.txtSRate3.MaxLength = 10
        Me.txtSRate3.MaxLines = 0.0R
        Me.txtSRate3.MaxValue = 0.0R
        Me.txtSRate3.MinValue = 0.0R
        Me.txtSRate3.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate3.Name = "txtSRate3"
        Me.txtSRate3.ShowSearchButton = False
        Me.txtSRate3.Size = New System.Drawing.Size(107, 25)
        Me.txtSRate3.SuppressNavigation = False
        Me.txtSRate3.TabIndex = 13
        Me.txtSRate3.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtSRate2
        '
        Me.txtSRate2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtSRate2.DecimalPlaces = 4
        Me.txtSRate2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate2.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate2.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate2.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate2.InlineText = "SRate 2"
        Me.txtSRate2.IsNegativeAllowed = False
        Me.txtSRate2.Location = New System.Drawing.Point(563, 33)
        Me.txtSRate2.MaxLength = 10
        Me.txtSRate2.MaxLines = 0.0R
        Me.txtSRate2.MaxValue = 0.0R
        Me.txtSRate2.MinValue = 0.0R
        Me.txtSRate2.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate2.Name = "txtSRate2"
        Me.txtSRate2.ShowSearchButton = False
        Me.txtSRate2.Size = New System.Drawing.Size(107, 25)
        Me.txtSRate2.SuppressNavigation = False
        Me.txtSRate2.TabIndex = 12
        Me.txtSRate2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtSRate1
        '
        Me.txtSRate1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtSRate1.DecimalPlaces = 4
        Me.txtSRate1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSRate1.FocusBackColor = System.Drawing.Color.White
        Me.txtSRate1.FocusForeColor = System.Drawing.Color.Black
        Me.txtSRate1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSRate1.ForeColor = System.Drawing.Color.Silver
        Me.txtSRate1.InlineText = "SRate 1"
        Me.txtSRate1.IsNegativeAllowed = False
        Me.txtSRate1.Location = New System.Drawing.Point(450, 33)
        Me.txtSRate1.MaxLength = 10
        Me.txtSRate1.MaxLines = 0.0R
        Me.txtSRate1.MaxValue = 0.0R
        Me.txtSRate1.MinValue = 0.0R
        Me.txtSRate1.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSRate1.Name = "txtSRate1"
        Me.txtSRate1.ShowSearchButton = False
        Me.txtSRate1.Size = New System.Drawing.Size(107, 25)
        Me.txtSRate1.SuppressNavigation = False
        Me.txtSRate1.TabIndex = 11
        Me.txtSRate1.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtCrate
        '
        Me.txtCrate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtCrate.DecimalPlaces = 4
        Me.txtCrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCrate.FocusBackColor = System.Drawing.Color.White
        Me.txtCrate.FocusForeColor = System.Drawing.Color.Black
        Me.txtCrate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCrate.ForeColor = System.Drawing.Color.Silver
        Me.txtCrate.InlineText = "Cosr Rate"
        Me.txtCrate.IsNegativeAllowed = False
        Me.txtCrate.Location = New System.Drawing.Point(252, 33)
        Me.txtCrate.MaxLength = 10
        Me.txtCrate.MaxLines = 0.0R
        Me.txtCrate.MaxValue = 0.0R
        Me.txtCrate.MinValue = 0.0R
        Me.txtCrate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCrate.Name = "txtCrate"
        Me.txtCrate.ShowSearchButton = False
        Me.txtCrate.Size = New System.Drawing.Size(100, 25)
        Me.txtCrate.SuppressNavigation = False
        Me.txtCrate.TabIndex = 9
        Me.txtCrate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'txtPrate
        '
        Me.txtPrate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtPrate.DecimalPlaces = 4
        Me.txtPrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrate.FocusBackColor = System.Drawing.Color.White
        Me.txtPrate.FocusForeColor = System.Drawing.Color.Black
        Me.txtPrate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPrate.ForeColor = System.Drawing.Color.Silver
        Me.txtPrate.InlineText = "Purchase Rate"
        Me.txtPrate.IsNegativeAllowed = False
        Me.txtPrate.Location = New System.Drawing.Point(156, 33)
        Me.txtPrate.MaxLength = 10
        Me.txtPrate.MaxLines = 0.0R
        Me.txtPrate.MaxValue = 0.0R
        Me.txtPrate.MinValue = 0.0R
        Me.txtPrate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPrate.Name = "txtPrate"
        Me.txtPrate.ShowSearchButton = False
        Me.txtPrate.Size = New System.Drawing.Size(90, 25)
        Me.txtPrate.SuppressNavigation = False
        Me.txtPrate.TabIndex = 8
        Me.txtPrate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'lblPrate
        '
        Me.lblPrate.AutoSize = True
        Me.lblPrate.DisableRightButtonSwap = False
        Me.lblPrate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPrate.Location = New System.Drawing.Point(156, 13)
        Me.lblPrate.Name = "lblPrate"
        Me.lblPrate.SecondaryText = Nothing
        Me.lblPrate.Size = New System.Drawing.Size(90, 17)
        Me.lblPrate.TabIndex = 8
        Me.lblPrate.Text = "PRate"
        '
        'lblMRP
        '
        Me.lblMRP.AutoSize = True
        Me.lblMRP.DisableRightButtonSwap = False
        Me.lblMRP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMRP.Location = New System.Drawing.Point(358, 13)
        Me.lblMRP.Name = "lblMRP"
        Me.lblMRP.SecondaryText = Nothing
        Me.lblMRP.Size = New System.Drawing.Size(86, 17)
        Me.lblMRP.TabIndex = 27
        Me.lblMRP.Text = "MRP"
        '
        'lblSRate1
        '
        Me.lblSRate1.AutoSize = True
        Me.lblSRate1.DisableRightButtonSwap = False
        Me.lblSRate1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSRate1.Location = New System.Drawing.Point(450, 13)
        Me.lblSRate1.Name = "lblSRate1"
        Me.lblSRate1.SecondaryText = Nothing
        Me.lblSRate1.Size = New System.Drawing.Size(107, 17)
        Me.lblSRate1.TabIndex = 28
        Me.lblSRate1.Text = "SRate1"
        '
        'lblSRate2
        '
        Me.lblSRate2.AutoSize = True
        Me.lblSRate2.DisableRightButtonSwap = False
        Me.lblSRate2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSRate2.Location = New System.Drawing.Point(563, 13)
        Me.lblSRate2.Name = "lblSRate2"
        Me.lblSRate2.SecondaryText = Nothing
        Me.lblSRate2.Size = New System.Drawing.Size(107, 17)
        Me.lblSRate2.TabIndex = 29
        Me.lblSRate2.Text = "SRate2"
        '
        'lblSRate3
        '
        Me.lblSRate3.AutoSize = True
        Me.lblSRate3.DisableRightButtonSwap = False
        Me.lblSRate3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSRate3.Location = New System.Drawing.Point(676, 13)
        Me.lblSRate3.Name = "lblSRate3"
        Me.lblSRate3.SecondaryText = Nothing
        Me.lblSRate3.Size = New System.Drawing.Size(107, 17)
        Me.lblSRate3.TabIndex = 30
        Me.lblSRate3.Text = "SRate3"
        '
        'lblSRate4
        '
        Me.lblSRate4.AutoSize = True
        Me.lblSRate4.DisableRightButtonSwap = False
        Me.lblSRate4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSRate4.Location = New System.Drawing.Point(789, 13)
        Me.lblSRate4.Name = "lblSRate4"
        Me.lblSRate4.SecondaryText = Nothing
        Me.lblSRate4.Size = New System.Drawing.Size(107, 17)
        Me.lblSRate4.TabIndex = 31
        Me.lblSRate4.Text = "SRate4"
        '
        'lblSRate5
        '
        Me.lblSRate5.AutoSize = True
        Me.lblSRate5.DisableRightButtonSwap = False
        Me.lblSRate5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSRate5.Location = New System.Drawing.Point(902, 13)
        Me.lblSRate5.Name = "lblSRate5"
        Me.lblSRate5.SecondaryText = Nothing
        Me.lblSRate5.Size = New System.Drawing.Size(113, 17)
        Me.lblSRate5.TabIndex = 32
        Me.lblSRate5.Text = "SRate5"
        '
        'lblCrate
        '
        Me.lblCrate.AutoSize = True
        Me.lblCrate.DisableRightButtonSwap = False
        Me.lblCrate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCrate.Location = New System.Drawing.Point(252, 13)
        Me.lblCrate.Name = "lblCrate"
        Me.lblCrate.SecondaryText = Nothing
        Me.lblCrate.Size = New System.Drawing.Size(100, 17)
        Me.lblCrate.TabIndex = 10
        Me.lblCrate.Text = "CRate"
        '
        'txtMRP
        '
        Me.txtMRP.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.txtMRP.DecimalPlaces = 0
        Me.txtMRP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMRP.FocusBackColor = System.Drawing.Color.White
        Me.txtMRP.FocusForeColor = System.Drawing.Color.Black
        Me.txtMRP.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMRP.ForeColor = System.Drawing.Color.Silver
        Me.txtMRP.InlineText = Nothing
        Me.txtMRP.IsNegativeAllowed = False
        Me.txtMRP.Location = New System.Drawing.Point(358, 33)
        Me.txtMRP.MaxLines = 0.0R
        Me.txtMRP.MaxValue = 0.0R
        Me.txtMRP.MinValue = 0.0R
        Me.txtMRP.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMRP.Name = "txtMRP"
        Me.txtMRP.ShowSearchButton = False
        Me.txtMRP.Size = New System.Drawing.Size(86, 25)
        Me.txtMRP.SuppressNavigation = False
        Me.txtMRP.TabIndex = 33
        Me.txtMRP.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Currency
        '
        'dtpExpiryDate
        '
        Me.dtpExpiryDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpExpiryDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpExpiryDate.FocusBackColor = System.Drawing.Color.White
        Me.dtpExpiryDate.FocusForeColor = System.Drawing.Color.Black
        Me.dtpExpiryDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExpiryDate.Location = New System.Drawing.Point(379, 33)
        Me.dtpExpiryDate.Name = "dtpExpiryDate"
        Me.dtpExpiryDate.Size = New System.Drawing.Size(188, 25)
        Me.dtpExpiryDate.TabIndex = 105
        Me.dtpExpiryDate.Value = New Date(2020, 3, 2, 0, 0, 0, 0)
        Me.dtpExpiryDate.ValueFormatted = New Date(2020, 3, 2, 0, 0, 0, 0)
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Location = New System.Drawing.Point(379, 13)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(188, 17)
        Me.LabelDCS2.TabIndex = 106
        Me.LabelDCS2.Text = "New Expiry"
        '
        'lblNewBatchHelp
        '
        Me.lblNewBatchHelp.AutoSize = True
        Me.lblNewBatchHelp.DisableRightButtonSwap = False
        Me.lblNewBatchHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNewBatchHelp.Location = New System.Drawing.Point(575, 35)
        Me.lblNewBatchHelp.Margin = New System.Windows.Forms.Padding(5)
        Me.lblNewBatchHelp.Name = "lblNewBatchHelp"
        Me.lblNewBatchHelp.SecondaryText = Nothing
        Me.lblNewBatchHelp.Size = New System.Drawing.Size(197, 20)
        Me.lblNewBatchHelp.TabIndex = 107
        Me.lblNewBatchHelp.Text = "XX"
        '
        'lblNewBatchCode
        '
        Me.lblNewBatchCode.AutoSize = True
        Me.lblNewBatchCode.BackColor = System.Drawing.Color.Black
        Me.lblNewBatchCode.DisableRightButtonSwap = False
        Me.lblNewBatchCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNewBatchCode.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewBatchCode.ForeColor = System.Drawing.Color.White
        Me.lblNewBatchCode.Location = New System.Drawing.Point(3, 259)
        Me.lblNewBatchCode.Name = "lblNewBatchCode"
        Me.lblNewBatchCode.SecondaryText = Nothing
        Me.lblNewBatchCode.Size = New System.Drawing.Size(1024, 31)
        Me.lblNewBatchCode.TabIndex = 107
        Me.lblNewBatchCode.Text = "New Batch Code"
        '
        'panelsearch
        '
        Me.panelsearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelsearch.Controls.Add(Me.tlpitem)
        Me.panelsearch.Location = New System.Drawing.Point(960, 161)
        Me.panelsearch.Name = "panelsearch"
        Me.panelsearch.Size = New System.Drawing.Size(666, 328)
        Me.panelsearch.TabIndex = 2
        Me.panelsearch.Visible = False
        '
        'tlpitem
        '
        Me.tlpitem.ColumnCount = 8
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 137.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpitem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 202.0!))
        Me.tlpitem.Controls.Add(Me.Label3, 0, 2)
        Me.tlpitem.Controls.Add(Me.dgvSubMenu, 0, 1)
        Me.tlpitem.Controls.Add(Me.btnBatchCreate, 6, 0)
        Me.tlpitem.Controls.Add(Me.btnItemEdit, 4, 0)
        Me.tlpitem.Controls.Add(Me.btnNew, 3, 0)
        Me.tlpitem.Controls.Add(Me.btnView, 5, 0)
        Me.tlpitem.Controls.Add(Me.lblSelected, 1, 0)
        Me.tlpitem.Controls.Add(Me.cboSearchType, 0, 0)
        Me.tlpitem.Controls.Add(Me.BTNrEFRESHsUBWINDOW, 2, 0)
        Me.tlpitem.Controls.Add(Me.btnPrintbarCode, 7, 0)
        Me.tlpitem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpitem.Location = New System.Drawing.Point(0, 0)
        Me.tlpitem.Name = "tlpitem"
        Me.tlpitem.RowCount = 3
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.81081!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 89.18919!))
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
        Me.Label3.Location = New System.Drawing.Point(3, 303)
        Me.Label3.Name = "Label3"
        Me.Label3.SecondaryText = Nothing
        Me.Label3.Size = New System.Drawing.Size(454, 21)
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
        Me.dgvSubMenu.Location = New System.Drawing.Point(3, 35)
        Me.dgvSubMenu.Name = "dgvSubMenu"
        Me.dgvSubMenu.Size = New System.Drawing.Size(656, 265)
        Me.dgvSubMenu.TabIndex = 0
        '
        'btnBatchCreate
        '
        Me.btnBatchCreate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBatchCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatchCreate.Image = My.Resources.Resources.new_30_x30
        Me.btnBatchCreate.Location = New System.Drawing.Point(423, 4)
        Me.btnBatchCreate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBatchCreate.Name = "btnBatchCreate"
        Me.btnBatchCreate.Size = New System.Drawing.Size(34, 24)
        Me.btnBatchCreate.TabIndex = 7
        Me.btnBatchCreate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBatchCreate.UseVisualStyleBackColor = True
        '
        'btnItemEdit
        '
        Me.btnItemEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItemEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemEdit.Image = My.Resources.Resources.edit_30_x30
        Me.btnItemEdit.Location = New System.Drawing.Point(343, 3)
        Me.btnItemEdit.Name = "btnItemEdit"
        Me.btnItemEdit.Size = New System.Drawing.Size(34, 26)
        Me.btnItemEdit.TabIndex = 4
        Me.btnItemEdit.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = My.Resources.Resources.new_30_x30
        Me.btnNew.Location = New System.Drawing.Point(303, 3)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(34, 26)
        Me.btnNew.TabIndex = 3
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnView
        '
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = My.Resources.Resources.analysis_SML
        Me.btnView.Location = New System.Drawing.Point(383, 3)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(34, 26)
        Me.btnView.TabIndex = 9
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
        Me.lblSelected.Location = New System.Drawing.Point(140, 0)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.SecondaryText = Nothing
        Me.lblSelected.Size = New System.Drawing.Size(117, 25)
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
        Me.cboSearchType.Location = New System.Drawing.Point(3, 3)
        Me.cboSearchType.Name = "cboSearchType"
        Me.cboSearchType.Size = New System.Drawing.Size(131, 25)
        Me.cboSearchType.StrictItemSelect = False
        Me.cboSearchType.SuppressNavigation = False
        Me.cboSearchType.TabIndex = 10
        '
        'BTNrEFRESHsUBWINDOW
        '
        Me.BTNrEFRESHsUBWINDOW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTNrEFRESHsUBWINDOW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNrEFRESHsUBWINDOW.Image = My.Resources.Resources.refreshsmall
        Me.BTNrEFRESHsUBWINDOW.Location = New System.Drawing.Point(263, 3)
        Me.BTNrEFRESHsUBWINDOW.Name = "BTNrEFRESHsUBWINDOW"
        Me.BTNrEFRESHsUBWINDOW.Size = New System.Drawing.Size(34, 26)
        Me.BTNrEFRESHsUBWINDOW.TabIndex = 12
        Me.BTNrEFRESHsUBWINDOW.UseVisualStyleBackColor = True
        '
        'btnPrintbarCode
        '
        Me.btnPrintbarCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrintbarCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintbarCode.Image = My.Resources.Resources.print_30_x30
        Me.btnPrintbarCode.Location = New System.Drawing.Point(463, 4)
        Me.btnPrintbarCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrintbarCode.Name = "btnPrintbarCode"
        Me.btnPrintbarCode.Size = New System.Drawing.Size(196, 24)
        Me.btnPrintbarCode.TabIndex = 13
        Me.btnPrintbarCode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrintbarCode.UseVisualStyleBackColor = True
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
        Me.batchDisplay.Location = New System.Drawing.Point(948, -191)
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
        'frmBatchShifting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 529)
        Me.Controls.Add(Me.tlpmaintable)
        Me.Controls.Add(Me.batchDisplay)
        Me.Controls.Add(Me.panelsearch)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBatchShifting"
        Me.Text = "Batch Shifting"
        Me.tlpmaintable.ResumeLayout(False)
        Me.tlpmaintable.PerformLayout()
        Me.tlpButton.ResumeLayout(False)
        Me.panelExistingBatch.ResumeLayout(False)
        Me.panelExistingBatch.PerformLayout()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        CType(Me.dgvItemMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpDCS2.ResumeLayout(False)
        Me.tlpDCS2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.panelnewBatch.ResumeLayout(False)
        Me.panelnewBatch.PerformLayout()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.panelsearch.ResumeLayout(False)
        Me.tlpitem.ResumeLayout(False)
        Me.tlpitem.PerformLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.batchDisplay.ResumeLayout(False)
        Me.batchDisplay.PerformLayout()
        CType(Me.DGVBatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
