Partial Class frmMyreports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMyreports))
        Me.tlpmain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.chkReporFields = New System.Windows.Forms.CheckBox()
        Me.trvReports = New System.Windows.Forms.TreeView()
        Me.tlpFilter = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dtpExecutionFrom = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpExecutionTo = New DCSCustomControls.DateTimePickerDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.dtpToDate = New DCSCustomControls.DateTimePickerDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.dtpFromDate = New DCSCustomControls.DateTimePickerDCS()
        Me.lblExecutionTo = New DCSCustomControls.LabelDCS()
        Me.lblExecutionFrom = New DCSCustomControls.LabelDCS()
        Me.tlpdate = New DCSCustomControls.TableLayoutPanelDCS()
        Me.rdbLastMonth = New System.Windows.Forms.RadioButton()
        Me.RdbMonth = New System.Windows.Forms.RadioButton()
        Me.rdbWeek = New System.Windows.Forms.RadioButton()
        Me.rdbToday = New System.Windows.Forms.RadioButton()
        Me.rdbYear = New System.Windows.Forms.RadioButton()
        Me.tlpFilters = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lstOrderStatus = New DCSCustomControls.CheckedListBoxDCS()
        Me.LstState = New DCSCustomControls.CheckedListBoxDCS()
        Me.lstComputer = New DCSCustomControls.CheckedListBoxDCS()
        Me.ChkState = New System.Windows.Forms.CheckBox()
        Me.LstProductType = New DCSCustomControls.CheckedListBoxDCS()
        Me.LstCostCentre = New DCSCustomControls.CheckedListBoxDCS()
        Me.chkComputer = New System.Windows.Forms.CheckBox()
        Me.ChkCostCentre = New System.Windows.Forms.CheckBox()
        Me.LstProductgroup = New DCSCustomControls.CheckedListBoxDCS()
        Me.lstTaxClass = New DCSCustomControls.CheckedListBoxDCS()
        Me.LstGstType = New DCSCustomControls.CheckedListBoxDCS()
        Me.ChkTaxClass = New System.Windows.Forms.CheckBox()
        Me.ChkProductType = New System.Windows.Forms.CheckBox()
        Me.ChkGstType = New System.Windows.Forms.CheckBox()
        Me.LstManufacturer = New DCSCustomControls.CheckedListBoxDCS()
        Me.LstCategory = New DCSCustomControls.CheckedListBoxDCS()
        Me.LstTaxMode = New DCSCustomControls.CheckedListBoxDCS()
        Me.ChkProductGroup = New System.Windows.Forms.CheckBox()
        Me.txtItem = New DCSCustomControls.TextBoxDCS()
        Me.ChkTaxmode = New System.Windows.Forms.CheckBox()
        Me.lblItem = New DCSCustomControls.LabelDCS()
        Me.Chkmanufacturer = New System.Windows.Forms.CheckBox()
        Me.LstUser = New DCSCustomControls.CheckedListBoxDCS()
        Me.LstSalesStaff = New DCSCustomControls.CheckedListBoxDCS()
        Me.ChkCategory = New System.Windows.Forms.CheckBox()
        Me.ChkUser = New System.Windows.Forms.CheckBox()
        Me.LstBillType = New DCSCustomControls.CheckedListBoxDCS()
        Me.LstMOP = New DCSCustomControls.CheckedListBoxDCS()
        Me.chkBillType = New System.Windows.Forms.CheckBox()
        Me.txtParty = New System.Windows.Forms.TextBox()
        Me.chkAccountGroup = New System.Windows.Forms.CheckBox()
        Me.lstPriceList = New DCSCustomControls.CheckedListBoxDCS()
        Me.LstAgent = New DCSCustomControls.CheckedListBoxDCS()
        Me.chkPricelist = New System.Windows.Forms.CheckBox()
        Me.ChkSalesStaff = New System.Windows.Forms.CheckBox()
        Me.lblParty = New DCSCustomControls.LabelDCS()
        Me.ChkArea = New System.Windows.Forms.CheckBox()
        Me.ChkAgent = New System.Windows.Forms.CheckBox()
        Me.lblLedger = New DCSCustomControls.LabelDCS()
        Me.ChkMOP = New System.Windows.Forms.CheckBox()
        Me.cmbLedger = New DCSCustomControls.ComboBoxDCS()
        Me.LstArea = New DCSCustomControls.CheckedListBoxDCS()
        Me.LstAccountGroup = New DCSCustomControls.CheckedListBoxDCS()
        Me.chkOrderstatus = New System.Windows.Forms.CheckBox()
        Me.lblcaption = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnAdvanced = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.cboReportType = New DCSCustomControls.ComboBoxDCS()
        Me.TableLayoutPanelDCS6 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvFields = New System.Windows.Forms.DataGridView()
        Me.View = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FieldName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FieldNameAlias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FieldWidth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnStock = New System.Windows.Forms.Button()
        Me.btnSales = New System.Windows.Forms.Button()
        Me.btnSalesRet = New System.Windows.Forms.Button()
        Me.btnPurchase = New System.Windows.Forms.Button()
        Me.btnPurchasereturn = New System.Windows.Forms.Button()
        Me.btnDeliveryNote = New System.Windows.Forms.Button()
        Me.btnreceiptNote = New System.Windows.Forms.Button()
        Me.btnSaleOrder = New System.Windows.Forms.Button()
        Me.btnPurchaseOrder = New System.Windows.Forms.Button()
        Me.btnTransfer = New System.Windows.Forms.Button()
        Me.btnAccounts = New System.Windows.Forms.Button()
        Me.btnAnalysis = New System.Windows.Forms.Button()
        Me.btnRepacking = New System.Windows.Forms.Button()
        Me.btnPhysicalStock = New System.Windows.Forms.Button()
        Me.ChkVoucherType = New System.Windows.Forms.CheckBox()
        Me.LstVchType = New DCSCustomControls.CheckedListBoxDCS()
        Me.panelsearch = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label3 = New DCSCustomControls.LabelDCS()
        Me.dgvSubMenu = New System.Windows.Forms.DataGridView()
        Me.btnBatchCreate = New System.Windows.Forms.Button()
        Me.btnItemEdit = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnView = New System.Windows.Forms.Button()
        Me.lblSelected = New DCSCustomControls.LabelDCS()
        Me.cboSearchType = New DCSCustomControls.ComboBoxDCS()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.tlpmain.SuspendLayout()
        Me.tlpFilter.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.tlpdate.SuspendLayout()
        Me.tlpFilters.SuspendLayout()
        Me.TableLayoutPanelDCS5.SuspendLayout()
        Me.TableLayoutPanelDCS6.SuspendLayout()
        CType(Me.dgvFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        Me.panelsearch.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpmain
        '
        Me.tlpmain.ColumnCount = 5
        Me.tlpmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 216.0!))
        Me.tlpmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 223.0!))
        Me.tlpmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tlpmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpmain.Controls.Add(Me.chkReporFields, 3, 0)
        Me.tlpmain.Controls.Add(Me.trvReports, 0, 0)
        Me.tlpmain.Controls.Add(Me.tlpFilter, 2, 0)
        Me.tlpmain.Controls.Add(Me.lblcaption, 0, 2)
        Me.tlpmain.Controls.Add(Me.TableLayoutPanelDCS5, 2, 2)
        Me.tlpmain.Controls.Add(Me.TableLayoutPanelDCS6, 3, 1)
        Me.tlpmain.Controls.Add(Me.TableLayoutPanelDCS4, 4, 0)
        Me.tlpmain.Controls.Add(Me.ChkVoucherType, 1, 0)
        Me.tlpmain.Controls.Add(Me.LstVchType, 1, 1)
        Me.tlpmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpmain.Location = New System.Drawing.Point(0, 0)
        Me.tlpmain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpmain.Name = "tlpmain"
        Me.tlpmain.RowCount = 3
        Me.tlpmain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.tlpmain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpmain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpmain.Size = New System.Drawing.Size(996, 561)
        Me.tlpmain.TabIndex = 0
        '
        'chkReporFields
        '
        Me.chkReporFields.AutoSize = True
        Me.chkReporFields.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chkReporFields.Location = New System.Drawing.Point(849, 10)
        Me.chkReporFields.Name = "chkReporFields"
        Me.chkReporFields.Size = New System.Drawing.Size(1, 21)
        Me.chkReporFields.TabIndex = 18
        Me.chkReporFields.Text = "Report Fields"
        Me.chkReporFields.UseVisualStyleBackColor = True
        '
        'trvReports
        '
        Me.trvReports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvReports.HideSelection = False
        Me.trvReports.Location = New System.Drawing.Point(3, 4)
        Me.trvReports.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.trvReports.Name = "trvReports"
        Me.tlpmain.SetRowSpan(Me.trvReports, 2)
        Me.trvReports.Size = New System.Drawing.Size(210, 515)
        Me.trvReports.TabIndex = 1
        '
        'tlpFilter
        '
        Me.tlpFilter.ColumnCount = 2
        Me.tlpFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.tlpFilter.Controls.Add(Me.TableLayoutPanelDCS1, 0, 2)
        Me.tlpFilter.Controls.Add(Me.tlpFilters, 0, 0)
        Me.tlpFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFilter.Location = New System.Drawing.Point(442, 4)
        Me.tlpFilter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpFilter.Name = "tlpFilter"
        Me.tlpFilter.RowCount = 5
        Me.tlpmain.SetRowSpan(Me.tlpFilter, 2)
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 97.7591!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 2.240896!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpFilter.Size = New System.Drawing.Size(401, 515)
        Me.tlpFilter.TabIndex = 2
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 4
        Me.tlpFilter.SetColumnSpan(Me.TableLayoutPanelDCS1, 3)
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.96154!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.03846!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dtpExecutionFrom, 2, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dtpExecutionTo, 3, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS1, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dtpToDate, 1, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS2, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dtpFromDate, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblExecutionTo, 3, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblExecutionFrom, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tlpdate, 0, 0)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 435)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 3
        Me.tlpFilter.SetRowSpan(Me.TableLayoutPanelDCS1, 3)
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.46575!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.53425!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(401, 80)
        Me.TableLayoutPanelDCS1.TabIndex = 8
        '
        'dtpExecutionFrom
        '
        Me.dtpExecutionFrom.CustomFormat = "dd-MMM-yyyy"
        Me.dtpExecutionFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpExecutionFrom.FocusBackColor = System.Drawing.Color.White
        Me.dtpExecutionFrom.FocusForeColor = System.Drawing.Color.Black
        Me.dtpExecutionFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExecutionFrom.Location = New System.Drawing.Point(203, 51)
        Me.dtpExecutionFrom.Name = "dtpExecutionFrom"
        Me.dtpExecutionFrom.Size = New System.Drawing.Size(98, 25)
        Me.dtpExecutionFrom.TabIndex = 11
        Me.dtpExecutionFrom.Value = New Date(2018, 1, 8, 0, 0, 0, 0)
        Me.dtpExecutionFrom.ValueFormatted = New Date(2018, 1, 8, 0, 0, 0, 0)
        '
        'dtpExecutionTo
        '
        Me.dtpExecutionTo.CustomFormat = "dd-MMM-yyyy"
        Me.dtpExecutionTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpExecutionTo.FocusBackColor = System.Drawing.Color.White
        Me.dtpExecutionTo.FocusForeColor = System.Drawing.Color.Black
        Me.dtpExecutionTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExecutionTo.Location = New System.Drawing.Point(307, 51)
        Me.dtpExecutionTo.Name = "dtpExecutionTo"
        Me.dtpExecutionTo.Size = New System.Drawing.Size(91, 25)
        Me.dtpExecutionTo.TabIndex = 8
        Me.dtpExecutionTo.Value = New Date(2018, 1, 8, 0, 0, 0, 0)
        Me.dtpExecutionTo.ValueFormatted = New Date(2018, 1, 8, 0, 0, 0, 0)
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(3, 31)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(94, 17)
        Me.LabelDCS1.TabIndex = 0
        Me.LabelDCS1.Text = "Date From"
        '
        'dtpToDate
        '
        Me.dtpToDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpToDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpToDate.FocusBackColor = System.Drawing.Color.White
        Me.dtpToDate.FocusForeColor = System.Drawing.Color.Black
        Me.dtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpToDate.Location = New System.Drawing.Point(103, 51)
        Me.dtpToDate.Name = "dtpToDate"
        Me.dtpToDate.Size = New System.Drawing.Size(94, 25)
        Me.dtpToDate.TabIndex = 3
        Me.dtpToDate.Value = New Date(2018, 1, 8, 0, 0, 0, 0)
        Me.dtpToDate.ValueFormatted = New Date(2018, 1, 8, 0, 0, 0, 0)
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Location = New System.Drawing.Point(103, 31)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(94, 17)
        Me.LabelDCS2.TabIndex = 1
        Me.LabelDCS2.Text = "Date To"
        '
        'dtpFromDate
        '
        Me.dtpFromDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFromDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpFromDate.FocusBackColor = System.Drawing.Color.White
        Me.dtpFromDate.FocusForeColor = System.Drawing.Color.Black
        Me.dtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFromDate.Location = New System.Drawing.Point(3, 51)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Size = New System.Drawing.Size(94, 25)
        Me.dtpFromDate.TabIndex = 5
        Me.dtpFromDate.Value = New Date(2018, 1, 8, 0, 0, 0, 0)
        Me.dtpFromDate.ValueFormatted = New Date(2018, 1, 8, 0, 0, 0, 0)
        '
        'lblExecutionTo
        '
        Me.lblExecutionTo.AutoSize = True
        Me.lblExecutionTo.DisableRightButtonSwap = False
        Me.lblExecutionTo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblExecutionTo.Location = New System.Drawing.Point(307, 26)
        Me.lblExecutionTo.Name = "lblExecutionTo"
        Me.lblExecutionTo.SecondaryText = Nothing
        Me.lblExecutionTo.Size = New System.Drawing.Size(91, 22)
        Me.lblExecutionTo.TabIndex = 9
        Me.lblExecutionTo.Text = "Execution DateTo"
        '
        'lblExecutionFrom
        '
        Me.lblExecutionFrom.AutoSize = True
        Me.lblExecutionFrom.DisableRightButtonSwap = False
        Me.lblExecutionFrom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblExecutionFrom.Location = New System.Drawing.Point(203, 26)
        Me.lblExecutionFrom.Name = "lblExecutionFrom"
        Me.lblExecutionFrom.SecondaryText = Nothing
        Me.lblExecutionFrom.Size = New System.Drawing.Size(98, 22)
        Me.lblExecutionFrom.TabIndex = 10
        Me.lblExecutionFrom.Text = "Execution Date From"
        '
        'tlpdate
        '
        Me.tlpdate.ColumnCount = 5
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.tlpdate, 3)
        Me.tlpdate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.47436!))
        Me.tlpdate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.79487!))
        Me.tlpdate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.71795!))
        Me.tlpdate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.65385!))
        Me.tlpdate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 159.0!))
        Me.tlpdate.Controls.Add(Me.rdbLastMonth, 3, 0)
        Me.tlpdate.Controls.Add(Me.RdbMonth, 2, 0)
        Me.tlpdate.Controls.Add(Me.rdbWeek, 1, 0)
        Me.tlpdate.Controls.Add(Me.rdbToday, 0, 0)
        Me.tlpdate.Controls.Add(Me.rdbYear, 4, 0)
        Me.tlpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpdate.Location = New System.Drawing.Point(0, 0)
        Me.tlpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpdate.Name = "tlpdate"
        Me.tlpdate.RowCount = 1
        Me.tlpdate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpdate.Size = New System.Drawing.Size(304, 26)
        Me.tlpdate.TabIndex = 12
        '
        'rdbLastMonth
        '
        Me.rdbLastMonth.AutoSize = True
        Me.rdbLastMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdbLastMonth.Location = New System.Drawing.Point(98, 3)
        Me.rdbLastMonth.Name = "rdbLastMonth"
        Me.rdbLastMonth.Size = New System.Drawing.Size(42, 20)
        Me.rdbLastMonth.TabIndex = 3
        Me.rdbLastMonth.Text = "LastMonth"
        Me.rdbLastMonth.UseVisualStyleBackColor = True
        '
        'RdbMonth
        '
        Me.RdbMonth.AutoSize = True
        Me.RdbMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RdbMonth.Location = New System.Drawing.Point(64, 3)
        Me.RdbMonth.Name = "RdbMonth"
        Me.RdbMonth.Size = New System.Drawing.Size(28, 20)
        Me.RdbMonth.TabIndex = 2
        Me.RdbMonth.Text = "Month"
        Me.RdbMonth.UseVisualStyleBackColor = True
        '
        'rdbWeek
        '
        Me.rdbWeek.AutoSize = True
        Me.rdbWeek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdbWeek.Location = New System.Drawing.Point(33, 3)
        Me.rdbWeek.Name = "rdbWeek"
        Me.rdbWeek.Size = New System.Drawing.Size(25, 20)
        Me.rdbWeek.TabIndex = 1
        Me.rdbWeek.Text = "Week"
        Me.rdbWeek.UseVisualStyleBackColor = True
        '
        'rdbToday
        '
        Me.rdbToday.AutoSize = True
        Me.rdbToday.Checked = True
        Me.rdbToday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdbToday.Location = New System.Drawing.Point(3, 3)
        Me.rdbToday.Name = "rdbToday"
        Me.rdbToday.Size = New System.Drawing.Size(24, 20)
        Me.rdbToday.TabIndex = 0
        Me.rdbToday.TabStop = True
        Me.rdbToday.Text = "Today"
        Me.rdbToday.UseVisualStyleBackColor = True
        '
        'rdbYear
        '
        Me.rdbYear.AutoSize = True
        Me.rdbYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdbYear.Location = New System.Drawing.Point(146, 3)
        Me.rdbYear.Name = "rdbYear"
        Me.rdbYear.Size = New System.Drawing.Size(155, 20)
        Me.rdbYear.TabIndex = 4
        Me.rdbYear.Text = "Year"
        Me.rdbYear.UseVisualStyleBackColor = True
        '
        'tlpFilters
        '
        Me.tlpFilters.AutoScroll = True
        Me.tlpFilters.ColumnCount = 2
        Me.tlpFilters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFilters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFilters.Controls.Add(Me.lstOrderStatus, 0, 43)
        Me.tlpFilters.Controls.Add(Me.LstState, 0, 41)
        Me.tlpFilters.Controls.Add(Me.lstComputer, 0, 37)
        Me.tlpFilters.Controls.Add(Me.ChkState, 0, 40)
        Me.tlpFilters.Controls.Add(Me.LstProductType, 0, 29)
        Me.tlpFilters.Controls.Add(Me.LstCostCentre, 0, 39)
        Me.tlpFilters.Controls.Add(Me.chkComputer, 0, 36)
        Me.tlpFilters.Controls.Add(Me.ChkCostCentre, 0, 38)
        Me.tlpFilters.Controls.Add(Me.LstProductgroup, 0, 27)
        Me.tlpFilters.Controls.Add(Me.lstTaxClass, 0, 35)
        Me.tlpFilters.Controls.Add(Me.LstGstType, 0, 33)
        Me.tlpFilters.Controls.Add(Me.ChkTaxClass, 0, 34)
        Me.tlpFilters.Controls.Add(Me.ChkProductType, 0, 28)
        Me.tlpFilters.Controls.Add(Me.ChkGstType, 0, 32)
        Me.tlpFilters.Controls.Add(Me.LstManufacturer, 0, 25)
        Me.tlpFilters.Controls.Add(Me.LstCategory, 0, 23)
        Me.tlpFilters.Controls.Add(Me.LstTaxMode, 0, 31)
        Me.tlpFilters.Controls.Add(Me.ChkProductGroup, 0, 26)
        Me.tlpFilters.Controls.Add(Me.txtItem, 0, 21)
        Me.tlpFilters.Controls.Add(Me.ChkTaxmode, 0, 30)
        Me.tlpFilters.Controls.Add(Me.lblItem, 0, 20)
        Me.tlpFilters.Controls.Add(Me.Chkmanufacturer, 0, 24)
        Me.tlpFilters.Controls.Add(Me.LstUser, 0, 19)
        Me.tlpFilters.Controls.Add(Me.LstSalesStaff, 0, 13)
        Me.tlpFilters.Controls.Add(Me.ChkCategory, 0, 22)
        Me.tlpFilters.Controls.Add(Me.ChkUser, 0, 18)
        Me.tlpFilters.Controls.Add(Me.LstBillType, 0, 17)
        Me.tlpFilters.Controls.Add(Me.LstMOP, 0, 9)
        Me.tlpFilters.Controls.Add(Me.chkBillType, 0, 16)
        Me.tlpFilters.Controls.Add(Me.txtParty, 0, 1)
        Me.tlpFilters.Controls.Add(Me.chkAccountGroup, 0, 6)
        Me.tlpFilters.Controls.Add(Me.lstPriceList, 0, 15)
        Me.tlpFilters.Controls.Add(Me.LstAgent, 0, 11)
        Me.tlpFilters.Controls.Add(Me.chkPricelist, 0, 14)
        Me.tlpFilters.Controls.Add(Me.ChkSalesStaff, 0, 12)
        Me.tlpFilters.Controls.Add(Me.lblParty, 0, 0)
        Me.tlpFilters.Controls.Add(Me.ChkArea, 0, 4)
        Me.tlpFilters.Controls.Add(Me.ChkAgent, 0, 10)
        Me.tlpFilters.Controls.Add(Me.lblLedger, 0, 2)
        Me.tlpFilters.Controls.Add(Me.ChkMOP, 0, 8)
        Me.tlpFilters.Controls.Add(Me.cmbLedger, 0, 3)
        Me.tlpFilters.Controls.Add(Me.LstArea, 0, 5)
        Me.tlpFilters.Controls.Add(Me.LstAccountGroup, 0, 7)
        Me.tlpFilters.Controls.Add(Me.chkOrderstatus, 0, 42)
        Me.tlpFilters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFilters.Location = New System.Drawing.Point(3, 3)
        Me.tlpFilters.Name = "tlpFilters"
        Me.tlpFilters.RowCount = 47
        Me.tlpFilter.SetRowSpan(Me.tlpFilters, 2)
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.tlpFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilters.Size = New System.Drawing.Size(395, 429)
        Me.tlpFilters.TabIndex = 9
        '
        'lstOrderStatus
        '
        Me.lstOrderStatus.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.lstOrderStatus, 2)
        Me.lstOrderStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstOrderStatus.FocusBackColor = System.Drawing.Color.White
        Me.lstOrderStatus.FocusForeColor = System.Drawing.Color.Black
        Me.lstOrderStatus.FormattingEnabled = True
        Me.lstOrderStatus.Location = New System.Drawing.Point(3, 2545)
        Me.lstOrderStatus.Name = "lstOrderStatus"
        Me.tlpFilters.SetRowSpan(Me.lstOrderStatus, 2)
        Me.lstOrderStatus.Size = New System.Drawing.Size(389, 94)
        Me.lstOrderStatus.StrictItemSelect = False
        Me.lstOrderStatus.TabIndex = 23
        '
        'LstState
        '
        Me.LstState.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstState, 2)
        Me.LstState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstState.FocusBackColor = System.Drawing.Color.White
        Me.LstState.FocusForeColor = System.Drawing.Color.Black
        Me.LstState.FormattingEnabled = True
        Me.LstState.Location = New System.Drawing.Point(3, 2415)
        Me.LstState.Name = "LstState"
        Me.LstState.Size = New System.Drawing.Size(389, 94)
        Me.LstState.StrictItemSelect = False
        Me.LstState.TabIndex = 17
        '
        'lstComputer
        '
        Me.lstComputer.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.lstComputer, 2)
        Me.lstComputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstComputer.FocusBackColor = System.Drawing.Color.White
        Me.lstComputer.FocusForeColor = System.Drawing.Color.Black
        Me.lstComputer.FormattingEnabled = True
        Me.lstComputer.Location = New System.Drawing.Point(3, 2163)
        Me.lstComputer.Name = "lstComputer"
        Me.lstComputer.Size = New System.Drawing.Size(389, 94)
        Me.lstComputer.StrictItemSelect = False
        Me.lstComputer.TabIndex = 20
        '
        'ChkState
        '
        Me.ChkState.AutoSize = True
        Me.ChkState.Location = New System.Drawing.Point(3, 2385)
        Me.ChkState.Name = "ChkState"
        Me.ChkState.Size = New System.Drawing.Size(56, 21)
        Me.ChkState.TabIndex = 16
        Me.ChkState.Text = "State"
        Me.ChkState.UseVisualStyleBackColor = True
        '
        'LstProductType
        '
        Me.LstProductType.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstProductType, 2)
        Me.LstProductType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstProductType.FocusBackColor = System.Drawing.Color.White
        Me.LstProductType.FocusForeColor = System.Drawing.Color.Black
        Me.LstProductType.FormattingEnabled = True
        Me.LstProductType.Location = New System.Drawing.Point(3, 1643)
        Me.LstProductType.Name = "LstProductType"
        Me.LstProductType.Size = New System.Drawing.Size(389, 94)
        Me.LstProductType.StrictItemSelect = False
        Me.LstProductType.TabIndex = 9
        '
        'LstCostCentre
        '
        Me.LstCostCentre.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstCostCentre, 2)
        Me.LstCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.LstCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.LstCostCentre.FormattingEnabled = True
        Me.LstCostCentre.Location = New System.Drawing.Point(3, 2293)
        Me.LstCostCentre.Name = "LstCostCentre"
        Me.LstCostCentre.Size = New System.Drawing.Size(389, 86)
        Me.LstCostCentre.StrictItemSelect = False
        Me.LstCostCentre.TabIndex = 1
        '
        'chkComputer
        '
        Me.chkComputer.AutoSize = True
        Me.chkComputer.Location = New System.Drawing.Point(3, 2133)
        Me.chkComputer.Name = "chkComputer"
        Me.chkComputer.Size = New System.Drawing.Size(107, 21)
        Me.chkComputer.TabIndex = 19
        Me.chkComputer.Text = "System Name"
        Me.chkComputer.UseVisualStyleBackColor = True
        '
        'ChkCostCentre
        '
        Me.ChkCostCentre.AutoSize = True
        Me.ChkCostCentre.Location = New System.Drawing.Point(3, 2263)
        Me.ChkCostCentre.Name = "ChkCostCentre"
        Me.ChkCostCentre.Size = New System.Drawing.Size(91, 21)
        Me.ChkCostCentre.TabIndex = 2
        Me.ChkCostCentre.Text = "CostCentre"
        Me.ChkCostCentre.UseVisualStyleBackColor = True
        '
        'LstProductgroup
        '
        Me.LstProductgroup.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstProductgroup, 2)
        Me.LstProductgroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstProductgroup.FocusBackColor = System.Drawing.Color.White
        Me.LstProductgroup.FocusForeColor = System.Drawing.Color.Black
        Me.LstProductgroup.FormattingEnabled = True
        Me.LstProductgroup.Location = New System.Drawing.Point(3, 1513)
        Me.LstProductgroup.Name = "LstProductgroup"
        Me.LstProductgroup.Size = New System.Drawing.Size(389, 94)
        Me.LstProductgroup.StrictItemSelect = False
        Me.LstProductgroup.TabIndex = 8
        '
        'lstTaxClass
        '
        Me.lstTaxClass.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.lstTaxClass, 2)
        Me.lstTaxClass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTaxClass.FocusBackColor = System.Drawing.Color.White
        Me.lstTaxClass.FocusForeColor = System.Drawing.Color.Black
        Me.lstTaxClass.FormattingEnabled = True
        Me.lstTaxClass.Location = New System.Drawing.Point(3, 2033)
        Me.lstTaxClass.Name = "lstTaxClass"
        Me.lstTaxClass.Size = New System.Drawing.Size(389, 94)
        Me.lstTaxClass.StrictItemSelect = False
        Me.lstTaxClass.TabIndex = 16
        '
        'LstGstType
        '
        Me.LstGstType.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstGstType, 2)
        Me.LstGstType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstGstType.FocusBackColor = System.Drawing.Color.White
        Me.LstGstType.FocusForeColor = System.Drawing.Color.Black
        Me.LstGstType.FormattingEnabled = True
        Me.LstGstType.Location = New System.Drawing.Point(3, 1903)
        Me.LstGstType.Name = "LstGstType"
        Me.LstGstType.Size = New System.Drawing.Size(389, 94)
        Me.LstGstType.StrictItemSelect = False
        Me.LstGstType.TabIndex = 18
        '
        'ChkTaxClass
        '
        Me.ChkTaxClass.AutoSize = True
        Me.ChkTaxClass.Location = New System.Drawing.Point(3, 2003)
        Me.ChkTaxClass.Name = "ChkTaxClass"
        Me.ChkTaxClass.Size = New System.Drawing.Size(76, 21)
        Me.ChkTaxClass.TabIndex = 13
        Me.ChkTaxClass.Text = "TaxClass"
        Me.ChkTaxClass.UseVisualStyleBackColor = True
        '
        'ChkProductType
        '
        Me.ChkProductType.AutoSize = True
        Me.ChkProductType.Location = New System.Drawing.Point(3, 1613)
        Me.ChkProductType.Name = "ChkProductType"
        Me.ChkProductType.Size = New System.Drawing.Size(103, 21)
        Me.ChkProductType.TabIndex = 13
        Me.ChkProductType.Text = "Product Type"
        Me.ChkProductType.UseVisualStyleBackColor = True
        '
        'ChkGstType
        '
        Me.ChkGstType.AutoSize = True
        Me.ChkGstType.Location = New System.Drawing.Point(3, 1873)
        Me.ChkGstType.Name = "ChkGstType"
        Me.ChkGstType.Size = New System.Drawing.Size(81, 21)
        Me.ChkGstType.TabIndex = 17
        Me.ChkGstType.Text = "GST Type"
        Me.ChkGstType.UseVisualStyleBackColor = True
        '
        'LstManufacturer
        '
        Me.LstManufacturer.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstManufacturer, 2)
        Me.LstManufacturer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstManufacturer.FocusBackColor = System.Drawing.Color.White
        Me.LstManufacturer.FocusForeColor = System.Drawing.Color.Black
        Me.LstManufacturer.FormattingEnabled = True
        Me.LstManufacturer.Location = New System.Drawing.Point(3, 1383)
        Me.LstManufacturer.Name = "LstManufacturer"
        Me.LstManufacturer.Size = New System.Drawing.Size(389, 94)
        Me.LstManufacturer.StrictItemSelect = False
        Me.LstManufacturer.TabIndex = 7
        '
        'LstCategory
        '
        Me.LstCategory.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstCategory, 2)
        Me.LstCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstCategory.FocusBackColor = System.Drawing.Color.White
        Me.LstCategory.FocusForeColor = System.Drawing.Color.Black
        Me.LstCategory.FormattingEnabled = True
        Me.LstCategory.Location = New System.Drawing.Point(3, 1253)
        Me.LstCategory.Name = "LstCategory"
        Me.LstCategory.Size = New System.Drawing.Size(389, 94)
        Me.LstCategory.StrictItemSelect = False
        Me.LstCategory.TabIndex = 6
        '
        'LstTaxMode
        '
        Me.LstTaxMode.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstTaxMode, 2)
        Me.LstTaxMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstTaxMode.FocusBackColor = System.Drawing.Color.White
        Me.LstTaxMode.FocusForeColor = System.Drawing.Color.Black
        Me.LstTaxMode.FormattingEnabled = True
        Me.LstTaxMode.Location = New System.Drawing.Point(3, 1773)
        Me.LstTaxMode.Name = "LstTaxMode"
        Me.LstTaxMode.Size = New System.Drawing.Size(389, 94)
        Me.LstTaxMode.StrictItemSelect = False
        Me.LstTaxMode.TabIndex = 2
        '
        'ChkProductGroup
        '
        Me.ChkProductGroup.AutoSize = True
        Me.ChkProductGroup.Location = New System.Drawing.Point(3, 1483)
        Me.ChkProductGroup.Name = "ChkProductGroup"
        Me.ChkProductGroup.Size = New System.Drawing.Size(113, 21)
        Me.ChkProductGroup.TabIndex = 12
        Me.ChkProductGroup.Text = "Product Group"
        Me.ChkProductGroup.UseVisualStyleBackColor = True
        '
        'txtItem
        '
        Me.tlpFilters.SetColumnSpan(Me.txtItem, 2)
        Me.txtItem.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.CharString
        Me.txtItem.DecimalPlaces = 0
        Me.txtItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItem.FocusBackColor = System.Drawing.Color.White
        Me.txtItem.FocusForeColor = System.Drawing.Color.Black
        Me.txtItem.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtItem.ForeColor = System.Drawing.Color.Silver
        Me.txtItem.InlineText = ""
        Me.txtItem.IsNegativeAllowed = False
        Me.txtItem.Location = New System.Drawing.Point(3, 1193)
        Me.txtItem.MaxLines = 0R
        Me.txtItem.MaxValue = 0R
        Me.txtItem.MinValue = 0R
        Me.txtItem.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtItem.Name = "txtItem"
        Me.txtItem.ShowSearchButton = False
        Me.txtItem.Size = New System.Drawing.Size(389, 25)
        Me.txtItem.SuppressNavigation = False
        Me.txtItem.TabIndex = 1
        Me.txtItem.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'ChkTaxmode
        '
        Me.ChkTaxmode.AutoSize = True
        Me.ChkTaxmode.Location = New System.Drawing.Point(3, 1743)
        Me.ChkTaxmode.Name = "ChkTaxmode"
        Me.ChkTaxmode.Size = New System.Drawing.Size(85, 21)
        Me.ChkTaxmode.TabIndex = 14
        Me.ChkTaxmode.Text = "Tax Mode"
        Me.ChkTaxmode.UseVisualStyleBackColor = True
        '
        'lblItem
        '
        Me.lblItem.AutoSize = True
        Me.lblItem.DisableRightButtonSwap = False
        Me.lblItem.Location = New System.Drawing.Point(3, 1160)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.SecondaryText = Nothing
        Me.lblItem.Size = New System.Drawing.Size(148, 17)
        Me.lblItem.TabIndex = 0
        Me.lblItem.Text = "Select Item [Press Enter]"
        '
        'Chkmanufacturer
        '
        Me.Chkmanufacturer.AutoSize = True
        Me.Chkmanufacturer.Location = New System.Drawing.Point(3, 1353)
        Me.Chkmanufacturer.Name = "Chkmanufacturer"
        Me.Chkmanufacturer.Size = New System.Drawing.Size(105, 21)
        Me.Chkmanufacturer.TabIndex = 11
        Me.Chkmanufacturer.Text = "Manufacturer"
        Me.Chkmanufacturer.UseVisualStyleBackColor = True
        '
        'LstUser
        '
        Me.LstUser.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstUser, 2)
        Me.LstUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstUser.FocusBackColor = System.Drawing.Color.White
        Me.LstUser.FocusForeColor = System.Drawing.Color.Black
        Me.LstUser.FormattingEnabled = True
        Me.LstUser.Location = New System.Drawing.Point(3, 1063)
        Me.LstUser.Name = "LstUser"
        Me.LstUser.Size = New System.Drawing.Size(389, 94)
        Me.LstUser.StrictItemSelect = False
        Me.LstUser.TabIndex = 13
        '
        'LstSalesStaff
        '
        Me.LstSalesStaff.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstSalesStaff, 2)
        Me.LstSalesStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstSalesStaff.FocusBackColor = System.Drawing.Color.White
        Me.LstSalesStaff.FocusForeColor = System.Drawing.Color.Black
        Me.LstSalesStaff.FormattingEnabled = True
        Me.LstSalesStaff.Location = New System.Drawing.Point(3, 673)
        Me.LstSalesStaff.Name = "LstSalesStaff"
        Me.LstSalesStaff.Size = New System.Drawing.Size(389, 94)
        Me.LstSalesStaff.StrictItemSelect = False
        Me.LstSalesStaff.TabIndex = 12
        '
        'ChkCategory
        '
        Me.ChkCategory.AutoSize = True
        Me.ChkCategory.Location = New System.Drawing.Point(3, 1223)
        Me.ChkCategory.Name = "ChkCategory"
        Me.ChkCategory.Size = New System.Drawing.Size(80, 21)
        Me.ChkCategory.TabIndex = 10
        Me.ChkCategory.Text = "Category"
        Me.ChkCategory.UseVisualStyleBackColor = True
        '
        'ChkUser
        '
        Me.ChkUser.AutoSize = True
        Me.ChkUser.Location = New System.Drawing.Point(3, 1033)
        Me.ChkUser.Name = "ChkUser"
        Me.ChkUser.Size = New System.Drawing.Size(54, 21)
        Me.ChkUser.TabIndex = 18
        Me.ChkUser.Text = "User"
        Me.ChkUser.UseVisualStyleBackColor = True
        '
        'LstBillType
        '
        Me.LstBillType.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstBillType, 2)
        Me.LstBillType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstBillType.FocusBackColor = System.Drawing.Color.White
        Me.LstBillType.FocusForeColor = System.Drawing.Color.Black
        Me.LstBillType.FormattingEnabled = True
        Me.LstBillType.Location = New System.Drawing.Point(3, 933)
        Me.LstBillType.Name = "LstBillType"
        Me.LstBillType.Size = New System.Drawing.Size(389, 94)
        Me.LstBillType.StrictItemSelect = False
        Me.LstBillType.TabIndex = 4
        '
        'LstMOP
        '
        Me.LstMOP.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstMOP, 2)
        Me.LstMOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstMOP.FocusBackColor = System.Drawing.Color.White
        Me.LstMOP.FocusForeColor = System.Drawing.Color.Black
        Me.LstMOP.FormattingEnabled = True
        Me.LstMOP.Location = New System.Drawing.Point(3, 413)
        Me.LstMOP.Name = "LstMOP"
        Me.LstMOP.Size = New System.Drawing.Size(389, 94)
        Me.LstMOP.StrictItemSelect = False
        Me.LstMOP.TabIndex = 10
        '
        'chkBillType
        '
        Me.chkBillType.AutoSize = True
        Me.chkBillType.Location = New System.Drawing.Point(3, 903)
        Me.chkBillType.Name = "chkBillType"
        Me.chkBillType.Size = New System.Drawing.Size(74, 21)
        Me.chkBillType.TabIndex = 15
        Me.chkBillType.Text = "Bill Type"
        Me.chkBillType.UseVisualStyleBackColor = True
        '
        'txtParty
        '
        Me.tlpFilters.SetColumnSpan(Me.txtParty, 2)
        Me.txtParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtParty.Location = New System.Drawing.Point(3, 33)
        Me.txtParty.MaxLength = 120
        Me.txtParty.Name = "txtParty"
        Me.txtParty.Size = New System.Drawing.Size(389, 25)
        Me.txtParty.TabIndex = 19
        '
        'chkAccountGroup
        '
        Me.chkAccountGroup.AutoSize = True
        Me.chkAccountGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chkAccountGroup.Location = New System.Drawing.Point(3, 256)
        Me.chkAccountGroup.Name = "chkAccountGroup"
        Me.chkAccountGroup.Size = New System.Drawing.Size(191, 21)
        Me.chkAccountGroup.TabIndex = 2
        Me.chkAccountGroup.Text = "Account Group"
        Me.chkAccountGroup.UseVisualStyleBackColor = True
        '
        'lstPriceList
        '
        Me.lstPriceList.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.lstPriceList, 2)
        Me.lstPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPriceList.FocusBackColor = System.Drawing.Color.White
        Me.lstPriceList.FocusForeColor = System.Drawing.Color.Black
        Me.lstPriceList.FormattingEnabled = True
        Me.lstPriceList.Location = New System.Drawing.Point(3, 803)
        Me.lstPriceList.Name = "lstPriceList"
        Me.lstPriceList.Size = New System.Drawing.Size(389, 94)
        Me.lstPriceList.StrictItemSelect = False
        Me.lstPriceList.TabIndex = 20
        '
        'LstAgent
        '
        Me.LstAgent.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstAgent, 2)
        Me.LstAgent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstAgent.FocusBackColor = System.Drawing.Color.White
        Me.LstAgent.FocusForeColor = System.Drawing.Color.Black
        Me.LstAgent.FormattingEnabled = True
        Me.LstAgent.Location = New System.Drawing.Point(3, 543)
        Me.LstAgent.Name = "LstAgent"
        Me.LstAgent.Size = New System.Drawing.Size(389, 94)
        Me.LstAgent.StrictItemSelect = False
        Me.LstAgent.TabIndex = 5
        '
        'chkPricelist
        '
        Me.chkPricelist.AutoSize = True
        Me.chkPricelist.Location = New System.Drawing.Point(3, 773)
        Me.chkPricelist.Name = "chkPricelist"
        Me.chkPricelist.Size = New System.Drawing.Size(78, 21)
        Me.chkPricelist.TabIndex = 21
        Me.chkPricelist.Text = "Price List"
        Me.chkPricelist.UseVisualStyleBackColor = True
        '
        'ChkSalesStaff
        '
        Me.ChkSalesStaff.AutoSize = True
        Me.ChkSalesStaff.Location = New System.Drawing.Point(3, 643)
        Me.ChkSalesStaff.Name = "ChkSalesStaff"
        Me.ChkSalesStaff.Size = New System.Drawing.Size(87, 21)
        Me.ChkSalesStaff.TabIndex = 17
        Me.ChkSalesStaff.Text = "Sales Staff"
        Me.ChkSalesStaff.UseVisualStyleBackColor = True
        '
        'lblParty
        '
        Me.lblParty.AutoSize = True
        Me.lblParty.DisableRightButtonSwap = False
        Me.lblParty.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblParty.Location = New System.Drawing.Point(3, 13)
        Me.lblParty.Name = "lblParty"
        Me.lblParty.SecondaryText = Nothing
        Me.lblParty.Size = New System.Drawing.Size(191, 17)
        Me.lblParty.TabIndex = 0
        Me.lblParty.Text = "Select Party [F12]"
        '
        'ChkArea
        '
        Me.ChkArea.AutoSize = True
        Me.ChkArea.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ChkArea.Location = New System.Drawing.Point(3, 126)
        Me.ChkArea.Name = "ChkArea"
        Me.ChkArea.Size = New System.Drawing.Size(191, 21)
        Me.ChkArea.TabIndex = 3
        Me.ChkArea.Text = "Area"
        Me.ChkArea.UseVisualStyleBackColor = True
        '
        'ChkAgent
        '
        Me.ChkAgent.AutoSize = True
        Me.ChkAgent.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ChkAgent.Location = New System.Drawing.Point(3, 516)
        Me.ChkAgent.Name = "ChkAgent"
        Me.ChkAgent.Size = New System.Drawing.Size(191, 21)
        Me.ChkAgent.TabIndex = 16
        Me.ChkAgent.Text = "Agent"
        Me.ChkAgent.UseVisualStyleBackColor = True
        '
        'lblLedger
        '
        Me.lblLedger.AutoSize = True
        Me.lblLedger.DisableRightButtonSwap = False
        Me.lblLedger.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLedger.Location = New System.Drawing.Point(3, 73)
        Me.lblLedger.Name = "lblLedger"
        Me.lblLedger.SecondaryText = Nothing
        Me.lblLedger.Size = New System.Drawing.Size(191, 17)
        Me.lblLedger.TabIndex = 5
        Me.lblLedger.Text = "Ledger"
        '
        'ChkMOP
        '
        Me.ChkMOP.AutoSize = True
        Me.ChkMOP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ChkMOP.Location = New System.Drawing.Point(3, 386)
        Me.ChkMOP.Name = "ChkMOP"
        Me.ChkMOP.Size = New System.Drawing.Size(191, 21)
        Me.ChkMOP.TabIndex = 14
        Me.ChkMOP.Text = "Mode Of Payment"
        Me.ChkMOP.UseVisualStyleBackColor = True
        '
        'cmbLedger
        '
        Me.cmbLedger.AllowDrop = True
        Me.cmbLedger.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbLedger.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tlpFilters.SetColumnSpan(Me.cmbLedger, 2)
        Me.cmbLedger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbLedger.FocusBackColor = System.Drawing.Color.White
        Me.cmbLedger.FocusForeColor = System.Drawing.Color.Black
        Me.cmbLedger.FormattingEnabled = True
        Me.cmbLedger.Location = New System.Drawing.Point(3, 93)
        Me.cmbLedger.Name = "cmbLedger"
        Me.cmbLedger.Size = New System.Drawing.Size(389, 25)
        Me.cmbLedger.StrictItemSelect = False
        Me.cmbLedger.SuppressNavigation = False
        Me.cmbLedger.TabIndex = 6
        '
        'LstArea
        '
        Me.LstArea.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstArea, 2)
        Me.LstArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstArea.FocusBackColor = System.Drawing.Color.White
        Me.LstArea.FocusForeColor = System.Drawing.Color.Black
        Me.LstArea.FormattingEnabled = True
        Me.LstArea.Location = New System.Drawing.Point(3, 153)
        Me.LstArea.Name = "LstArea"
        Me.LstArea.Size = New System.Drawing.Size(389, 94)
        Me.LstArea.StrictItemSelect = False
        Me.LstArea.TabIndex = 4
        '
        'LstAccountGroup
        '
        Me.LstAccountGroup.CheckOnClick = True
        Me.tlpFilters.SetColumnSpan(Me.LstAccountGroup, 2)
        Me.LstAccountGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstAccountGroup.FocusBackColor = System.Drawing.Color.White
        Me.LstAccountGroup.FocusForeColor = System.Drawing.Color.Black
        Me.LstAccountGroup.FormattingEnabled = True
        Me.LstAccountGroup.Location = New System.Drawing.Point(3, 283)
        Me.LstAccountGroup.Name = "LstAccountGroup"
        Me.LstAccountGroup.Size = New System.Drawing.Size(389, 94)
        Me.LstAccountGroup.StrictItemSelect = False
        Me.LstAccountGroup.TabIndex = 1
        '
        'chkOrderstatus
        '
        Me.chkOrderstatus.AutoSize = True
        Me.chkOrderstatus.Location = New System.Drawing.Point(3, 2515)
        Me.chkOrderstatus.Name = "chkOrderstatus"
        Me.chkOrderstatus.Size = New System.Drawing.Size(101, 21)
        Me.chkOrderstatus.TabIndex = 22
        Me.chkOrderstatus.Text = "Order Status"
        Me.chkOrderstatus.UseVisualStyleBackColor = True
        '
        'lblcaption
        '
        Me.lblcaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblcaption.DisableRightButtonSwap = False
        Me.lblcaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcaption.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaption.ForeColor = System.Drawing.Color.White
        Me.lblcaption.Location = New System.Drawing.Point(3, 523)
        Me.lblcaption.Name = "lblcaption"
        Me.lblcaption.SecondaryText = Nothing
        Me.lblcaption.Size = New System.Drawing.Size(210, 38)
        Me.lblcaption.TabIndex = 8
        Me.lblcaption.Text = "Report Name"
        Me.lblcaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS5
        '
        Me.TableLayoutPanelDCS5.ColumnCount = 5
        Me.tlpmain.SetColumnSpan(Me.TableLayoutPanelDCS5, 2)
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.70513!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.58974!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.48077!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnAdvanced, 2, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnClose, 4, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnShow, 3, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS3, 0, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.cboReportType, 1, 0)
        Me.TableLayoutPanelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS5.Location = New System.Drawing.Point(442, 526)
        Me.TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        Me.TableLayoutPanelDCS5.RowCount = 1
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS5.Size = New System.Drawing.Size(401, 32)
        Me.TableLayoutPanelDCS5.TabIndex = 9
        '
        'btnAdvanced
        '
        Me.btnAdvanced.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdvanced.FlatAppearance.BorderSize = 0
        Me.btnAdvanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdvanced.Image = My.Resources.Resources.setting3030
        Me.btnAdvanced.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdvanced.Location = New System.Drawing.Point(140, 4)
        Me.btnAdvanced.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAdvanced.Name = "btnAdvanced"
        Me.btnAdvanced.Size = New System.Drawing.Size(96, 24)
        Me.btnAdvanced.TabIndex = 7
        Me.btnAdvanced.Text = "Advanced"
        Me.btnAdvanced.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close_NW
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(322, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 24)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnShow
        '
        Me.btnShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShow.FlatAppearance.BorderSize = 0
        Me.btnShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShow.Image = CType(resources.GetObject("btnShow.Image"), System.Drawing.Image)
        Me.btnShow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShow.Location = New System.Drawing.Point(242, 4)
        Me.btnShow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(74, 24)
        Me.btnShow.TabIndex = 3
        Me.btnShow.Text = "Show"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(57, 32)
        Me.LabelDCS3.TabIndex = 5
        Me.LabelDCS3.Text = "Report Type"
        Me.LabelDCS3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboReportType
        '
        Me.cboReportType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportType.FocusBackColor = System.Drawing.Color.White
        Me.cboReportType.FocusForeColor = System.Drawing.Color.Black
        Me.cboReportType.FormattingEnabled = True
        Me.cboReportType.Items.AddRange(New Object() {"Grid", "PlainPaper", "CSV"})
        Me.cboReportType.Location = New System.Drawing.Point(66, 3)
        Me.cboReportType.Name = "cboReportType"
        Me.cboReportType.Size = New System.Drawing.Size(68, 25)
        Me.cboReportType.StrictItemSelect = False
        Me.cboReportType.SuppressNavigation = False
        Me.cboReportType.TabIndex = 6
        '
        'TableLayoutPanelDCS6
        '
        Me.TableLayoutPanelDCS6.ColumnCount = 1
        Me.TableLayoutPanelDCS6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS6.Controls.Add(Me.dgvFields, 0, 0)
        Me.TableLayoutPanelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS6.Location = New System.Drawing.Point(849, 37)
        Me.TableLayoutPanelDCS6.Name = "TableLayoutPanelDCS6"
        Me.TableLayoutPanelDCS6.RowCount = 2
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 74.7412!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.2588!))
        Me.TableLayoutPanelDCS6.Size = New System.Drawing.Size(1, 483)
        Me.TableLayoutPanelDCS6.TabIndex = 20
        '
        'dgvFields
        '
        Me.dgvFields.AllowUserToAddRows = False
        Me.dgvFields.AllowUserToDeleteRows = False
        Me.dgvFields.AllowUserToResizeColumns = False
        Me.dgvFields.AllowUserToResizeRows = False
        Me.dgvFields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.View, Me.FieldName, Me.FieldNameAlias, Me.FieldWidth})
        Me.dgvFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFields.Location = New System.Drawing.Point(3, 3)
        Me.dgvFields.Name = "dgvFields"
        Me.dgvFields.RowHeadersVisible = False
        Me.TableLayoutPanelDCS6.SetRowSpan(Me.dgvFields, 2)
        Me.dgvFields.Size = New System.Drawing.Size(1, 477)
        Me.dgvFields.TabIndex = 8
        '
        'View
        '
        Me.View.HeaderText = "View"
        Me.View.Name = "View"
        Me.View.Width = 50
        '
        'FieldName
        '
        Me.FieldName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FieldName.HeaderText = "FieldName"
        Me.FieldName.Name = "FieldName"
        Me.FieldName.ReadOnly = True
        '
        'FieldNameAlias
        '
        Me.FieldNameAlias.HeaderText = "FieldNameAlias"
        Me.FieldNameAlias.Name = "FieldNameAlias"
        Me.FieldNameAlias.ReadOnly = True
        Me.FieldNameAlias.Visible = False
        '
        'FieldWidth
        '
        Me.FieldWidth.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FieldWidth.HeaderText = "FieldWidth"
        Me.FieldWidth.Name = "FieldWidth"
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 1
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnStock, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnSales, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnSalesRet, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnPurchase, 0, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnPurchasereturn, 0, 4)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnDeliveryNote, 0, 5)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnreceiptNote, 0, 6)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnSaleOrder, 0, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnPurchaseOrder, 0, 8)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnTransfer, 0, 13)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnAccounts, 0, 9)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnAnalysis, 0, 10)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnRepacking, 0, 11)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnPhysicalStock, 0, 12)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(849, 3)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 14
        Me.tlpmain.SetRowSpan(Me.TableLayoutPanelDCS4, 2)
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(144, 517)
        Me.TableLayoutPanelDCS4.TabIndex = 6
        '
        'btnStock
        '
        Me.btnStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnStock.FlatAppearance.BorderSize = 0
        Me.btnStock.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnStock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStock.Image = My.Resources.Resources.stock1
        Me.btnStock.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStock.Location = New System.Drawing.Point(0, 0)
        Me.btnStock.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStock.Name = "btnStock"
        Me.btnStock.Size = New System.Drawing.Size(144, 36)
        Me.btnStock.TabIndex = 0
        Me.btnStock.Text = "Stock"
        Me.btnStock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStock.UseVisualStyleBackColor = True
        '
        'btnSales
        '
        Me.btnSales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSales.FlatAppearance.BorderSize = 0
        Me.btnSales.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSales.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSales.Image = My.Resources.Resources.sale1
        Me.btnSales.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSales.Location = New System.Drawing.Point(0, 36)
        Me.btnSales.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSales.Name = "btnSales"
        Me.btnSales.Size = New System.Drawing.Size(144, 36)
        Me.btnSales.TabIndex = 10
        Me.btnSales.Text = "Sales"
        Me.btnSales.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSales.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSales.UseVisualStyleBackColor = True
        '
        'btnSalesRet
        '
        Me.btnSalesRet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSalesRet.FlatAppearance.BorderSize = 0
        Me.btnSalesRet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSalesRet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalesRet.Image = My.Resources.Resources.sale_return1
        Me.btnSalesRet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalesRet.Location = New System.Drawing.Point(0, 72)
        Me.btnSalesRet.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSalesRet.Name = "btnSalesRet"
        Me.btnSalesRet.Size = New System.Drawing.Size(144, 36)
        Me.btnSalesRet.TabIndex = 1
        Me.btnSalesRet.Text = "Sales Return"
        Me.btnSalesRet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalesRet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalesRet.UseVisualStyleBackColor = True
        '
        'btnPurchase
        '
        Me.btnPurchase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPurchase.FlatAppearance.BorderSize = 0
        Me.btnPurchase.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPurchase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPurchase.Image = My.Resources.Resources.Purchase1
        Me.btnPurchase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPurchase.Location = New System.Drawing.Point(0, 108)
        Me.btnPurchase.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Size = New System.Drawing.Size(144, 36)
        Me.btnPurchase.TabIndex = 3
        Me.btnPurchase.Text = "Purchase"
        Me.btnPurchase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPurchase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPurchase.UseVisualStyleBackColor = True
        '
        'btnPurchasereturn
        '
        Me.btnPurchasereturn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPurchasereturn.FlatAppearance.BorderSize = 0
        Me.btnPurchasereturn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPurchasereturn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPurchasereturn.Image = My.Resources.Resources.Purchase_return1
        Me.btnPurchasereturn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPurchasereturn.Location = New System.Drawing.Point(0, 144)
        Me.btnPurchasereturn.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPurchasereturn.Name = "btnPurchasereturn"
        Me.btnPurchasereturn.Size = New System.Drawing.Size(144, 36)
        Me.btnPurchasereturn.TabIndex = 4
        Me.btnPurchasereturn.Text = "Purch Return"
        Me.btnPurchasereturn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPurchasereturn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPurchasereturn.UseVisualStyleBackColor = True
        '
        'btnDeliveryNote
        '
        Me.btnDeliveryNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDeliveryNote.FlatAppearance.BorderSize = 0
        Me.btnDeliveryNote.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDeliveryNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeliveryNote.Image = My.Resources.Resources.delivary_note
        Me.btnDeliveryNote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeliveryNote.Location = New System.Drawing.Point(0, 180)
        Me.btnDeliveryNote.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDeliveryNote.Name = "btnDeliveryNote"
        Me.btnDeliveryNote.Size = New System.Drawing.Size(144, 36)
        Me.btnDeliveryNote.TabIndex = 5
        Me.btnDeliveryNote.Text = "Delivery Note"
        Me.btnDeliveryNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeliveryNote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDeliveryNote.UseVisualStyleBackColor = True
        '
        'btnreceiptNote
        '
        Me.btnreceiptNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnreceiptNote.FlatAppearance.BorderSize = 0
        Me.btnreceiptNote.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnreceiptNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnreceiptNote.Image = My.Resources.Resources.reciept_note
        Me.btnreceiptNote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnreceiptNote.Location = New System.Drawing.Point(0, 216)
        Me.btnreceiptNote.Margin = New System.Windows.Forms.Padding(0)
        Me.btnreceiptNote.Name = "btnreceiptNote"
        Me.btnreceiptNote.Size = New System.Drawing.Size(144, 36)
        Me.btnreceiptNote.TabIndex = 6
        Me.btnreceiptNote.Text = "Receipt Note"
        Me.btnreceiptNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnreceiptNote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnreceiptNote.UseVisualStyleBackColor = True
        '
        'btnSaleOrder
        '
        Me.btnSaleOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSaleOrder.FlatAppearance.BorderSize = 0
        Me.btnSaleOrder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSaleOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaleOrder.Image = My.Resources.Resources.Sales_Order1
        Me.btnSaleOrder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaleOrder.Location = New System.Drawing.Point(0, 252)
        Me.btnSaleOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSaleOrder.Name = "btnSaleOrder"
        Me.btnSaleOrder.Size = New System.Drawing.Size(144, 36)
        Me.btnSaleOrder.TabIndex = 7
        Me.btnSaleOrder.Text = "SaleOrder"
        Me.btnSaleOrder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaleOrder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaleOrder.UseVisualStyleBackColor = True
        '
        'btnPurchaseOrder
        '
        Me.btnPurchaseOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPurchaseOrder.FlatAppearance.BorderSize = 0
        Me.btnPurchaseOrder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPurchaseOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPurchaseOrder.Image = My.Resources.Resources.Purchase_Order1
        Me.btnPurchaseOrder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPurchaseOrder.Location = New System.Drawing.Point(0, 288)
        Me.btnPurchaseOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPurchaseOrder.Name = "btnPurchaseOrder"
        Me.btnPurchaseOrder.Size = New System.Drawing.Size(144, 36)
        Me.btnPurchaseOrder.TabIndex = 8
        Me.btnPurchaseOrder.Text = "PurchaseOrder"
        Me.btnPurchaseOrder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPurchaseOrder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPurchaseOrder.UseVisualStyleBackColor = True
        '
        'btnTransfer
        '
        Me.btnTransfer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTransfer.FlatAppearance.BorderSize = 0
        Me.btnTransfer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTransfer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTransfer.Image = My.Resources.Resources.stock_transfer
        Me.btnTransfer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTransfer.Location = New System.Drawing.Point(0, 468)
        Me.btnTransfer.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.Size = New System.Drawing.Size(144, 49)
        Me.btnTransfer.TabIndex = 14
        Me.btnTransfer.Text = "Stock Transfer"
        Me.btnTransfer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTransfer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTransfer.UseVisualStyleBackColor = True
        '
        'btnAccounts
        '
        Me.btnAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAccounts.FlatAppearance.BorderSize = 0
        Me.btnAccounts.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAccounts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAccounts.Image = My.Resources.Resources.accounts1
        Me.btnAccounts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAccounts.Location = New System.Drawing.Point(0, 324)
        Me.btnAccounts.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAccounts.Name = "btnAccounts"
        Me.btnAccounts.Size = New System.Drawing.Size(144, 36)
        Me.btnAccounts.TabIndex = 9
        Me.btnAccounts.Text = "Accounts"
        Me.btnAccounts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAccounts.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAccounts.UseVisualStyleBackColor = True
        '
        'btnAnalysis
        '
        Me.btnAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAnalysis.FlatAppearance.BorderSize = 0
        Me.btnAnalysis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnalysis.Image = My.Resources.Resources.analysis2
        Me.btnAnalysis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnalysis.Location = New System.Drawing.Point(0, 360)
        Me.btnAnalysis.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAnalysis.Name = "btnAnalysis"
        Me.btnAnalysis.Size = New System.Drawing.Size(144, 36)
        Me.btnAnalysis.TabIndex = 11
        Me.btnAnalysis.Text = "Analysis"
        Me.btnAnalysis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnalysis.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAnalysis.UseVisualStyleBackColor = True
        '
        'btnRepacking
        '
        Me.btnRepacking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRepacking.FlatAppearance.BorderSize = 0
        Me.btnRepacking.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRepacking.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRepacking.Image = My.Resources.Resources.repacking1
        Me.btnRepacking.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRepacking.Location = New System.Drawing.Point(0, 396)
        Me.btnRepacking.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRepacking.Name = "btnRepacking"
        Me.btnRepacking.Size = New System.Drawing.Size(144, 36)
        Me.btnRepacking.TabIndex = 12
        Me.btnRepacking.Text = "Repacking"
        Me.btnRepacking.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRepacking.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRepacking.UseVisualStyleBackColor = True
        '
        'btnPhysicalStock
        '
        Me.btnPhysicalStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPhysicalStock.FlatAppearance.BorderSize = 0
        Me.btnPhysicalStock.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPhysicalStock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPhysicalStock.Image = My.Resources.Resources.physical_stock1
        Me.btnPhysicalStock.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPhysicalStock.Location = New System.Drawing.Point(0, 432)
        Me.btnPhysicalStock.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPhysicalStock.Name = "btnPhysicalStock"
        Me.btnPhysicalStock.Size = New System.Drawing.Size(144, 36)
        Me.btnPhysicalStock.TabIndex = 13
        Me.btnPhysicalStock.Text = "Physical Stock"
        Me.btnPhysicalStock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPhysicalStock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPhysicalStock.UseVisualStyleBackColor = True
        '
        'ChkVoucherType
        '
        Me.ChkVoucherType.AutoSize = True
        Me.ChkVoucherType.Location = New System.Drawing.Point(219, 3)
        Me.ChkVoucherType.Name = "ChkVoucherType"
        Me.ChkVoucherType.Size = New System.Drawing.Size(101, 21)
        Me.ChkVoucherType.TabIndex = 2
        Me.ChkVoucherType.Text = "VoucherType"
        Me.ChkVoucherType.UseVisualStyleBackColor = True
        '
        'LstVchType
        '
        Me.LstVchType.CheckOnClick = True
        Me.LstVchType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstVchType.FocusBackColor = System.Drawing.Color.White
        Me.LstVchType.FocusForeColor = System.Drawing.Color.Black
        Me.LstVchType.FormattingEnabled = True
        Me.LstVchType.Location = New System.Drawing.Point(219, 37)
        Me.LstVchType.Name = "LstVchType"
        Me.LstVchType.Size = New System.Drawing.Size(217, 483)
        Me.LstVchType.StrictItemSelect = False
        Me.LstVchType.TabIndex = 1
        '
        'panelsearch
        '
        Me.panelsearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelsearch.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.panelsearch.Location = New System.Drawing.Point(154, 184)
        Me.panelsearch.Name = "panelsearch"
        Me.panelsearch.Size = New System.Drawing.Size(591, 306)
        Me.panelsearch.TabIndex = 3
        Me.panelsearch.Visible = False
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanelDCS2.ColumnCount = 6
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 137.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 720.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.dgvSubMenu, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnBatchCreate, 5, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnItemEdit, 3, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnNew, 2, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnView, 4, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblSelected, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cboSearchType, 0, 0)
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(2, -3)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 3
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.09524!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 86.90476!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(587, 302)
        Me.TableLayoutPanelDCS2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.Label3, 6)
        Me.Label3.DisableRightButtonSwap = False
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(6, 278)
        Me.Label3.Name = "Label3"
        Me.Label3.SecondaryText = Nothing
        Me.Label3.Size = New System.Drawing.Size(575, 21)
        Me.Label3.TabIndex = 11
        Me.Label3.Tag = "New(F3) Edit(F4), Toggle  Search (Insert)"
        Me.Label3.Text = "New(F3) Edit(F4), Toggle  Search (Insert)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvSubMenu
        '
        Me.dgvSubMenu.AllowUserToAddRows = False
        Me.dgvSubMenu.AllowUserToDeleteRows = False
        Me.dgvSubMenu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSubMenu.BackgroundColor = System.Drawing.Color.Cornsilk
        Me.dgvSubMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.dgvSubMenu, 6)
        Me.dgvSubMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubMenu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSubMenu.Location = New System.Drawing.Point(6, 44)
        Me.dgvSubMenu.Name = "dgvSubMenu"
        Me.dgvSubMenu.Size = New System.Drawing.Size(575, 228)
        Me.dgvSubMenu.TabIndex = 0
        '
        'btnBatchCreate
        '
        Me.btnBatchCreate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBatchCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatchCreate.Image = My.Resources.Resources.new_30_x30
        Me.btnBatchCreate.Location = New System.Drawing.Point(-133, 7)
        Me.btnBatchCreate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBatchCreate.Name = "btnBatchCreate"
        Me.btnBatchCreate.Size = New System.Drawing.Size(714, 27)
        Me.btnBatchCreate.TabIndex = 7
        Me.btnBatchCreate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBatchCreate.UseVisualStyleBackColor = True
        '
        'btnItemEdit
        '
        Me.btnItemEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItemEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemEdit.Image = My.Resources.Resources.edit_30_x30
        Me.btnItemEdit.Location = New System.Drawing.Point(-220, 6)
        Me.btnItemEdit.Name = "btnItemEdit"
        Me.btnItemEdit.Size = New System.Drawing.Size(34, 29)
        Me.btnItemEdit.TabIndex = 4
        Me.btnItemEdit.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = My.Resources.Resources.new_30_x30
        Me.btnNew.Location = New System.Drawing.Point(-268, 6)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(39, 29)
        Me.btnNew.TabIndex = 3
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnView
        '
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = My.Resources.Resources.close_NW
        Me.btnView.Location = New System.Drawing.Point(-177, 6)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(35, 29)
        Me.btnView.TabIndex = 9
        Me.btnView.UseVisualStyleBackColor = True
        '
        'lblSelected
        '
        Me.lblSelected.AutoSize = True
        Me.lblSelected.BackColor = System.Drawing.Color.DimGray
        Me.lblSelected.DisableRightButtonSwap = False
        Me.lblSelected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSelected.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelected.ForeColor = System.Drawing.Color.Snow
        Me.lblSelected.Location = New System.Drawing.Point(146, 3)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.SecondaryText = Nothing
        Me.lblSelected.Size = New System.Drawing.Size(1, 35)
        Me.lblSelected.TabIndex = 1
        Me.lblSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboSearchType
        '
        Me.cboSearchType.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchType.FocusBackColor = System.Drawing.Color.White
        Me.cboSearchType.FocusForeColor = System.Drawing.Color.Black
        Me.cboSearchType.FormattingEnabled = True
        Me.cboSearchType.Location = New System.Drawing.Point(6, 6)
        Me.cboSearchType.Name = "cboSearchType"
        Me.cboSearchType.Size = New System.Drawing.Size(131, 25)
        Me.cboSearchType.StrictItemSelect = False
        Me.cboSearchType.SuppressNavigation = False
        Me.cboSearchType.TabIndex = 10
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'frmMyreports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(996, 561)
        Me.Controls.Add(Me.tlpmain)
        Me.Controls.Add(Me.panelsearch)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMyreports"
        Me.Text = "Reporting Console"
        Me.tlpmain.ResumeLayout(False)
        Me.tlpmain.PerformLayout()
        Me.tlpFilter.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.tlpdate.ResumeLayout(False)
        Me.tlpdate.PerformLayout()
        Me.tlpFilters.ResumeLayout(False)
        Me.tlpFilters.PerformLayout()
        Me.TableLayoutPanelDCS5.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.PerformLayout()
        Me.TableLayoutPanelDCS6.ResumeLayout(False)
        CType(Me.dgvFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.panelsearch.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
