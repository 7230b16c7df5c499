Partial Class frmTaxReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlpMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.prg = New System.Windows.Forms.ProgressBar()
        Me.dgvSettings = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dtpfrom = New System.Windows.Forms.DateTimePicker()
        Me.dtpto = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LstCostCentre = New DCSCustomControls.CheckedListBoxDCS()
        Me.ChkCostCentre = New System.Windows.Forms.CheckBox()
        Me.lblVchtype = New DCSCustomControls.LabelDCS()
        Me.LstVchtype = New DCSCustomControls.CheckedListBoxDCS()
        Me.cboTableName = New DCSCustomControls.ComboBoxDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.CHKNEWWINDOW = New System.Windows.Forms.CheckBox()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.VAT = New System.Windows.Forms.TabPage()
        Me.dgvDetails = New System.Windows.Forms.DataGridView()
        Me.B2B = New System.Windows.Forms.TabPage()
        Me.dvgb2b = New System.Windows.Forms.DataGridView()
        Me.B2CL = New System.Windows.Forms.TabPage()
        Me.dvgB2CL = New System.Windows.Forms.DataGridView()
        Me.B2CS = New System.Windows.Forms.TabPage()
        Me.dvgB2CS = New System.Windows.Forms.DataGridView()
        Me.B2BUR = New System.Windows.Forms.TabPage()
        Me.dvgb2bur = New System.Windows.Forms.DataGridView()
        Me.IMPS = New System.Windows.Forms.TabPage()
        Me.dvgimps = New System.Windows.Forms.DataGridView()
        Me.IMPG = New System.Windows.Forms.TabPage()
        Me.dvgimpg = New System.Windows.Forms.DataGridView()
        Me.CDNR = New System.Windows.Forms.TabPage()
        Me.dvgCDNR = New System.Windows.Forms.DataGridView()
        Me.CDNUR = New System.Windows.Forms.TabPage()
        Me.dvgCDNUR = New System.Windows.Forms.DataGridView()
        Me.EXP = New System.Windows.Forms.TabPage()
        Me.dvgEXP = New System.Windows.Forms.DataGridView()
        Me.AT = New System.Windows.Forms.TabPage()
        Me.dvgAT = New System.Windows.Forms.DataGridView()
        Me.ATADJ = New System.Windows.Forms.TabPage()
        Me.dvgAtAdj = New System.Windows.Forms.DataGridView()
        Me.OUTWARDSUPPLY = New System.Windows.Forms.TabPage()
        Me.dvgOUTWARDSUPPLY = New System.Windows.Forms.DataGridView()
        Me.ELIGIBLEITC = New System.Windows.Forms.TabPage()
        Me.dvgeligibleITC = New System.Windows.Forms.DataGridView()
        Me.EXEMP = New System.Windows.Forms.TabPage()
        Me.dvgExemp = New System.Windows.Forms.DataGridView()
        Me.HSN = New System.Windows.Forms.TabPage()
        Me.dvgHSN = New System.Windows.Forms.DataGridView()
        Me.DOCS = New System.Windows.Forms.TabPage()
        Me.dvgDocs = New System.Windows.Forms.DataGridView()
        Me.ITCR = New System.Windows.Forms.TabPage()
        Me.dvgitcr = New System.Windows.Forms.DataGridView()
        Me.HSNSUM = New System.Windows.Forms.TabPage()
        Me.dvghsnsum = New System.Windows.Forms.DataGridView()
        Me.MASTER = New System.Windows.Forms.TabPage()
        Me.dvgMaster = New System.Windows.Forms.DataGridView()
        Me.INTERESTandLATEFEE = New System.Windows.Forms.TabPage()
        Me.dvginterestandLatefee = New System.Windows.Forms.DataGridView()
        Me.UNREGISTEREDSUPPLY = New System.Windows.Forms.TabPage()
        Me.dvgUnregisteredSupply = New System.Windows.Forms.DataGridView()
        Me.TaxSplit = New System.Windows.Forms.TabPage()
        Me.dgvTax = New System.Windows.Forms.DataGridView()
        Me.tlpMain.SuspendLayout()
        CType(Me.dgvSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.VAT.SuspendLayout()
        CType(Me.dgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.B2B.SuspendLayout()
        CType(Me.dvgb2b, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.B2CL.SuspendLayout()
        CType(Me.dvgB2CL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.B2CS.SuspendLayout()
        CType(Me.dvgB2CS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.B2BUR.SuspendLayout()
        CType(Me.dvgb2bur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IMPS.SuspendLayout()
        CType(Me.dvgimps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IMPG.SuspendLayout()
        CType(Me.dvgimpg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CDNR.SuspendLayout()
        CType(Me.dvgCDNR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CDNUR.SuspendLayout()
        CType(Me.dvgCDNUR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EXP.SuspendLayout()
        CType(Me.dvgEXP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AT.SuspendLayout()
        CType(Me.dvgAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ATADJ.SuspendLayout()
        CType(Me.dvgAtAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OUTWARDSUPPLY.SuspendLayout()
        CType(Me.dvgOUTWARDSUPPLY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ELIGIBLEITC.SuspendLayout()
        CType(Me.dvgeligibleITC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EXEMP.SuspendLayout()
        CType(Me.dvgExemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HSN.SuspendLayout()
        CType(Me.dvgHSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DOCS.SuspendLayout()
        CType(Me.dvgDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ITCR.SuspendLayout()
        CType(Me.dvgitcr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HSNSUM.SuspendLayout()
        CType(Me.dvghsnsum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MASTER.SuspendLayout()
        CType(Me.dvgMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.INTERESTandLATEFEE.SuspendLayout()
        CType(Me.dvginterestandLatefee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UNREGISTEREDSUPPLY.SuspendLayout()
        CType(Me.dvgUnregisteredSupply, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaxSplit.SuspendLayout()
        CType(Me.dgvTax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 4
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 154.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 73.24364!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.45292!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.10905!))
        Me.tlpMain.Controls.Add(Me.lblStatus, 0, 3)
        Me.tlpMain.Controls.Add(Me.prg, 1, 3)
        Me.tlpMain.Controls.Add(Me.dgvSettings, 0, 2)
        Me.tlpMain.Controls.Add(Me.dtpfrom, 2, 1)
        Me.tlpMain.Controls.Add(Me.dtpto, 3, 1)
        Me.tlpMain.Controls.Add(Me.TableLayoutPanelDCS1, 2, 2)
        Me.tlpMain.Controls.Add(Me.TableLayoutPanelDCS2, 0, 1)
        Me.tlpMain.Controls.Add(Me.lblCaption, 1, 1)
        Me.tlpMain.Controls.Add(Me.tabMain, 1, 2)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 4
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(823, 491)
        Me.tlpMain.TabIndex = 3
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(3, 471)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(138, 16)
        Me.lblStatus.TabIndex = 13
        Me.lblStatus.Text = "Bluefield Apps is working"
        '
        'prg
        '
        Me.prg.BackColor = System.Drawing.Color.LightCyan
        Me.prg.Location = New System.Drawing.Point(157, 474)
        Me.prg.Name = "prg"
        Me.prg.Size = New System.Drawing.Size(484, 13)
        Me.prg.TabIndex = 12
        Me.prg.Value = 10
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
        Me.dgvSettings.Location = New System.Drawing.Point(3, 50)
        Me.dgvSettings.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvSettings.MinimumSize = New System.Drawing.Size(12, 0)
        Me.dgvSettings.Name = "dgvSettings"
        Me.dgvSettings.ReadOnly = True
        Me.dgvSettings.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvSettings.RowHeadersVisible = False
        Me.dgvSettings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvSettings.Size = New System.Drawing.Size(148, 417)
        Me.dgvSettings.TabIndex = 7
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.MediumTurquoise
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column1.HeaderText = "TaxType"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'dtpfrom
        '
        Me.dtpfrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpfrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfrom.Location = New System.Drawing.Point(647, 12)
        Me.dtpfrom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpfrom.Name = "dtpfrom"
        Me.dtpfrom.Size = New System.Drawing.Size(84, 20)
        Me.dtpfrom.TabIndex = 2
        '
        'dtpto
        '
        Me.dtpto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpto.Location = New System.Drawing.Point(737, 12)
        Me.dtpto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpto.Name = "dtpto"
        Me.dtpto.Size = New System.Drawing.Size(83, 20)
        Me.dtpto.TabIndex = 3
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.tlpMain.SetColumnSpan(Me.TableLayoutPanelDCS1, 2)
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LstCostCentre, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.ChkCostCentre, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblVchtype, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LstVchtype, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cboTableName, 0, 0)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(647, 49)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 5
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 147.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(173, 419)
        Me.TableLayoutPanelDCS1.TabIndex = 8
        '
        'LstCostCentre
        '
        Me.LstCostCentre.CheckOnClick = True
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.LstCostCentre, 2)
        Me.LstCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.LstCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.LstCostCentre.FormattingEnabled = True
        Me.LstCostCentre.Location = New System.Drawing.Point(3, 63)
        Me.LstCostCentre.Name = "LstCostCentre"
        Me.LstCostCentre.Size = New System.Drawing.Size(167, 141)
        Me.LstCostCentre.StrictItemSelect = False
        Me.LstCostCentre.TabIndex = 1
        '
        'ChkCostCentre
        '
        Me.ChkCostCentre.AutoSize = True
        Me.ChkCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkCostCentre.Location = New System.Drawing.Point(3, 34)
        Me.ChkCostCentre.Name = "ChkCostCentre"
        Me.ChkCostCentre.Size = New System.Drawing.Size(80, 23)
        Me.ChkCostCentre.TabIndex = 3
        Me.ChkCostCentre.Text = "CostCentre"
        Me.ChkCostCentre.UseVisualStyleBackColor = True
        '
        'lblVchtype
        '
        Me.lblVchtype.AutoSize = True
        Me.lblVchtype.DisableRightButtonSwap = False
        Me.lblVchtype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVchtype.Location = New System.Drawing.Point(3, 207)
        Me.lblVchtype.Name = "lblVchtype"
        Me.lblVchtype.SecondaryText = Nothing
        Me.lblVchtype.Size = New System.Drawing.Size(80, 22)
        Me.lblVchtype.TabIndex = 4
        Me.lblVchtype.Text = "Voucher Type"
        Me.lblVchtype.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LstVchtype
        '
        Me.LstVchtype.CheckOnClick = True
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.LstVchtype, 2)
        Me.LstVchtype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstVchtype.FocusBackColor = System.Drawing.Color.White
        Me.LstVchtype.FocusForeColor = System.Drawing.Color.Black
        Me.LstVchtype.FormattingEnabled = True
        Me.LstVchtype.Location = New System.Drawing.Point(3, 232)
        Me.LstVchtype.Name = "LstVchtype"
        Me.LstVchtype.Size = New System.Drawing.Size(167, 184)
        Me.LstVchtype.StrictItemSelect = False
        Me.LstVchtype.TabIndex = 5
        '
        'cboTableName
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.cboTableName, 2)
        Me.cboTableName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTableName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTableName.FocusBackColor = System.Drawing.Color.White
        Me.cboTableName.FocusForeColor = System.Drawing.Color.Black
        Me.cboTableName.FormattingEnabled = True
        Me.cboTableName.Items.AddRange(New Object() {"Sales", "Purchase", "Other"})
        Me.cboTableName.Location = New System.Drawing.Point(3, 3)
        Me.cboTableName.Name = "cboTableName"
        Me.cboTableName.Size = New System.Drawing.Size(167, 21)
        Me.cboTableName.StrictItemSelect = False
        Me.cboTableName.SuppressNavigation = False
        Me.cboTableName.TabIndex = 6
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 4
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnRefresh, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnPrint, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnExcel, 2, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.CHKNEWWINDOW, 3, 0)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 11)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 1
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(148, 32)
        Me.TableLayoutPanelDCS2.TabIndex = 9
        '
        'btnRefresh
        '
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefresh.Image = My.Resources.Resources.refresh1
        Me.btnRefresh.Location = New System.Drawing.Point(3, 3)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(31, 26)
        Me.btnRefresh.TabIndex = 0
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrint.Image = My.Resources.Resources.print21
        Me.btnPrint.Location = New System.Drawing.Point(40, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(31, 26)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExcel.Image = My.Resources.Resources.excel
        Me.btnExcel.Location = New System.Drawing.Point(77, 3)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(31, 26)
        Me.btnExcel.TabIndex = 2
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'CHKNEWWINDOW
        '
        Me.CHKNEWWINDOW.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHKNEWWINDOW.AutoSize = True
        Me.CHKNEWWINDOW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CHKNEWWINDOW.Location = New System.Drawing.Point(114, 3)
        Me.CHKNEWWINDOW.Name = "CHKNEWWINDOW"
        Me.CHKNEWWINDOW.Size = New System.Drawing.Size(31, 26)
        Me.CHKNEWWINDOW.TabIndex = 3
        Me.CHKNEWWINDOW.UseVisualStyleBackColor = True
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Khaki
        Me.lblCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCaption.Font = New System.Drawing.Font("Segoe UI Semibold", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(157, 8)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(484, 38)
        Me.lblCaption.TabIndex = 10
        Me.lblCaption.Text = "TAX REPORT"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.VAT)
        Me.tabMain.Controls.Add(Me.B2B)
        Me.tabMain.Controls.Add(Me.B2CL)
        Me.tabMain.Controls.Add(Me.B2CS)
        Me.tabMain.Controls.Add(Me.B2BUR)
        Me.tabMain.Controls.Add(Me.IMPS)
        Me.tabMain.Controls.Add(Me.IMPG)
        Me.tabMain.Controls.Add(Me.CDNR)
        Me.tabMain.Controls.Add(Me.CDNUR)
        Me.tabMain.Controls.Add(Me.EXP)
        Me.tabMain.Controls.Add(Me.AT)
        Me.tabMain.Controls.Add(Me.ATADJ)
        Me.tabMain.Controls.Add(Me.OUTWARDSUPPLY)
        Me.tabMain.Controls.Add(Me.ELIGIBLEITC)
        Me.tabMain.Controls.Add(Me.EXEMP)
        Me.tabMain.Controls.Add(Me.HSN)
        Me.tabMain.Controls.Add(Me.DOCS)
        Me.tabMain.Controls.Add(Me.ITCR)
        Me.tabMain.Controls.Add(Me.HSNSUM)
        Me.tabMain.Controls.Add(Me.MASTER)
        Me.tabMain.Controls.Add(Me.INTERESTandLATEFEE)
        Me.tabMain.Controls.Add(Me.UNREGISTEREDSUPPLY)
        Me.tabMain.Controls.Add(Me.TaxSplit)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(157, 49)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(484, 419)
        Me.tabMain.TabIndex = 11
        '
        'VAT
        '
        Me.VAT.Controls.Add(Me.dgvDetails)
        Me.VAT.Location = New System.Drawing.Point(4, 22)
        Me.VAT.Name = "VAT"
        Me.VAT.Padding = New System.Windows.Forms.Padding(3)
        Me.VAT.Size = New System.Drawing.Size(476, 393)
        Me.VAT.TabIndex = 0
        Me.VAT.Text = "VAT"
        Me.VAT.UseVisualStyleBackColor = True
        '
        'dgvDetails
        '
        Me.dgvDetails.AllowUserToAddRows = False
        Me.dgvDetails.AllowUserToDeleteRows = False
        Me.dgvDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDetails.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetails.Location = New System.Drawing.Point(3, 3)
        Me.dgvDetails.MultiSelect = False
        Me.dgvDetails.Name = "dgvDetails"
        Me.dgvDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetails.Size = New System.Drawing.Size(470, 387)
        Me.dgvDetails.TabIndex = 4
        '
        'B2B
        '
        Me.B2B.Controls.Add(Me.dvgb2b)
        Me.B2B.Location = New System.Drawing.Point(4, 22)
        Me.B2B.Name = "B2B"
        Me.B2B.Padding = New System.Windows.Forms.Padding(3)
        Me.B2B.Size = New System.Drawing.Size(476, 393)
        Me.B2B.TabIndex = 1
        Me.B2B.Text = "B2B"
        Me.B2B.UseVisualStyleBackColor = True
        '
        'dvgb2b
        '
        Me.dvgb2b.AllowUserToAddRows = False
        Me.dvgb2b.AllowUserToDeleteRows = False
        Me.dvgb2b.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgb2b.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgb2b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgb2b.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgb2b.Location = New System.Drawing.Point(3, 3)
        Me.dvgb2b.MultiSelect = False
        Me.dvgb2b.Name = "dvgb2b"
        Me.dvgb2b.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgb2b.Size = New System.Drawing.Size(470, 387)
        Me.dvgb2b.TabIndex = 5
        '
        'B2CL
        '
        Me.B2CL.Controls.Add(Me.dvgB2CL)
        Me.B2CL.Location = New System.Drawing.Point(4, 22)
        Me.B2CL.Name = "B2CL"
        Me.B2CL.Padding = New System.Windows.Forms.Padding(3)
        Me.B2CL.Size = New System.Drawing.Size(476, 393)
        Me.B2CL.TabIndex = 2
        Me.B2CL.Text = "B2CL"
        Me.B2CL.UseVisualStyleBackColor = True
        '
        'dvgB2CL
        '
        Me.dvgB2CL.AllowUserToAddRows = False
        Me.dvgB2CL.AllowUserToDeleteRows = False
        Me.dvgB2CL.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgB2CL.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgB2CL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgB2CL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgB2CL.Location = New System.Drawing.Point(3, 3)
        Me.dvgB2CL.MultiSelect = False
        Me.dvgB2CL.Name = "dvgB2CL"
        Me.dvgB2CL.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgB2CL.Size = New System.Drawing.Size(470, 387)
        Me.dvgB2CL.TabIndex = 6
        '
        'B2CS
        '
        Me.B2CS.Controls.Add(Me.dvgB2CS)
        Me.B2CS.Location = New System.Drawing.Point(4, 22)
        Me.B2CS.Name = "B2CS"
        Me.B2CS.Size = New System.Drawing.Size(476, 393)
        Me.B2CS.TabIndex = 3
        Me.B2CS.Text = "B2CS"
        Me.B2CS.UseVisualStyleBackColor = True
        '
        'dvgB2CS
        '
        Me.dvgB2CS.AllowUserToAddRows = False
        Me.dvgB2CS.AllowUserToDeleteRows = False
        Me.dvgB2CS.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgB2CS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgB2CS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgB2CS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgB2CS.Location = New System.Drawing.Point(0, 0)
        Me.dvgB2CS.MultiSelect = False
        Me.dvgB2CS.Name = "dvgB2CS"
        Me.dvgB2CS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgB2CS.Size = New System.Drawing.Size(476, 393)
        Me.dvgB2CS.TabIndex = 6
        '
        'B2BUR
        '
        Me.B2BUR.Controls.Add(Me.dvgb2bur)
        Me.B2BUR.Location = New System.Drawing.Point(4, 22)
        Me.B2BUR.Name = "B2BUR"
        Me.B2BUR.Padding = New System.Windows.Forms.Padding(3)
        Me.B2BUR.Size = New System.Drawing.Size(476, 393)
        Me.B2BUR.TabIndex = 13
        Me.B2BUR.Text = "B2BUR"
        Me.B2BUR.UseVisualStyleBackColor = True
        '
        'dvgb2bur
        '
        Me.dvgb2bur.AllowUserToAddRows = False
        Me.dvgb2bur.AllowUserToDeleteRows = False
        Me.dvgb2bur.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgb2bur.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgb2bur.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgb2bur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgb2bur.Location = New System.Drawing.Point(3, 3)
        Me.dvgb2bur.MultiSelect = False
        Me.dvgb2bur.Name = "dvgb2bur"
        Me.dvgb2bur.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgb2bur.Size = New System.Drawing.Size(470, 387)
        Me.dvgb2bur.TabIndex = 6
        '
        'IMPS
        '
        Me.IMPS.Controls.Add(Me.dvgimps)
        Me.IMPS.Location = New System.Drawing.Point(4, 22)
        Me.IMPS.Name = "IMPS"
        Me.IMPS.Padding = New System.Windows.Forms.Padding(3)
        Me.IMPS.Size = New System.Drawing.Size(476, 393)
        Me.IMPS.TabIndex = 14
        Me.IMPS.Text = "IMPS"
        Me.IMPS.UseVisualStyleBackColor = True
        '
        'dvgimps
        '
        Me.dvgimps.AllowUserToAddRows = False
        Me.dvgimps.AllowUserToDeleteRows = False
        Me.dvgimps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgimps.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgimps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgimps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgimps.Location = New System.Drawing.Point(3, 3)
        Me.dvgimps.MultiSelect = False
        Me.dvgimps.Name = "dvgimps"
        Me.dvgimps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgimps.Size = New System.Drawing.Size(470, 387)
        Me.dvgimps.TabIndex = 6
        '
        'IMPG
        '
        Me.IMPG.Controls.Add(Me.dvgimpg)
        Me.IMPG.Location = New System.Drawing.Point(4, 22)
        Me.IMPG.Name = "IMPG"
        Me.IMPG.Padding = New System.Windows.Forms.Padding(3)
        Me.IMPG.Size = New System.Drawing.Size(476, 393)
        Me.IMPG.TabIndex = 15
        Me.IMPG.Text = "IMPG"
        Me.IMPG.UseVisualStyleBackColor = True
        '
        'dvgimpg
        '
        Me.dvgimpg.AllowUserToAddRows = False
        Me.dvgimpg.AllowUserToDeleteRows = False
        Me.dvgimpg.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgimpg.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgimpg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgimpg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgimpg.Location = New System.Drawing.Point(3, 3)
        Me.dvgimpg.MultiSelect = False
        Me.dvgimpg.Name = "dvgimpg"
        Me.dvgimpg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgimpg.Size = New System.Drawing.Size(470, 387)
        Me.dvgimpg.TabIndex = 6
        '
        'CDNR
        '
        Me.CDNR.Controls.Add(Me.dvgCDNR)
        Me.CDNR.Location = New System.Drawing.Point(4, 22)
        Me.CDNR.Name = "CDNR"
        Me.CDNR.Size = New System.Drawing.Size(476, 393)
        Me.CDNR.TabIndex = 4
        Me.CDNR.Text = "CDNR"
        Me.CDNR.UseVisualStyleBackColor = True
        '
        'dvgCDNR
        '
        Me.dvgCDNR.AllowUserToAddRows = False
        Me.dvgCDNR.AllowUserToDeleteRows = False
        Me.dvgCDNR.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgCDNR.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgCDNR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgCDNR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgCDNR.Location = New System.Drawing.Point(0, 0)
        Me.dvgCDNR.MultiSelect = False
        Me.dvgCDNR.Name = "dvgCDNR"
        Me.dvgCDNR.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgCDNR.Size = New System.Drawing.Size(476, 393)
        Me.dvgCDNR.TabIndex = 7
        '
        'CDNUR
        '
        Me.CDNUR.Controls.Add(Me.dvgCDNUR)
        Me.CDNUR.Location = New System.Drawing.Point(4, 22)
        Me.CDNUR.Name = "CDNUR"
        Me.CDNUR.Size = New System.Drawing.Size(476, 393)
        Me.CDNUR.TabIndex = 5
        Me.CDNUR.Text = "CDNUR"
        Me.CDNUR.UseVisualStyleBackColor = True
        '
        'dvgCDNUR
        '
        Me.dvgCDNUR.AllowUserToAddRows = False
        Me.dvgCDNUR.AllowUserToDeleteRows = False
        Me.dvgCDNUR.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgCDNUR.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgCDNUR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgCDNUR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgCDNUR.Location = New System.Drawing.Point(0, 0)
        Me.dvgCDNUR.MultiSelect = False
        Me.dvgCDNUR.Name = "dvgCDNUR"
        Me.dvgCDNUR.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgCDNUR.Size = New System.Drawing.Size(476, 393)
        Me.dvgCDNUR.TabIndex = 7
        '
        'EXP
        '
        Me.EXP.Controls.Add(Me.dvgEXP)
        Me.EXP.Location = New System.Drawing.Point(4, 22)
        Me.EXP.Name = "EXP"
        Me.EXP.Size = New System.Drawing.Size(476, 393)
        Me.EXP.TabIndex = 6
        Me.EXP.Text = "EXP"
        Me.EXP.UseVisualStyleBackColor = True
        '
        'dvgEXP
        '
        Me.dvgEXP.AllowUserToAddRows = False
        Me.dvgEXP.AllowUserToDeleteRows = False
        Me.dvgEXP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgEXP.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgEXP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgEXP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgEXP.Location = New System.Drawing.Point(0, 0)
        Me.dvgEXP.MultiSelect = False
        Me.dvgEXP.Name = "dvgEXP"
        Me.dvgEXP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgEXP.Size = New System.Drawing.Size(476, 393)
        Me.dvgEXP.TabIndex = 7
        '
        'AT
        '
        Me.AT.Controls.Add(Me.dvgAT)
        Me.AT.Location = New System.Drawing.Point(4, 22)
        Me.AT.Name = "AT"
        Me.AT.Size = New System.Drawing.Size(476, 393)
        Me.AT.TabIndex = 7
        Me.AT.Text = "AT"
        Me.AT.UseVisualStyleBackColor = True
        '
        'dvgAT
        '
        Me.dvgAT.AllowUserToAddRows = False
        Me.dvgAT.AllowUserToDeleteRows = False
        Me.dvgAT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgAT.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgAT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgAT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgAT.Location = New System.Drawing.Point(0, 0)
        Me.dvgAT.MultiSelect = False
        Me.dvgAT.Name = "dvgAT"
        Me.dvgAT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgAT.Size = New System.Drawing.Size(476, 393)
        Me.dvgAT.TabIndex = 7
        '
        'ATADJ
        '
        Me.ATADJ.Controls.Add(Me.dvgAtAdj)
        Me.ATADJ.Location = New System.Drawing.Point(4, 22)
        Me.ATADJ.Name = "ATADJ"
        Me.ATADJ.Size = New System.Drawing.Size(476, 393)
        Me.ATADJ.TabIndex = 8
        Me.ATADJ.Text = "ATADJ"
        Me.ATADJ.UseVisualStyleBackColor = True
        '
        'dvgAtAdj
        '
        Me.dvgAtAdj.AllowUserToAddRows = False
        Me.dvgAtAdj.AllowUserToDeleteRows = False
        Me.dvgAtAdj.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgAtAdj.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgAtAdj.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgAtAdj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgAtAdj.Location = New System.Drawing.Point(0, 0)
        Me.dvgAtAdj.MultiSelect = False
        Me.dvgAtAdj.Name = "dvgAtAdj"
        Me.dvgAtAdj.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgAtAdj.Size = New System.Drawing.Size(476, 393)
        Me.dvgAtAdj.TabIndex = 7
        '
        'OUTWARDSUPPLY
        '
        Me.OUTWARDSUPPLY.Controls.Add(Me.dvgOUTWARDSUPPLY)
        Me.OUTWARDSUPPLY.Location = New System.Drawing.Point(4, 22)
        Me.OUTWARDSUPPLY.Name = "OUTWARDSUPPLY"
        Me.OUTWARDSUPPLY.Padding = New System.Windows.Forms.Padding(3)
        Me.OUTWARDSUPPLY.Size = New System.Drawing.Size(476, 393)
        Me.OUTWARDSUPPLY.TabIndex = 18
        Me.OUTWARDSUPPLY.Text = "OUTWARD SUPPLY"
        Me.OUTWARDSUPPLY.UseVisualStyleBackColor = True
        '
        'dvgOUTWARDSUPPLY
        '
        Me.dvgOUTWARDSUPPLY.AllowUserToAddRows = False
        Me.dvgOUTWARDSUPPLY.AllowUserToDeleteRows = False
        Me.dvgOUTWARDSUPPLY.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgOUTWARDSUPPLY.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgOUTWARDSUPPLY.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgOUTWARDSUPPLY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgOUTWARDSUPPLY.Location = New System.Drawing.Point(3, 3)
        Me.dvgOUTWARDSUPPLY.MultiSelect = False
        Me.dvgOUTWARDSUPPLY.Name = "dvgOUTWARDSUPPLY"
        Me.dvgOUTWARDSUPPLY.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgOUTWARDSUPPLY.Size = New System.Drawing.Size(470, 387)
        Me.dvgOUTWARDSUPPLY.TabIndex = 8
        '
        'ELIGIBLEITC
        '
        Me.ELIGIBLEITC.Controls.Add(Me.dvgeligibleITC)
        Me.ELIGIBLEITC.Location = New System.Drawing.Point(4, 22)
        Me.ELIGIBLEITC.Name = "ELIGIBLEITC"
        Me.ELIGIBLEITC.Padding = New System.Windows.Forms.Padding(3)
        Me.ELIGIBLEITC.Size = New System.Drawing.Size(476, 393)
        Me.ELIGIBLEITC.TabIndex = 19
        Me.ELIGIBLEITC.Text = "ELIGIBLE ITC"
        Me.ELIGIBLEITC.UseVisualStyleBackColor = True
        '
        'dvgeligibleITC
        '
        Me.dvgeligibleITC.AllowUserToAddRows = False
        Me.dvgeligibleITC.AllowUserToDeleteRows = False
        Me.dvgeligibleITC.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgeligibleITC.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgeligibleITC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgeligibleITC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgeligibleITC.Location = New System.Drawing.Point(3, 3)
        Me.dvgeligibleITC.MultiSelect = False
        Me.dvgeligibleITC.Name = "dvgeligibleITC"
        Me.dvgeligibleITC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgeligibleITC.Size = New System.Drawing.Size(470, 387)
        Me.dvgeligibleITC.TabIndex = 9
        '
        'EXEMP
        '
        Me.EXEMP.Controls.Add(Me.dvgExemp)
        Me.EXEMP.Location = New System.Drawing.Point(4, 22)
        Me.EXEMP.Name = "EXEMP"
        Me.EXEMP.Size = New System.Drawing.Size(476, 393)
        Me.EXEMP.TabIndex = 9
        Me.EXEMP.Text = "EXEMP"
        Me.EXEMP.UseVisualStyleBackColor = True
        '
        'dvgExemp
        '
        Me.dvgExemp.AllowUserToAddRows = False
        Me.dvgExemp.AllowUserToDeleteRows = False
        Me.dvgExemp.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgExemp.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgExemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgExemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgExemp.Location = New System.Drawing.Point(0, 0)
        Me.dvgExemp.MultiSelect = False
        Me.dvgExemp.Name = "dvgExemp"
        Me.dvgExemp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgExemp.Size = New System.Drawing.Size(476, 393)
        Me.dvgExemp.TabIndex = 7
        '
        'HSN
        '
        Me.HSN.Controls.Add(Me.dvgHSN)
        Me.HSN.Location = New System.Drawing.Point(4, 22)
        Me.HSN.Name = "HSN"
        Me.HSN.Size = New System.Drawing.Size(476, 393)
        Me.HSN.TabIndex = 10
        Me.HSN.Text = "HSN"
        Me.HSN.UseVisualStyleBackColor = True
        '
        'dvgHSN
        '
        Me.dvgHSN.AllowUserToAddRows = False
        Me.dvgHSN.AllowUserToDeleteRows = False
        Me.dvgHSN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgHSN.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgHSN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgHSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgHSN.Location = New System.Drawing.Point(0, 0)
        Me.dvgHSN.MultiSelect = False
        Me.dvgHSN.Name = "dvgHSN"
        Me.dvgHSN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgHSN.Size = New System.Drawing.Size(476, 393)
        Me.dvgHSN.TabIndex = 7
        '
        'DOCS
        '
        Me.DOCS.Controls.Add(Me.dvgDocs)
        Me.DOCS.Location = New System.Drawing.Point(4, 22)
        Me.DOCS.Name = "DOCS"
        Me.DOCS.Size = New System.Drawing.Size(476, 393)
        Me.DOCS.TabIndex = 11
        Me.DOCS.Text = "DOCS"
        Me.DOCS.UseVisualStyleBackColor = True
        '
        'dvgDocs
        '
        Me.dvgDocs.AllowUserToAddRows = False
        Me.dvgDocs.AllowUserToDeleteRows = False
        Me.dvgDocs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgDocs.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgDocs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgDocs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgDocs.Location = New System.Drawing.Point(0, 0)
        Me.dvgDocs.MultiSelect = False
        Me.dvgDocs.Name = "dvgDocs"
        Me.dvgDocs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgDocs.Size = New System.Drawing.Size(476, 393)
        Me.dvgDocs.TabIndex = 7
        '
        'ITCR
        '
        Me.ITCR.Controls.Add(Me.dvgitcr)
        Me.ITCR.Location = New System.Drawing.Point(4, 22)
        Me.ITCR.Name = "ITCR"
        Me.ITCR.Padding = New System.Windows.Forms.Padding(3)
        Me.ITCR.Size = New System.Drawing.Size(476, 393)
        Me.ITCR.TabIndex = 16
        Me.ITCR.Text = "ITCR"
        Me.ITCR.UseVisualStyleBackColor = True
        '
        'dvgitcr
        '
        Me.dvgitcr.AllowUserToAddRows = False
        Me.dvgitcr.AllowUserToDeleteRows = False
        Me.dvgitcr.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgitcr.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgitcr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgitcr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgitcr.Location = New System.Drawing.Point(3, 3)
        Me.dvgitcr.MultiSelect = False
        Me.dvgitcr.Name = "dvgitcr"
        Me.dvgitcr.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgitcr.Size = New System.Drawing.Size(470, 387)
        Me.dvgitcr.TabIndex = 6
        '
        'HSNSUM
        '
        Me.HSNSUM.Controls.Add(Me.dvghsnsum)
        Me.HSNSUM.Location = New System.Drawing.Point(4, 22)
        Me.HSNSUM.Name = "HSNSUM"
        Me.HSNSUM.Padding = New System.Windows.Forms.Padding(3)
        Me.HSNSUM.Size = New System.Drawing.Size(476, 393)
        Me.HSNSUM.TabIndex = 17
        Me.HSNSUM.Text = "HSNSUM"
        Me.HSNSUM.UseVisualStyleBackColor = True
        '
        'dvghsnsum
        '
        Me.dvghsnsum.AllowUserToAddRows = False
        Me.dvghsnsum.AllowUserToDeleteRows = False
        Me.dvghsnsum.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvghsnsum.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvghsnsum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvghsnsum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvghsnsum.Location = New System.Drawing.Point(3, 3)
        Me.dvghsnsum.MultiSelect = False
        Me.dvghsnsum.Name = "dvghsnsum"
        Me.dvghsnsum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvghsnsum.Size = New System.Drawing.Size(470, 387)
        Me.dvghsnsum.TabIndex = 6
        '
        'MASTER
        '
        Me.MASTER.Controls.Add(Me.dvgMaster)
        Me.MASTER.Location = New System.Drawing.Point(4, 22)
        Me.MASTER.Name = "MASTER"
        Me.MASTER.Size = New System.Drawing.Size(476, 393)
        Me.MASTER.TabIndex = 12
        Me.MASTER.Text = "MASTER"
        Me.MASTER.UseVisualStyleBackColor = True
        '
        'dvgMaster
        '
        Me.dvgMaster.AllowUserToAddRows = False
        Me.dvgMaster.AllowUserToDeleteRows = False
        Me.dvgMaster.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgMaster.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgMaster.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgMaster.Location = New System.Drawing.Point(0, 0)
        Me.dvgMaster.MultiSelect = False
        Me.dvgMaster.Name = "dvgMaster"
        Me.dvgMaster.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgMaster.Size = New System.Drawing.Size(476, 393)
        Me.dvgMaster.TabIndex = 7
        '
        'INTERESTandLATEFEE
        '
        Me.INTERESTandLATEFEE.Controls.Add(Me.dvginterestandLatefee)
        Me.INTERESTandLATEFEE.Location = New System.Drawing.Point(4, 22)
        Me.INTERESTandLATEFEE.Name = "INTERESTandLATEFEE"
        Me.INTERESTandLATEFEE.Padding = New System.Windows.Forms.Padding(3)
        Me.INTERESTandLATEFEE.Size = New System.Drawing.Size(476, 393)
        Me.INTERESTandLATEFEE.TabIndex = 20
        Me.INTERESTandLATEFEE.Text = "INTEREST & LATEFEE"
        Me.INTERESTandLATEFEE.UseVisualStyleBackColor = True
        '
        'dvginterestandLatefee
        '
        Me.dvginterestandLatefee.AllowUserToAddRows = False
        Me.dvginterestandLatefee.AllowUserToDeleteRows = False
        Me.dvginterestandLatefee.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvginterestandLatefee.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvginterestandLatefee.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvginterestandLatefee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvginterestandLatefee.Location = New System.Drawing.Point(3, 3)
        Me.dvginterestandLatefee.MultiSelect = False
        Me.dvginterestandLatefee.Name = "dvginterestandLatefee"
        Me.dvginterestandLatefee.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvginterestandLatefee.Size = New System.Drawing.Size(470, 387)
        Me.dvginterestandLatefee.TabIndex = 10
        '
        'UNREGISTEREDSUPPLY
        '
        Me.UNREGISTEREDSUPPLY.Controls.Add(Me.dvgUnregisteredSupply)
        Me.UNREGISTEREDSUPPLY.Location = New System.Drawing.Point(4, 22)
        Me.UNREGISTEREDSUPPLY.Name = "UNREGISTEREDSUPPLY"
        Me.UNREGISTEREDSUPPLY.Padding = New System.Windows.Forms.Padding(3)
        Me.UNREGISTEREDSUPPLY.Size = New System.Drawing.Size(476, 393)
        Me.UNREGISTEREDSUPPLY.TabIndex = 21
        Me.UNREGISTEREDSUPPLY.Text = "UNREGISTERED SUPPLY"
        Me.UNREGISTEREDSUPPLY.UseVisualStyleBackColor = True
        '
        'dvgUnregisteredSupply
        '
        Me.dvgUnregisteredSupply.AllowUserToAddRows = False
        Me.dvgUnregisteredSupply.AllowUserToDeleteRows = False
        Me.dvgUnregisteredSupply.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dvgUnregisteredSupply.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dvgUnregisteredSupply.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgUnregisteredSupply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgUnregisteredSupply.Location = New System.Drawing.Point(3, 3)
        Me.dvgUnregisteredSupply.MultiSelect = False
        Me.dvgUnregisteredSupply.Name = "dvgUnregisteredSupply"
        Me.dvgUnregisteredSupply.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dvgUnregisteredSupply.Size = New System.Drawing.Size(470, 387)
        Me.dvgUnregisteredSupply.TabIndex = 11
        '
        'TaxSplit
        '
        Me.TaxSplit.Controls.Add(Me.dgvTax)
        Me.TaxSplit.Location = New System.Drawing.Point(4, 22)
        Me.TaxSplit.Name = "TaxSplit"
        Me.TaxSplit.Padding = New System.Windows.Forms.Padding(3)
        Me.TaxSplit.Size = New System.Drawing.Size(476, 393)
        Me.TaxSplit.TabIndex = 22
        Me.TaxSplit.Text = "TAX SPLIT STATEMENT"
        Me.TaxSplit.UseVisualStyleBackColor = True
        '
        'dgvTax
        '
        Me.dgvTax.AllowUserToAddRows = False
        Me.dgvTax.AllowUserToDeleteRows = False
        Me.dgvTax.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvTax.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTax.Location = New System.Drawing.Point(3, 3)
        Me.dgvTax.MultiSelect = False
        Me.dgvTax.Name = "dgvTax"
        Me.dgvTax.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTax.Size = New System.Drawing.Size(470, 387)
        Me.dgvTax.TabIndex = 5
        '
        'frmTaxReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 491)
        Me.Controls.Add(Me.tlpMain)
        Me.KeyPreview = True
        Me.Name = "frmTaxReport"
        Me.Text = "Tax Report"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        CType(Me.dgvSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.VAT.ResumeLayout(False)
        CType(Me.dgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.B2B.ResumeLayout(False)
        CType(Me.dvgb2b, System.ComponentModel.ISupportInitialize).EndInit()
        Me.B2CL.ResumeLayout(False)
        CType(Me.dvgB2CL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.B2CS.ResumeLayout(False)
        CType(Me.dvgB2CS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.B2BUR.ResumeLayout(False)
        CType(Me.dvgb2bur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IMPS.ResumeLayout(False)
        CType(Me.dvgimps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IMPG.ResumeLayout(False)
        CType(Me.dvgimpg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CDNR.ResumeLayout(False)
        CType(Me.dvgCDNR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CDNUR.ResumeLayout(False)
        CType(Me.dvgCDNUR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EXP.ResumeLayout(False)
        CType(Me.dvgEXP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AT.ResumeLayout(False)
        CType(Me.dvgAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ATADJ.ResumeLayout(False)
        CType(Me.dvgAtAdj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OUTWARDSUPPLY.ResumeLayout(False)
        CType(Me.dvgOUTWARDSUPPLY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ELIGIBLEITC.ResumeLayout(False)
        CType(Me.dvgeligibleITC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EXEMP.ResumeLayout(False)
        CType(Me.dvgExemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HSN.ResumeLayout(False)
        CType(Me.dvgHSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DOCS.ResumeLayout(False)
        CType(Me.dvgDocs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ITCR.ResumeLayout(False)
        CType(Me.dvgitcr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HSNSUM.ResumeLayout(False)
        CType(Me.dvghsnsum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MASTER.ResumeLayout(False)
        CType(Me.dvgMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.INTERESTandLATEFEE.ResumeLayout(False)
        CType(Me.dvginterestandLatefee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UNREGISTEREDSUPPLY.ResumeLayout(False)
        CType(Me.dvgUnregisteredSupply, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaxSplit.ResumeLayout(False)
        CType(Me.dgvTax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
