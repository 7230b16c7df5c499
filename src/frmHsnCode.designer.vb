Partial Class frmHsnCode
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tlpMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtHSNCode = New DCSCustomControls.TextBoxDCS()
        Me.lblHsnCode = New DCSCustomControls.LabelDCS()
        Me.txtHSNDescription = New DCSCustomControls.TextBoxDCS()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblGoodsService = New DCSCustomControls.LabelDCS()
        Me.cboGoodsService = New DCSCustomControls.ComboBoxDCS()
        Me.lblDescription = New DCSCustomControls.LabelDCS()
        Me.dgvTaxClass = New System.Windows.Forms.DataGridView()
        Me.cmbTaxclass = New DCSCustomControls.ComboBoxDCS()
        Me.lblslabactive = New DCSCustomControls.LabelDCS()
        Me.cboSlabCheck = New DCSCustomControls.ComboBoxDCS()
        Me.tlpGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.lbleffectivedate = New DCSCustomControls.LabelDCS()
        Me.dtpEffectiveDate = New DCSCustomControls.DateTimePickerDCS()
        Me.cboTaxClass = New DCSCustomControls.ComboBoxDCS()
        Me.chkEffect = New System.Windows.Forms.CheckBox()
        Me.lbltaxclass = New DCSCustomControls.LabelDCS()
        Me.lblWitheffcheck = New DCSCustomControls.LabelDCS()
        Me.lblSlabSystem = New DCSCustomControls.LabelDCS()
        Me.btnSlab = New System.Windows.Forms.Button()
        Me.btnaddtoGrid = New System.Windows.Forms.Button()
        Me.btnTaxclass = New System.Windows.Forms.Button()
        Me.dgvTaxDetails = New System.Windows.Forms.DataGridView()
        Me.TaxClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SlabSystem = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EditSlabRates = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.WithEffectFrom = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EffectiveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCaption = New DCSCustomControls.LabelDCS()
        Me.tlpSlab = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblDcs = New DCSCustomControls.LabelDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.txtValueStartSB1 = New DCSCustomControls.TextBoxDCS()
        Me.txtValueEndSB1 = New DCSCustomControls.TextBoxDCS()
        Me.txtValueStartSB2 = New DCSCustomControls.TextBoxDCS()
        Me.txtValueEndSB2 = New DCSCustomControls.TextBoxDCS()
        Me.txtValueStartSB3 = New DCSCustomControls.TextBoxDCS()
        Me.txtValueEndSB3 = New DCSCustomControls.TextBoxDCS()
        Me.txtValueStartSB4 = New DCSCustomControls.TextBoxDCS()
        Me.txtValueEndSB4 = New DCSCustomControls.TextBoxDCS()
        Me.cboTaxClass1 = New DCSCustomControls.ComboBoxDCS()
        Me.cboTaxClass2 = New DCSCustomControls.ComboBoxDCS()
        Me.cboTaxClass3 = New DCSCustomControls.ComboBoxDCS()
        Me.cboTaxClass4 = New DCSCustomControls.ComboBoxDCS()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkDemo = New System.Windows.Forms.CheckBox()
        Me.tlpMain.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        CType(Me.dgvTaxClass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpGrid.SuspendLayout()
        CType(Me.dgvTaxDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpSlab.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 5
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.41036!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.85923!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.02258!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.58097!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.93369!))
        Me.tlpMain.Controls.Add(Me.txtHSNCode, 0, 1)
        Me.tlpMain.Controls.Add(Me.lblHsnCode, 0, 0)
        Me.tlpMain.Controls.Add(Me.txtHSNDescription, 0, 3)
        Me.tlpMain.Controls.Add(Me.btnSearch, 2, 0)
        Me.tlpMain.Controls.Add(Me.TableLayoutPanelDCS1, 0, 10)
        Me.tlpMain.Controls.Add(Me.lblGoodsService, 0, 4)
        Me.tlpMain.Controls.Add(Me.cboGoodsService, 0, 5)
        Me.tlpMain.Controls.Add(Me.lblDescription, 0, 2)
        Me.tlpMain.Controls.Add(Me.dgvTaxClass, 2, 1)
        Me.tlpMain.Controls.Add(Me.cmbTaxclass, 3, 0)
        Me.tlpMain.Controls.Add(Me.lblslabactive, 0, 6)
        Me.tlpMain.Controls.Add(Me.cboSlabCheck, 0, 7)
        Me.tlpMain.Controls.Add(Me.tlpGrid, 0, 9)
        Me.tlpMain.Controls.Add(Me.lblCaption, 0, 8)
        Me.tlpMain.Controls.Add(Me.chkDemo, 4, 7)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(5, 5, 10, 10)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 11
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 79.23756!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.76244!))
        Me.tlpMain.Size = New System.Drawing.Size(753, 522)
        Me.tlpMain.TabIndex = 12
        '
        'txtHSNCode
        '
        Me.txtHSNCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplChar
        Me.txtHSNCode.DecimalPlaces = 0
        Me.txtHSNCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtHSNCode.FocusBackColor = System.Drawing.Color.White
        Me.txtHSNCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtHSNCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtHSNCode.ForeColor = System.Drawing.Color.Silver
        Me.txtHSNCode.InlineText = Nothing
        Me.txtHSNCode.IsNegativeAllowed = False
        Me.txtHSNCode.Location = New System.Drawing.Point(3, 29)
        Me.txtHSNCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHSNCode.MaxLength = 50
        Me.txtHSNCode.MaxLines = Nothing
        Me.txtHSNCode.MaxValue = Nothing
        Me.txtHSNCode.MinValue = Nothing
        Me.txtHSNCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtHSNCode.Name = "txtHSNCode"
        Me.txtHSNCode.ShowSearchButton = False
        Me.txtHSNCode.Size = New System.Drawing.Size(351, 25)
        Me.txtHSNCode.SuppressNavigation = False
        Me.txtHSNCode.TabIndex = 1
        Me.txtHSNCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'lblHsnCode
        '
        Me.lblHsnCode.AutoSize = True
        Me.lblHsnCode.DisableRightButtonSwap = False
        Me.lblHsnCode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHsnCode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHsnCode.Location = New System.Drawing.Point(3, 8)
        Me.lblHsnCode.Name = "lblHsnCode"
        Me.lblHsnCode.SecondaryText = Nothing
        Me.lblHsnCode.Size = New System.Drawing.Size(351, 17)
        Me.lblHsnCode.TabIndex = 0
        Me.lblHsnCode.Text = "HSN &Code:"
        '
        'txtHSNDescription
        '
        Me.txtHSNDescription.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplCharForDescription
        Me.txtHSNDescription.DecimalPlaces = 0
        Me.txtHSNDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtHSNDescription.FocusBackColor = System.Drawing.Color.White
        Me.txtHSNDescription.FocusForeColor = System.Drawing.Color.Black
        Me.txtHSNDescription.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtHSNDescription.ForeColor = System.Drawing.Color.Silver
        Me.txtHSNDescription.InlineText = Nothing
        Me.txtHSNDescription.IsNegativeAllowed = False
        Me.txtHSNDescription.Location = New System.Drawing.Point(3, 79)
        Me.txtHSNDescription.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHSNDescription.MaxLength = 500
        Me.txtHSNDescription.MaxLines = Nothing
        Me.txtHSNDescription.MaxValue = Nothing
        Me.txtHSNDescription.MinValue = Nothing
        Me.txtHSNDescription.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtHSNDescription.Name = "txtHSNDescription"
        Me.txtHSNDescription.ShowSearchButton = False
        Me.txtHSNDescription.Size = New System.Drawing.Size(351, 25)
        Me.txtHSNDescription.SuppressNavigation = False
        Me.txtHSNDescription.TabIndex = 3
        Me.txtHSNDescription.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(422, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(29, 19)
        Me.btnSearch.TabIndex = 12
        Me.btnSearch.TabStop = False
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.tlpMain.SetColumnSpan(Me.TableLayoutPanelDCS1, 2)
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmdSave, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(3, 464)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 1
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(225, 38)
        Me.TableLayoutPanelDCS1.TabIndex = 14
        '
        'cmdSave
        '
        Me.cmdSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdSave.FlatAppearance.BorderSize = 0
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = My.Resources.Resources.save211
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(3, 4)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(106, 30)
        Me.cmdSave.TabIndex = 17
        Me.cmdSave.Text = "&Save [F5]"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Image = My.Resources.Resources.close
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(115, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(107, 30)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblGoodsService
        '
        Me.lblGoodsService.AutoSize = True
        Me.tlpMain.SetColumnSpan(Me.lblGoodsService, 2)
        Me.lblGoodsService.DisableRightButtonSwap = False
        Me.lblGoodsService.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGoodsService.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGoodsService.Location = New System.Drawing.Point(3, 108)
        Me.lblGoodsService.Name = "lblGoodsService"
        Me.lblGoodsService.SecondaryText = Nothing
        Me.lblGoodsService.Size = New System.Drawing.Size(365, 17)
        Me.lblGoodsService.TabIndex = 4
        Me.lblGoodsService.Text = "&Goods / Service"
        '
        'cboGoodsService
        '
        Me.cboGoodsService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboGoodsService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGoodsService.FocusBackColor = System.Drawing.Color.White
        Me.cboGoodsService.FocusForeColor = System.Drawing.Color.Black
        Me.cboGoodsService.FormattingEnabled = True
        Me.cboGoodsService.Items.AddRange(New Object() {"GOODS", "SERVICE"})
        Me.cboGoodsService.Location = New System.Drawing.Point(3, 128)
        Me.cboGoodsService.Name = "cboGoodsService"
        Me.cboGoodsService.Size = New System.Drawing.Size(351, 25)
        Me.cboGoodsService.StrictItemSelect = False
        Me.cboGoodsService.SuppressNavigation = False
        Me.cboGoodsService.TabIndex = 4
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.tlpMain.SetColumnSpan(Me.lblDescription, 2)
        Me.lblDescription.DisableRightButtonSwap = False
        Me.lblDescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(3, 58)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.SecondaryText = Nothing
        Me.lblDescription.Size = New System.Drawing.Size(365, 17)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "&Description : "
        '
        'dgvTaxClass
        '
        Me.dgvTaxClass.AllowUserToAddRows = False
        Me.dgvTaxClass.AllowUserToDeleteRows = False
        Me.dgvTaxClass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlpMain.SetColumnSpan(Me.dgvTaxClass, 3)
        Me.dgvTaxClass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTaxClass.Location = New System.Drawing.Point(374, 28)
        Me.dgvTaxClass.Name = "dgvTaxClass"
        Me.dgvTaxClass.ReadOnly = True
        Me.tlpMain.SetRowSpan(Me.dgvTaxClass, 4)
        Me.dgvTaxClass.Size = New System.Drawing.Size(376, 94)
        Me.dgvTaxClass.TabIndex = 19
        '
        'cmbTaxclass
        '
        Me.cmbTaxclass.FocusBackColor = System.Drawing.Color.White
        Me.cmbTaxclass.FocusForeColor = System.Drawing.Color.Black
        Me.cmbTaxclass.FormattingEnabled = True
        Me.cmbTaxclass.Location = New System.Drawing.Point(457, 3)
        Me.cmbTaxclass.Name = "cmbTaxclass"
        Me.cmbTaxclass.Size = New System.Drawing.Size(86, 25)
        Me.cmbTaxclass.StrictItemSelect = False
        Me.cmbTaxclass.SuppressNavigation = False
        Me.cmbTaxclass.TabIndex = 5
        Me.cmbTaxclass.Visible = False
        '
        'lblslabactive
        '
        Me.lblslabactive.AutoSize = True
        Me.lblslabactive.DisableRightButtonSwap = False
        Me.lblslabactive.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblslabactive.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblslabactive.Location = New System.Drawing.Point(3, 158)
        Me.lblslabactive.Name = "lblslabactive"
        Me.lblslabactive.SecondaryText = Nothing
        Me.lblslabactive.Size = New System.Drawing.Size(351, 17)
        Me.lblslabactive.TabIndex = 5
        Me.lblslabactive.Text = "Slab Active"
        Me.lblslabactive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSlabCheck
        '
        Me.cboSlabCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSlabCheck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSlabCheck.FocusBackColor = System.Drawing.Color.White
        Me.cboSlabCheck.FocusForeColor = System.Drawing.Color.Black
        Me.cboSlabCheck.FormattingEnabled = True
        Me.cboSlabCheck.Items.AddRange(New Object() {"None", "Slab"})
        Me.cboSlabCheck.Location = New System.Drawing.Point(3, 178)
        Me.cboSlabCheck.Name = "cboSlabCheck"
        Me.cboSlabCheck.Size = New System.Drawing.Size(351, 25)
        Me.cboSlabCheck.StrictItemSelect = False
        Me.cboSlabCheck.SuppressNavigation = False
        Me.cboSlabCheck.TabIndex = 6
        '
        'tlpGrid
        '
        Me.tlpGrid.ColumnCount = 7
        Me.tlpMain.SetColumnSpan(Me.tlpGrid, 5)
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.00937!))
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.087015!))
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.28514!))
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.72557!))
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.44311!))
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.425703!))
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.782355!))
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpGrid.Controls.Add(Me.lbleffectivedate, 4, 1)
        Me.tlpGrid.Controls.Add(Me.dtpEffectiveDate, 4, 2)
        Me.tlpGrid.Controls.Add(Me.cboTaxClass, 0, 2)
        Me.tlpGrid.Controls.Add(Me.chkEffect, 3, 2)
        Me.tlpGrid.Controls.Add(Me.lbltaxclass, 0, 1)
        Me.tlpGrid.Controls.Add(Me.lblWitheffcheck, 3, 1)
        Me.tlpGrid.Controls.Add(Me.lblSlabSystem, 2, 1)
        Me.tlpGrid.Controls.Add(Me.btnSlab, 2, 2)
        Me.tlpGrid.Controls.Add(Me.btnaddtoGrid, 5, 2)
        Me.tlpGrid.Controls.Add(Me.btnTaxclass, 1, 2)
        Me.tlpGrid.Controls.Add(Me.dgvTaxDetails, 0, 3)
        Me.tlpGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpGrid.Location = New System.Drawing.Point(3, 236)
        Me.tlpGrid.Name = "tlpGrid"
        Me.tlpGrid.RowCount = 4
        Me.tlpGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpGrid.Size = New System.Drawing.Size(747, 222)
        Me.tlpGrid.TabIndex = 81
        '
        'lbleffectivedate
        '
        Me.lbleffectivedate.AutoSize = True
        Me.lbleffectivedate.DisableRightButtonSwap = False
        Me.lbleffectivedate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbleffectivedate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbleffectivedate.Location = New System.Drawing.Point(452, 23)
        Me.lbleffectivedate.Name = "lbleffectivedate"
        Me.lbleffectivedate.SecondaryText = Nothing
        Me.lbleffectivedate.Size = New System.Drawing.Size(199, 17)
        Me.lbleffectivedate.TabIndex = 14
        Me.lbleffectivedate.Text = "Effective Date"
        '
        'dtpEffectiveDate
        '
        Me.dtpEffectiveDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpEffectiveDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpEffectiveDate.Enabled = False
        Me.dtpEffectiveDate.FocusBackColor = System.Drawing.Color.White
        Me.dtpEffectiveDate.FocusForeColor = System.Drawing.Color.Black
        Me.dtpEffectiveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEffectiveDate.Location = New System.Drawing.Point(452, 43)
        Me.dtpEffectiveDate.Name = "dtpEffectiveDate"
        Me.dtpEffectiveDate.Size = New System.Drawing.Size(199, 25)
        Me.dtpEffectiveDate.TabIndex = 15
        Me.dtpEffectiveDate.Value = New Date(2018, 8, 9, 0, 0, 0, 0)
        Me.dtpEffectiveDate.ValueFormatted = New Date(2018, 8, 9, 0, 0, 0, 0)
        '
        'cboTaxClass
        '
        Me.cboTaxClass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTaxClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxClass.FocusBackColor = System.Drawing.Color.White
        Me.cboTaxClass.FocusForeColor = System.Drawing.Color.Black
        Me.cboTaxClass.FormattingEnabled = True
        Me.cboTaxClass.Items.AddRange(New Object() {"GOODS", "SERVICE"})
        Me.cboTaxClass.Location = New System.Drawing.Point(3, 43)
        Me.cboTaxClass.Name = "cboTaxClass"
        Me.cboTaxClass.Size = New System.Drawing.Size(136, 25)
        Me.cboTaxClass.StrictItemSelect = False
        Me.cboTaxClass.SuppressNavigation = False
        Me.cboTaxClass.TabIndex = 8
        '
        'chkEffect
        '
        Me.chkEffect.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkEffect.Location = New System.Drawing.Point(342, 43)
        Me.chkEffect.Name = "chkEffect"
        Me.chkEffect.Size = New System.Drawing.Size(79, 24)
        Me.chkEffect.TabIndex = 13
        Me.chkEffect.UseVisualStyleBackColor = True
        '
        'lbltaxclass
        '
        Me.lbltaxclass.AutoSize = True
        Me.lbltaxclass.DisableRightButtonSwap = False
        Me.lbltaxclass.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbltaxclass.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltaxclass.Location = New System.Drawing.Point(3, 23)
        Me.lbltaxclass.Name = "lbltaxclass"
        Me.lbltaxclass.SecondaryText = Nothing
        Me.lbltaxclass.Size = New System.Drawing.Size(136, 17)
        Me.lbltaxclass.TabIndex = 7
        Me.lbltaxclass.Text = "Tax Class"
        '
        'lblWitheffcheck
        '
        Me.lblWitheffcheck.AutoSize = True
        Me.lblWitheffcheck.DisableRightButtonSwap = False
        Me.lblWitheffcheck.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblWitheffcheck.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWitheffcheck.Location = New System.Drawing.Point(342, 23)
        Me.lblWitheffcheck.Name = "lblWitheffcheck"
        Me.lblWitheffcheck.SecondaryText = Nothing
        Me.lblWitheffcheck.Size = New System.Drawing.Size(104, 17)
        Me.lblWitheffcheck.TabIndex = 12
        Me.lblWitheffcheck.Text = "With Effect From"
        '
        'lblSlabSystem
        '
        Me.lblSlabSystem.AutoSize = True
        Me.lblSlabSystem.DisableRightButtonSwap = False
        Me.lblSlabSystem.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSlabSystem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlabSystem.Location = New System.Drawing.Point(183, 23)
        Me.lblSlabSystem.Name = "lblSlabSystem"
        Me.lblSlabSystem.SecondaryText = Nothing
        Me.lblSlabSystem.Size = New System.Drawing.Size(153, 17)
        Me.lblSlabSystem.TabIndex = 9
        Me.lblSlabSystem.Text = "Slab System"
        Me.lblSlabSystem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSlab
        '
        Me.btnSlab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSlab.Location = New System.Drawing.Point(183, 43)
        Me.btnSlab.Name = "btnSlab"
        Me.btnSlab.Size = New System.Drawing.Size(153, 27)
        Me.btnSlab.TabIndex = 11
        Me.btnSlab.Text = "Click to Set Slab Rates"
        Me.btnSlab.UseVisualStyleBackColor = True
        Me.btnSlab.Visible = False
        '
        'btnaddtoGrid
        '
        Me.tlpGrid.SetColumnSpan(Me.btnaddtoGrid, 2)
        Me.btnaddtoGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnaddtoGrid.Image = My.Resources.Resources.add21
        Me.btnaddtoGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnaddtoGrid.Location = New System.Drawing.Point(657, 43)
        Me.btnaddtoGrid.Name = "btnaddtoGrid"
        Me.btnaddtoGrid.Size = New System.Drawing.Size(87, 27)
        Me.btnaddtoGrid.TabIndex = 16
        Me.btnaddtoGrid.Text = "Add"
        Me.btnaddtoGrid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnaddtoGrid.UseVisualStyleBackColor = True
        '
        'btnTaxclass
        '
        Me.btnTaxclass.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnTaxclass.FlatAppearance.BorderSize = 0
        Me.btnTaxclass.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTaxclass.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTaxclass.Image = My.Resources.Resources.newsmall
        Me.btnTaxclass.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTaxclass.Location = New System.Drawing.Point(142, 40)
        Me.btnTaxclass.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTaxclass.Name = "btnTaxclass"
        Me.btnTaxclass.Size = New System.Drawing.Size(38, 33)
        Me.btnTaxclass.TabIndex = 79
        Me.btnTaxclass.TabStop = False
        Me.btnTaxclass.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTaxclass.UseVisualStyleBackColor = True
        '
        'dgvTaxDetails
        '
        Me.dgvTaxDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTaxDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TaxClass, Me.SlabSystem, Me.EditSlabRates, Me.WithEffectFrom, Me.EffectiveDate})
        Me.tlpGrid.SetColumnSpan(Me.dgvTaxDetails, 7)
        Me.dgvTaxDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTaxDetails.Location = New System.Drawing.Point(3, 76)
        Me.dgvTaxDetails.Name = "dgvTaxDetails"
        Me.dgvTaxDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvTaxDetails.RowHeadersVisible = False
        Me.dgvTaxDetails.Size = New System.Drawing.Size(741, 143)
        Me.dgvTaxDetails.TabIndex = 80
        '
        'TaxClass
        '
        Me.TaxClass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TaxClass.HeaderText = "TaxClass"
        Me.TaxClass.Name = "TaxClass"
        Me.TaxClass.ReadOnly = True
        Me.TaxClass.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TaxClass.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SlabSystem
        '
        Me.SlabSystem.HeaderText = "SlabSystem"
        Me.SlabSystem.Name = "SlabSystem"
        Me.SlabSystem.ReadOnly = True
        '
        'EditSlabRates
        '
        Me.EditSlabRates.HeaderText = "Edit Slab Rates"
        Me.EditSlabRates.Name = "EditSlabRates"
        Me.EditSlabRates.Visible = False
        Me.EditSlabRates.Width = 5
        '
        'WithEffectFrom
        '
        Me.WithEffectFrom.HeaderText = "WithEffectFrom"
        Me.WithEffectFrom.Name = "WithEffectFrom"
        Me.WithEffectFrom.ReadOnly = True
        '
        'EffectiveDate
        '
        Me.EffectiveDate.HeaderText = "EffectiveDate"
        Me.EffectiveDate.Name = "EffectiveDate"
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.DisableRightButtonSwap = False
        Me.lblCaption.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCaption.Location = New System.Drawing.Point(3, 216)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.SecondaryText = Nothing
        Me.lblCaption.Size = New System.Drawing.Size(351, 17)
        Me.lblCaption.TabIndex = 82
        Me.lblCaption.Text = "Tax Class With Effective Date"
        '
        'tlpSlab
        '
        Me.tlpSlab.ColumnCount = 6
        Me.tlpSlab.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSlab.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.50485!))
        Me.tlpSlab.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.91262!))
        Me.tlpSlab.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.61036!))
        Me.tlpSlab.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.97548!))
        Me.tlpSlab.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.tlpSlab.Controls.Add(Me.lblDcs, 0, 0)
        Me.tlpSlab.Controls.Add(Me.LabelDCS7, 1, 5)
        Me.tlpSlab.Controls.Add(Me.LabelDCS2, 1, 2)
        Me.tlpSlab.Controls.Add(Me.LabelDCS3, 1, 3)
        Me.tlpSlab.Controls.Add(Me.LabelDCS4, 1, 4)
        Me.tlpSlab.Controls.Add(Me.LabelDCS1, 2, 1)
        Me.tlpSlab.Controls.Add(Me.LabelDCS5, 3, 1)
        Me.tlpSlab.Controls.Add(Me.LabelDCS6, 4, 1)
        Me.tlpSlab.Controls.Add(Me.txtValueStartSB1, 2, 2)
        Me.tlpSlab.Controls.Add(Me.txtValueEndSB1, 3, 2)
        Me.tlpSlab.Controls.Add(Me.txtValueStartSB2, 2, 3)
        Me.tlpSlab.Controls.Add(Me.txtValueEndSB2, 3, 3)
        Me.tlpSlab.Controls.Add(Me.txtValueStartSB3, 2, 4)
        Me.tlpSlab.Controls.Add(Me.txtValueEndSB3, 3, 4)
        Me.tlpSlab.Controls.Add(Me.txtValueStartSB4, 2, 5)
        Me.tlpSlab.Controls.Add(Me.txtValueEndSB4, 3, 5)
        Me.tlpSlab.Controls.Add(Me.cboTaxClass1, 4, 2)
        Me.tlpSlab.Controls.Add(Me.cboTaxClass2, 4, 3)
        Me.tlpSlab.Controls.Add(Me.cboTaxClass3, 4, 4)
        Me.tlpSlab.Controls.Add(Me.cboTaxClass4, 4, 5)
        Me.tlpSlab.Controls.Add(Me.cmdCancel, 4, 6)
        Me.tlpSlab.Controls.Add(Me.btnOK, 3, 6)
        Me.tlpSlab.Location = New System.Drawing.Point(120, 91)
        Me.tlpSlab.Name = "tlpSlab"
        Me.tlpSlab.RowCount = 7
        Me.tlpSlab.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.95209!))
        Me.tlpSlab.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.95209!))
        Me.tlpSlab.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.99401!))
        Me.tlpSlab.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.15569!))
        Me.tlpSlab.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.99401!))
        Me.tlpSlab.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.41318!))
        Me.tlpSlab.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.53892!))
        Me.tlpSlab.Size = New System.Drawing.Size(469, 233)
        Me.tlpSlab.TabIndex = 18
        Me.tlpSlab.Visible = False
        '
        'lblDcs
        '
        Me.lblDcs.AutoSize = True
        Me.lblDcs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlpSlab.SetColumnSpan(Me.lblDcs, 6)
        Me.lblDcs.DisableRightButtonSwap = False
        Me.lblDcs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDcs.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcs.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblDcs.Location = New System.Drawing.Point(3, 0)
        Me.lblDcs.Name = "lblDcs"
        Me.lblDcs.SecondaryText = Nothing
        Me.lblDcs.Size = New System.Drawing.Size(463, 32)
        Me.lblDcs.TabIndex = 20
        Me.lblDcs.Text = " Slab System with Tax Calculation"
        Me.lblDcs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS7.Location = New System.Drawing.Point(23, 166)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(56, 17)
        Me.LabelDCS7.TabIndex = 7
        Me.LabelDCS7.Text = "Slab IV:"
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS2.Location = New System.Drawing.Point(23, 77)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(56, 17)
        Me.LabelDCS2.TabIndex = 2
        Me.LabelDCS2.Text = "Slab I:"
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS3.Location = New System.Drawing.Point(23, 105)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(56, 17)
        Me.LabelDCS3.TabIndex = 3
        Me.LabelDCS3.Text = "Slab II:"
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS4.Location = New System.Drawing.Point(23, 135)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(56, 17)
        Me.LabelDCS4.TabIndex = 4
        Me.LabelDCS4.Text = "Slab III:"
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS1.Location = New System.Drawing.Point(85, 47)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(99, 17)
        Me.LabelDCS1.TabIndex = 1
        Me.LabelDCS1.Text = "<Value Start"
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS5.Location = New System.Drawing.Point(190, 47)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(101, 17)
        Me.LabelDCS5.TabIndex = 5
        Me.LabelDCS5.Text = "Value End>="
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS6.Location = New System.Drawing.Point(297, 47)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(95, 17)
        Me.LabelDCS6.TabIndex = 6
        Me.LabelDCS6.Text = "Tax Class :"
        '
        'txtValueStartSB1
        '
        Me.txtValueStartSB1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplCharForDescription
        Me.txtValueStartSB1.DecimalPlaces = 0
        Me.txtValueStartSB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValueStartSB1.FocusBackColor = System.Drawing.Color.White
        Me.txtValueStartSB1.FocusForeColor = System.Drawing.Color.Black
        Me.txtValueStartSB1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtValueStartSB1.ForeColor = System.Drawing.Color.Silver
        Me.txtValueStartSB1.InlineText = Nothing
        Me.txtValueStartSB1.IsNegativeAllowed = False
        Me.txtValueStartSB1.Location = New System.Drawing.Point(85, 67)
        Me.txtValueStartSB1.MaxLines = Nothing
        Me.txtValueStartSB1.MaxValue = Nothing
        Me.txtValueStartSB1.MinValue = Nothing
        Me.txtValueStartSB1.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtValueStartSB1.Name = "txtValueStartSB1"
        Me.txtValueStartSB1.ShowSearchButton = False
        Me.txtValueStartSB1.Size = New System.Drawing.Size(99, 25)
        Me.txtValueStartSB1.SuppressNavigation = False
        Me.txtValueStartSB1.TabIndex = 8
        Me.txtValueStartSB1.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'txtValueEndSB1
        '
        Me.txtValueEndSB1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplCharForDescription
        Me.txtValueEndSB1.DecimalPlaces = 0
        Me.txtValueEndSB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValueEndSB1.FocusBackColor = System.Drawing.Color.White
        Me.txtValueEndSB1.FocusForeColor = System.Drawing.Color.Black
        Me.txtValueEndSB1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtValueEndSB1.ForeColor = System.Drawing.Color.Silver
        Me.txtValueEndSB1.InlineText = Nothing
        Me.txtValueEndSB1.IsNegativeAllowed = False
        Me.txtValueEndSB1.Location = New System.Drawing.Point(190, 67)
        Me.txtValueEndSB1.MaxLines = Nothing
        Me.txtValueEndSB1.MaxValue = Nothing
        Me.txtValueEndSB1.MinValue = Nothing
        Me.txtValueEndSB1.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtValueEndSB1.Name = "txtValueEndSB1"
        Me.txtValueEndSB1.ShowSearchButton = False
        Me.txtValueEndSB1.Size = New System.Drawing.Size(101, 25)
        Me.txtValueEndSB1.SuppressNavigation = False
        Me.txtValueEndSB1.TabIndex = 9
        Me.txtValueEndSB1.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'txtValueStartSB2
        '
        Me.txtValueStartSB2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplCharForDescription
        Me.txtValueStartSB2.DecimalPlaces = 0
        Me.txtValueStartSB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValueStartSB2.FocusBackColor = System.Drawing.Color.White
        Me.txtValueStartSB2.FocusForeColor = System.Drawing.Color.Black
        Me.txtValueStartSB2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtValueStartSB2.ForeColor = System.Drawing.Color.Silver
        Me.txtValueStartSB2.InlineText = Nothing
        Me.txtValueStartSB2.IsNegativeAllowed = False
        Me.txtValueStartSB2.Location = New System.Drawing.Point(85, 97)
        Me.txtValueStartSB2.MaxLines = Nothing
        Me.txtValueStartSB2.MaxValue = Nothing
        Me.txtValueStartSB2.MinValue = Nothing
        Me.txtValueStartSB2.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtValueStartSB2.Name = "txtValueStartSB2"
        Me.txtValueStartSB2.ShowSearchButton = False
        Me.txtValueStartSB2.Size = New System.Drawing.Size(99, 25)
        Me.txtValueStartSB2.SuppressNavigation = False
        Me.txtValueStartSB2.TabIndex = 11
        Me.txtValueStartSB2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'txtValueEndSB2
        '
        Me.txtValueEndSB2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplCharForDescription
        Me.txtValueEndSB2.DecimalPlaces = 0
        Me.txtValueEndSB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValueEndSB2.FocusBackColor = System.Drawing.Color.White
        Me.txtValueEndSB2.FocusForeColor = System.Drawing.Color.Black
        Me.txtValueEndSB2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtValueEndSB2.ForeColor = System.Drawing.Color.Silver
        Me.txtValueEndSB2.InlineText = Nothing
        Me.txtValueEndSB2.IsNegativeAllowed = False
        Me.txtValueEndSB2.Location = New System.Drawing.Point(190, 97)
        Me.txtValueEndSB2.MaxLines = Nothing
        Me.txtValueEndSB2.MaxValue = Nothing
        Me.txtValueEndSB2.MinValue = Nothing
        Me.txtValueEndSB2.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtValueEndSB2.Name = "txtValueEndSB2"
        Me.txtValueEndSB2.ShowSearchButton = False
        Me.txtValueEndSB2.Size = New System.Drawing.Size(101, 25)
        Me.txtValueEndSB2.SuppressNavigation = False
        Me.txtValueEndSB2.TabIndex = 12
        Me.txtValueEndSB2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'txtValueStartSB3
        '
        Me.txtValueStartSB3.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplCharForDescription
        Me.txtValueStartSB3.DecimalPlaces = 0
        Me.txtValueStartSB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValueStartSB3.FocusBackColor = System.Drawing.Color.White
        Me.txtValueStartSB3.FocusForeColor = System.Drawing.Color.Black
        Me.txtValueStartSB3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtValueStartSB3.ForeColor = System.Drawing.Color.Silver
        Me.txtValueStartSB3.InlineText = Nothing
        Me.txtValueStartSB3.IsNegativeAllowed = False
        Me.txtValueStartSB3.Location = New System.Drawing.Point(85, 125)
        Me.txtValueStartSB3.MaxLines = Nothing
        Me.txtValueStartSB3.MaxValue = Nothing
        Me.txtValueStartSB3.MinValue = Nothing
        Me.txtValueStartSB3.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtValueStartSB3.Name = "txtValueStartSB3"
        Me.txtValueStartSB3.ShowSearchButton = False
        Me.txtValueStartSB3.Size = New System.Drawing.Size(99, 25)
        Me.txtValueStartSB3.SuppressNavigation = False
        Me.txtValueStartSB3.TabIndex = 14
        Me.txtValueStartSB3.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'txtValueEndSB3
        '
        Me.txtValueEndSB3.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplCharForDescription
        Me.txtValueEndSB3.DecimalPlaces = 0
        Me.txtValueEndSB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValueEndSB3.FocusBackColor = System.Drawing.Color.White
        Me.txtValueEndSB3.FocusForeColor = System.Drawing.Color.Black
        Me.txtValueEndSB3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtValueEndSB3.ForeColor = System.Drawing.Color.Silver
        Me.txtValueEndSB3.InlineText = Nothing
        Me.txtValueEndSB3.IsNegativeAllowed = False
        Me.txtValueEndSB3.Location = New System.Drawing.Point(190, 125)
        Me.txtValueEndSB3.MaxLines = Nothing
        Me.txtValueEndSB3.MaxValue = Nothing
        Me.txtValueEndSB3.MinValue = Nothing
        Me.txtValueEndSB3.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtValueEndSB3.Name = "txtValueEndSB3"
        Me.txtValueEndSB3.ShowSearchButton = False
        Me.txtValueEndSB3.Size = New System.Drawing.Size(101, 25)
        Me.txtValueEndSB3.SuppressNavigation = False
        Me.txtValueEndSB3.TabIndex = 15
        Me.txtValueEndSB3.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'txtValueStartSB4
        '
        Me.txtValueStartSB4.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplCharForDescription
        Me.txtValueStartSB4.DecimalPlaces = 0
        Me.txtValueStartSB4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValueStartSB4.FocusBackColor = System.Drawing.Color.White
        Me.txtValueStartSB4.FocusForeColor = System.Drawing.Color.Black
        Me.txtValueStartSB4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtValueStartSB4.ForeColor = System.Drawing.Color.Silver
        Me.txtValueStartSB4.InlineText = Nothing
        Me.txtValueStartSB4.IsNegativeAllowed = False
        Me.txtValueStartSB4.Location = New System.Drawing.Point(85, 155)
        Me.txtValueStartSB4.MaxLines = Nothing
        Me.txtValueStartSB4.MaxValue = Nothing
        Me.txtValueStartSB4.MinValue = Nothing
        Me.txtValueStartSB4.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtValueStartSB4.Name = "txtValueStartSB4"
        Me.txtValueStartSB4.ShowSearchButton = False
        Me.txtValueStartSB4.Size = New System.Drawing.Size(99, 25)
        Me.txtValueStartSB4.SuppressNavigation = False
        Me.txtValueStartSB4.TabIndex = 17
        Me.txtValueStartSB4.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'txtValueEndSB4
        '
        Me.txtValueEndSB4.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.ExceptSplCharForDescription
        Me.txtValueEndSB4.DecimalPlaces = 0
        Me.txtValueEndSB4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValueEndSB4.FocusBackColor = System.Drawing.Color.White
        Me.txtValueEndSB4.FocusForeColor = System.Drawing.Color.Black
        Me.txtValueEndSB4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtValueEndSB4.ForeColor = System.Drawing.Color.Silver
        Me.txtValueEndSB4.InlineText = Nothing
        Me.txtValueEndSB4.IsNegativeAllowed = False
        Me.txtValueEndSB4.Location = New System.Drawing.Point(190, 155)
        Me.txtValueEndSB4.MaxLines = Nothing
        Me.txtValueEndSB4.MaxValue = Nothing
        Me.txtValueEndSB4.MinValue = Nothing
        Me.txtValueEndSB4.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtValueEndSB4.Name = "txtValueEndSB4"
        Me.txtValueEndSB4.ShowSearchButton = False
        Me.txtValueEndSB4.Size = New System.Drawing.Size(101, 25)
        Me.txtValueEndSB4.SuppressNavigation = False
        Me.txtValueEndSB4.TabIndex = 18
        Me.txtValueEndSB4.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Universal
        '
        'cboTaxClass1
        '
        Me.cboTaxClass1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTaxClass1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxClass1.FocusBackColor = System.Drawing.Color.White
        Me.cboTaxClass1.FocusForeColor = System.Drawing.Color.Black
        Me.cboTaxClass1.FormattingEnabled = True
        Me.cboTaxClass1.Location = New System.Drawing.Point(297, 67)
        Me.cboTaxClass1.Name = "cboTaxClass1"
        Me.cboTaxClass1.Size = New System.Drawing.Size(95, 25)
        Me.cboTaxClass1.StrictItemSelect = False
        Me.cboTaxClass1.SuppressNavigation = False
        Me.cboTaxClass1.TabIndex = 10
        '
        'cboTaxClass2
        '
        Me.cboTaxClass2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTaxClass2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxClass2.FocusBackColor = System.Drawing.Color.White
        Me.cboTaxClass2.FocusForeColor = System.Drawing.Color.Black
        Me.cboTaxClass2.FormattingEnabled = True
        Me.cboTaxClass2.Location = New System.Drawing.Point(297, 97)
        Me.cboTaxClass2.Name = "cboTaxClass2"
        Me.cboTaxClass2.Size = New System.Drawing.Size(95, 25)
        Me.cboTaxClass2.StrictItemSelect = False
        Me.cboTaxClass2.SuppressNavigation = False
        Me.cboTaxClass2.TabIndex = 13
        '
        'cboTaxClass3
        '
        Me.cboTaxClass3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTaxClass3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxClass3.FocusBackColor = System.Drawing.Color.White
        Me.cboTaxClass3.FocusForeColor = System.Drawing.Color.Black
        Me.cboTaxClass3.FormattingEnabled = True
        Me.cboTaxClass3.Location = New System.Drawing.Point(297, 125)
        Me.cboTaxClass3.Name = "cboTaxClass3"
        Me.cboTaxClass3.Size = New System.Drawing.Size(95, 25)
        Me.cboTaxClass3.StrictItemSelect = False
        Me.cboTaxClass3.SuppressNavigation = False
        Me.cboTaxClass3.TabIndex = 16
        '
        'cboTaxClass4
        '
        Me.cboTaxClass4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTaxClass4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxClass4.FocusBackColor = System.Drawing.Color.White
        Me.cboTaxClass4.FocusForeColor = System.Drawing.Color.Black
        Me.cboTaxClass4.FormattingEnabled = True
        Me.cboTaxClass4.Location = New System.Drawing.Point(297, 155)
        Me.cboTaxClass4.Name = "cboTaxClass4"
        Me.cboTaxClass4.Size = New System.Drawing.Size(95, 25)
        Me.cboTaxClass4.StrictItemSelect = False
        Me.cboTaxClass4.SuppressNavigation = False
        Me.cboTaxClass4.TabIndex = 19
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = My.Resources.Resources.close
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(297, 187)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(95, 42)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Image = My.Resources.Resources.save211
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(190, 186)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(101, 44)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'chkDemo
        '
        Me.chkDemo.AutoSize = True
        Me.chkDemo.Location = New System.Drawing.Point(567, 178)
        Me.chkDemo.Name = "chkDemo"
        Me.chkDemo.Size = New System.Drawing.Size(127, 21)
        Me.chkDemo.TabIndex = 83
        Me.chkDemo.Text = "Demo HSN Code"
        Me.chkDemo.UseVisualStyleBackColor = True
        '
        'frmHsnCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(753, 522)
        Me.Controls.Add(Me.tlpMain)
        Me.Controls.Add(Me.tlpSlab)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHsnCode"
        Me.Text = "HSN CODE"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        CType(Me.dgvTaxClass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpGrid.ResumeLayout(False)
        Me.tlpGrid.PerformLayout()
        CType(Me.dgvTaxDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpSlab.ResumeLayout(False)
        Me.tlpSlab.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
