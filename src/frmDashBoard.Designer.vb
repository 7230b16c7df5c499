Partial Class frmDashBoard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDashBoard))
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend10 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title9 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend11 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title10 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title7 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend9 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title8 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea15 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend15 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea16 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend16 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Windowframe = New DCSCustomControls.TableLayoutPanelDCS()
        Me.panelFrame = New DCSCustomControls.TableLayoutPanelDCS()
        Me.WindowClose = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.mecaption = New System.Windows.Forms.Label()
        Me.btnsettings = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbluserName = New System.Windows.Forms.Label()
        Me.TableLayoutPanelDCS15 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblactivePage = New System.Windows.Forms.Label()
        Me.lbldatePeriod = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tbDataDisplay = New TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl()
        Me.tabSalesPurchase = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabStatistics = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgvtransStat = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelDCS14 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelDCS8 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chartSales = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabDisplay = New System.Windows.Forms.TabPage()
        Me.tlpGenDisplayOuter = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvDisplay = New System.Windows.Forms.DataGridView()
        Me.lblDisplayHeading = New System.Windows.Forms.Label()
        Me.tlpGenDisplayMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tabDisplayTotaling = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblFooter1 = New DCSCustomControls.LabelDCS()
        Me.lblFooter3 = New DCSCustomControls.LabelDCS()
        Me.lblFooter4 = New DCSCustomControls.LabelDCS()
        Me.lblFooter2 = New DCSCustomControls.LabelDCS()
        Me.txtFooter4 = New DCSCustomControls.LabelDCS()
        Me.txtFooter3 = New DCSCustomControls.LabelDCS()
        Me.txtFooter2 = New DCSCustomControls.LabelDCS()
        Me.txtFooter1 = New DCSCustomControls.LabelDCS()
        Me.chartDisplay = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabAnalyseMe = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS17 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblAnalysisheading = New System.Windows.Forms.Label()
        Me.TableLayoutPanelDCS16 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvDroppedCustomers = New System.Windows.Forms.DataGridView()
        Me.LabelDCS19 = New DCSCustomControls.LabelDCS()
        Me.dgvTopCustomers = New System.Windows.Forms.DataGridView()
        Me.lblTopCustomers = New DCSCustomControls.LabelDCS()
        Me.LabelDCS17 = New DCSCustomControls.LabelDCS()
        Me.dgvthisYearSalesVsLastYear = New System.Windows.Forms.DataGridView()
        Me.chartSales30Days = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblTodaysSales = New DCSCustomControls.LabelDCS()
        Me.chartRepeatcustomer = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblrepeatCustomers = New DCSCustomControls.LabelDCS()
        Me.LBLnEWcUSTOMER = New DCSCustomControls.LabelDCS()
        Me.ChartnewCustomers = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabStockRequests = New System.Windows.Forms.TabPage()
        Me.TabAuthorisation = New System.Windows.Forms.TabPage()
        Me.tabItemExpiry = New System.Windows.Forms.TabPage()
        Me.dgvExpiryItems = New System.Windows.Forms.DataGridView()
        Me.TbVisitedSuppliers = New System.Windows.Forms.TabPage()
        Me.dgvVisitedSuppliers = New System.Windows.Forms.DataGridView()
        Me.tlpTopBoxes = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanel5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtSuppliers = New System.Windows.Forms.Label()
        Me.lblPyable = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtCustomers = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtBankBalance = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtCashBalance = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.tlpUserZone = New DCSCustomControls.TableLayoutPanelDCS()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.tlpUnclearedBalance = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtUnclearedReceivable = New System.Windows.Forms.Label()
        Me.txtUnclearedPayable = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tllpTodaysInflow = New System.Windows.Forms.TableLayoutPanel()
        Me.txtProfitAmount = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtSaleValue = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelDCS13 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtCashClosingBalance = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtCashInflow = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtCashOutflow = New System.Windows.Forms.Label()
        Me.TableLayoutPanelDCS12 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtCashOpBalance = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.tlpLeftButton = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS18 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS11 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnComparisons = New System.Windows.Forms.Button()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS10 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnAnalyze = New System.Windows.Forms.Button()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS9 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.BtnBillsonHold = New System.Windows.Forms.Button()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS7 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnStockRequests = New System.Windows.Forms.Button()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS6 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnOrders = New System.Windows.Forms.Button()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnCheques = New System.Windows.Forms.Button()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.ButStatistics = New System.Windows.Forms.Button()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnHome = New System.Windows.Forms.Button()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS12 = New DCSCustomControls.LabelDCS()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS20 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS13 = New DCSCustomControls.LabelDCS()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS21 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSuppliervisted = New DCSCustomControls.LabelDCS()
        Me.btnSupplierVisited = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS19 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS22 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS23 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnItemExpired = New System.Windows.Forms.Button()
        Me.lblItemexpired = New DCSCustomControls.LabelDCS()
        Me.Windowframe.SuspendLayout()
        Me.panelFrame.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelDCS15.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.tbDataDisplay.SuspendLayout()
        Me.tabSalesPurchase.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStatistics.SuspendLayout()
        Me.TableLayoutPanelDCS3.SuspendLayout()
        CType(Me.dgvtransStat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanelDCS14.SuspendLayout()
        Me.TableLayoutPanelDCS8.SuspendLayout()
        CType(Me.chartSales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDisplay.SuspendLayout()
        Me.tlpGenDisplayOuter.SuspendLayout()
        CType(Me.dgvDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpGenDisplayMain.SuspendLayout()
        Me.tabDisplayTotaling.SuspendLayout()
        CType(Me.chartDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAnalyseMe.SuspendLayout()
        Me.TableLayoutPanelDCS17.SuspendLayout()
        Me.TableLayoutPanelDCS16.SuspendLayout()
        CType(Me.dgvDroppedCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTopCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvthisYearSalesVsLastYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chartSales30Days, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chartRepeatcustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartnewCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabItemExpiry.SuspendLayout()
        CType(Me.dgvExpiryItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbVisitedSuppliers.SuspendLayout()
        CType(Me.dgvVisitedSuppliers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTopBoxes.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpUserZone.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpUnclearedBalance.SuspendLayout()
        Me.tllpTodaysInflow.SuspendLayout()
        Me.TableLayoutPanelDCS13.SuspendLayout()
        Me.TableLayoutPanelDCS12.SuspendLayout()
        Me.tlpLeftButton.SuspendLayout()
        Me.TableLayoutPanelDCS18.SuspendLayout()
        Me.TableLayoutPanelDCS11.SuspendLayout()
        Me.TableLayoutPanelDCS10.SuspendLayout()
        Me.TableLayoutPanelDCS9.SuspendLayout()
        Me.TableLayoutPanelDCS7.SuspendLayout()
        Me.TableLayoutPanelDCS6.SuspendLayout()
        Me.TableLayoutPanelDCS5.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.TableLayoutPanelDCS20.SuspendLayout()
        Me.TableLayoutPanelDCS21.SuspendLayout()
        Me.TableLayoutPanelDCS19.SuspendLayout()
        Me.TableLayoutPanelDCS22.SuspendLayout()
        Me.TableLayoutPanelDCS23.SuspendLayout()
        Me.SuspendLayout()
        '
        'Windowframe
        '
        Me.Windowframe.AutoSize = True
        Me.Windowframe.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Windowframe.BackColor = System.Drawing.Color.Transparent
        Me.Windowframe.ColumnCount = 3
        Me.Windowframe.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.Windowframe.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Windowframe.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.Windowframe.Controls.Add(Me.panelFrame, 1, 0)
        Me.Windowframe.Controls.Add(Me.TableLayoutPanelDCS1, 1, 1)
        Me.Windowframe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Windowframe.Location = New System.Drawing.Point(0, 0)
        Me.Windowframe.Name = "Windowframe"
        Me.Windowframe.RowCount = 3
        Me.Windowframe.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.Windowframe.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Windowframe.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.Windowframe.Size = New System.Drawing.Size(1076, 735)
        Me.Windowframe.TabIndex = 13
        '
        'panelFrame
        '
        Me.panelFrame.BackColor = System.Drawing.Color.Transparent
        Me.panelFrame.ColumnCount = 7
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 229.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 348.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.panelFrame.Controls.Add(Me.WindowClose, 6, 0)
        Me.panelFrame.Controls.Add(Me.btnSearch, 5, 0)
        Me.panelFrame.Controls.Add(Me.mecaption, 3, 0)
        Me.panelFrame.Controls.Add(Me.btnsettings, 4, 0)
        Me.panelFrame.Controls.Add(Me.PictureBox1, 0, 0)
        Me.panelFrame.Controls.Add(Me.FlowLayoutPanel2, 1, 0)
        Me.panelFrame.Controls.Add(Me.TableLayoutPanelDCS15, 2, 0)
        Me.panelFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelFrame.Location = New System.Drawing.Point(5, 0)
        Me.panelFrame.Margin = New System.Windows.Forms.Padding(0)
        Me.panelFrame.Name = "panelFrame"
        Me.panelFrame.RowCount = 1
        Me.panelFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelFrame.Size = New System.Drawing.Size(1066, 52)
        Me.panelFrame.TabIndex = 2
        '
        'WindowClose
        '
        Me.WindowClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WindowClose.FlatAppearance.BorderSize = 0
        Me.WindowClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WindowClose.Image = CType(resources.GetObject("WindowClose.Image"), System.Drawing.Image)
        Me.WindowClose.Location = New System.Drawing.Point(1019, 3)
        Me.WindowClose.Name = "WindowClose"
        Me.WindowClose.Size = New System.Drawing.Size(44, 46)
        Me.WindowClose.TabIndex = 1
        Me.WindowClose.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.refresh45
        Me.btnSearch.Location = New System.Drawing.Point(969, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(44, 46)
        Me.btnSearch.TabIndex = 6
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'mecaption
        '
        Me.mecaption.AutoSize = True
        Me.mecaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mecaption.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecaption.Location = New System.Drawing.Point(535, 10)
        Me.mecaption.Margin = New System.Windows.Forms.Padding(10)
        Me.mecaption.Name = "mecaption"
        Me.mecaption.Size = New System.Drawing.Size(328, 32)
        Me.mecaption.TabIndex = 2
        Me.mecaption.Text = "Valnorio ERP Dash Board"
        Me.mecaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnsettings
        '
        Me.btnsettings.FlatAppearance.BorderSize = 0
        Me.btnsettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsettings.Image = My.Resources.Resources.settings
        Me.btnsettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsettings.Location = New System.Drawing.Point(876, 3)
        Me.btnsettings.Name = "btnsettings"
        Me.btnsettings.Size = New System.Drawing.Size(87, 46)
        Me.btnsettings.TabIndex = 2
        Me.btnsettings.TabStop = False
        Me.btnsettings.Text = "Settings"
        Me.btnsettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnsettings.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.ErrorImage = My.Resources.Resources.party21
        Me.PictureBox1.Image = My.Resources.Resources.man
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(74, 46)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel2.Controls.Add(Me.lbluserName)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(83, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(210, 46)
        Me.FlowLayoutPanel2.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(15, 20, 15, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "11: 30 AM"
        '
        'lbluserName
        '
        Me.lbluserName.AutoSize = True
        Me.lbluserName.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbluserName.Location = New System.Drawing.Point(109, 20)
        Me.lbluserName.Margin = New System.Windows.Forms.Padding(15, 20, 15, 20)
        Me.lbluserName.Name = "lbluserName"
        Me.lbluserName.Size = New System.Drawing.Size(75, 17)
        Me.lbluserName.TabIndex = 0
        Me.lbluserName.Text = "User Name"
        '
        'TableLayoutPanelDCS15
        '
        Me.TableLayoutPanelDCS15.ColumnCount = 1
        Me.TableLayoutPanelDCS15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS15.Controls.Add(Me.lblactivePage, 0, 0)
        Me.TableLayoutPanelDCS15.Controls.Add(Me.lbldatePeriod, 0, 1)
        Me.TableLayoutPanelDCS15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS15.Location = New System.Drawing.Point(296, 0)
        Me.TableLayoutPanelDCS15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelDCS15.Name = "TableLayoutPanelDCS15"
        Me.TableLayoutPanelDCS15.RowCount = 2
        Me.TableLayoutPanelDCS15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.69231!))
        Me.TableLayoutPanelDCS15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.30769!))
        Me.TableLayoutPanelDCS15.Size = New System.Drawing.Size(229, 52)
        Me.TableLayoutPanelDCS15.TabIndex = 9
        '
        'lblactivePage
        '
        Me.lblactivePage.AutoSize = True
        Me.lblactivePage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblactivePage.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblactivePage.Location = New System.Drawing.Point(5, 5)
        Me.lblactivePage.Margin = New System.Windows.Forms.Padding(5)
        Me.lblactivePage.Name = "lblactivePage"
        Me.lblactivePage.Size = New System.Drawing.Size(219, 20)
        Me.lblactivePage.TabIndex = 2
        Me.lblactivePage.Text = "Home"
        Me.lblactivePage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldatePeriod
        '
        Me.lbldatePeriod.AutoSize = True
        Me.lbldatePeriod.BackColor = System.Drawing.Color.Black
        Me.lbldatePeriod.DisableRightButtonSwap = False
        Me.lbldatePeriod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldatePeriod.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lbldatePeriod.Location = New System.Drawing.Point(0, 30)
        Me.lbldatePeriod.Margin = New System.Windows.Forms.Padding(0)
        Me.lbldatePeriod.Name = "lbldatePeriod"
        Me.lbldatePeriod.SecondaryText = Nothing
        Me.lbldatePeriod.Size = New System.Drawing.Size(229, 22)
        Me.lbldatePeriod.TabIndex = 3
        Me.lbldatePeriod.Text = ".............................................."
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.AutoSize = True
        Me.TableLayoutPanelDCS1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelDCS1.ColumnCount = 3
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 228.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 231.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tbDataDisplay, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tlpTopBoxes, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tlpUserZone, 2, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tlpLeftButton, 0, 0)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(8, 55)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 2
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.08911!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 83.91089!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(1060, 672)
        Me.TableLayoutPanelDCS1.TabIndex = 3
        '
        'tbDataDisplay
        '
        Me.tbDataDisplay.Controls.Add(Me.tabSalesPurchase)
        Me.tbDataDisplay.Controls.Add(Me.tabStatistics)
        Me.tbDataDisplay.Controls.Add(Me.tabDisplay)
        Me.tbDataDisplay.Controls.Add(Me.tabAnalyseMe)
        Me.tbDataDisplay.Controls.Add(Me.tabStockRequests)
        Me.tbDataDisplay.Controls.Add(Me.TabAuthorisation)
        Me.tbDataDisplay.Controls.Add(Me.tabItemExpiry)
        Me.tbDataDisplay.Controls.Add(Me.TbVisitedSuppliers)
        Me.tbDataDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbDataDisplay.Location = New System.Drawing.Point(231, 111)
        Me.tbDataDisplay.Multiline = True
        Me.tbDataDisplay.Name = "tbDataDisplay"
        Me.tbDataDisplay.SelectedIndex = 0
        Me.tbDataDisplay.Size = New System.Drawing.Size(595, 558)
        Me.tbDataDisplay.TabIndex = 11
        '
        'tabSalesPurchase
        '
        Me.tabSalesPurchase.Controls.Add(Me.TableLayoutPanel7)
        Me.tabSalesPurchase.Location = New System.Drawing.Point(4, 41)
        Me.tabSalesPurchase.Name = "tabSalesPurchase"
        Me.tabSalesPurchase.Size = New System.Drawing.Size(587, 513)
        Me.tabSalesPurchase.TabIndex = 2
        Me.tabSalesPurchase.Text = "Sales/Purchases"
        Me.tabSalesPurchase.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.94737!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.05263!))
        Me.TableLayoutPanel7.Controls.Add(Me.Chart4, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Chart3, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Chart2, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Chart1, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(587, 513)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'Chart4
        '
        ChartArea8.Name = "ChartArea1"
        Me.Chart4.ChartAreas.Add(ChartArea8)
        Me.Chart4.Dock = System.Windows.Forms.DockStyle.Fill
        Legend10.Name = "Legend1"
        Me.Chart4.Legends.Add(Legend10)
        Me.Chart4.Location = New System.Drawing.Point(3, 259)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Pastel
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series10.Legend = "Legend1"
        Series10.Name = "Series1"
        Me.Chart4.Series.Add(Series10)
        Me.Chart4.Size = New System.Drawing.Size(281, 251)
        Me.Chart4.TabIndex = 4
        Me.Chart4.Text = "Chart4"
        Title9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title9.Name = "Title1"
        Title9.Text = "Sales Chart"
        Me.Chart4.Titles.Add(Title9)
        '
        'Chart3
        '
        ChartArea9.Name = "ChartArea1"
        Me.Chart3.ChartAreas.Add(ChartArea9)
        Me.Chart3.Dock = System.Windows.Forms.DockStyle.Fill
        Legend11.Name = "Legend1"
        Me.Chart3.Legends.Add(Legend11)
        Me.Chart3.Location = New System.Drawing.Point(290, 259)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SemiTransparent
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Legend = "Legend1"
        Series11.Name = "Series1"
        Series11.YValuesPerPoint = 2
        Me.Chart3.Series.Add(Series11)
        Me.Chart3.Size = New System.Drawing.Size(294, 251)
        Me.Chart3.TabIndex = 3
        Me.Chart3.Text = "Chart3"
        Title10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title10.Name = "Title1"
        Title10.Text = "Sales Chart"
        Me.Chart3.Titles.Add(Title10)
        '
        'Chart2
        '
        ChartArea6.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea6)
        Me.Chart2.Dock = System.Windows.Forms.DockStyle.Fill
        Legend8.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend8)
        Me.Chart2.Location = New System.Drawing.Point(3, 3)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SemiTransparent
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn100
        Series8.Legend = "Legend1"
        Series8.Name = "Series1"
        Series8.YValuesPerPoint = 2
        Me.Chart2.Series.Add(Series8)
        Me.Chart2.Size = New System.Drawing.Size(281, 250)
        Me.Chart2.TabIndex = 2
        Me.Chart2.Text = "Chart2"
        Title7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title7.Name = "Title1"
        Title7.Text = "Sales Chart"
        Me.Chart2.Titles.Add(Title7)
        '
        'Chart1
        '
        ChartArea7.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea7)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend9.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend9)
        Me.Chart1.Location = New System.Drawing.Point(290, 3)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Pastel
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series9.Legend = "Legend1"
        Series9.Name = "Series1"
        Me.Chart1.Series.Add(Series9)
        Me.Chart1.Size = New System.Drawing.Size(294, 250)
        Me.Chart1.TabIndex = 1
        Me.Chart1.Text = "Chart1"
        Title8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title8.Name = "Title1"
        Title8.Text = "Sales Chart"
        Me.Chart1.Titles.Add(Title8)
        '
        'tabStatistics
        '
        Me.tabStatistics.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.tabStatistics.Controls.Add(Me.TableLayoutPanelDCS3)
        Me.tabStatistics.Location = New System.Drawing.Point(4, 41)
        Me.tabStatistics.Name = "tabStatistics"
        Me.tabStatistics.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStatistics.Size = New System.Drawing.Size(587, 513)
        Me.tabStatistics.TabIndex = 0
        Me.tabStatistics.Text = "Statistics"
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 3
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 231.0!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.dgvtransStat, 1, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.TableLayoutPanel1, 2, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.chartSales, 1, 2)
        Me.TableLayoutPanelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 3
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 223.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(581, 507)
        Me.TableLayoutPanelDCS3.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(325, 43)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Transaction Statistics"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvtransStat
        '
        Me.dgvtransStat.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvtransStat.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvtransStat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvtransStat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvtransStat.ColumnHeadersVisible = False
        Me.dgvtransStat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvtransStat.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvtransStat.Location = New System.Drawing.Point(15, 53)
        Me.dgvtransStat.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvtransStat.MultiSelect = False
        Me.dgvtransStat.Name = "dgvtransStat"
        Me.dgvtransStat.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvtransStat.Size = New System.Drawing.Size(335, 223)
        Me.dgvtransStat.TabIndex = 54
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.30973!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.69027!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelDCS14, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label25, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelDCS8, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(353, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanelDCS3.SetRowSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(225, 270)
        Me.TableLayoutPanel1.TabIndex = 56
        '
        'TableLayoutPanelDCS14
        '
        Me.TableLayoutPanelDCS14.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanelDCS14, 2)
        Me.TableLayoutPanelDCS14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS14.Controls.Add(Me.Label31, 0, 1)
        Me.TableLayoutPanelDCS14.Controls.Add(Me.Label33, 0, 0)
        Me.TableLayoutPanelDCS14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS14.Location = New System.Drawing.Point(3, 214)
        Me.TableLayoutPanelDCS14.Name = "TableLayoutPanelDCS14"
        Me.TableLayoutPanelDCS14.RowCount = 2
        Me.TableLayoutPanelDCS14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 49.0566!))
        Me.TableLayoutPanelDCS14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.9434!))
        Me.TableLayoutPanelDCS14.Size = New System.Drawing.Size(219, 53)
        Me.TableLayoutPanelDCS14.TabIndex = 15
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.TableLayoutPanelDCS14.SetColumnSpan(Me.Label31, 2)
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(5, 30)
        Me.Label31.Margin = New System.Windows.Forms.Padding(5)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(209, 18)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "0000"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.TableLayoutPanelDCS14.SetColumnSpan(Me.Label33, 2)
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(3, 3)
        Me.Label33.Margin = New System.Windows.Forms.Padding(3)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(213, 19)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "Opening Cash Balance"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(129, 190)
        Me.Label25.Margin = New System.Windows.Forms.Padding(5)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 16)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "0000"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(129, 164)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(91, 16)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "0000"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 84)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 20)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "(-)Returns"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(129, 60)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 16)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "0000"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 58)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 20)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Sales"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 110)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 20)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Net Sales"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(129, 86)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "0000"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(129, 112)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 16)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "0000"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(129, 138)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(91, 16)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "0000"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 136)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(118, 20)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Net Purchase"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 162)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(118, 20)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "Cash Receipt"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 188)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(118, 20)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "Cash Payment"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelDCS8
        '
        Me.TableLayoutPanelDCS8.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanelDCS8, 2)
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS8.Controls.Add(Me.Label23, 0, 1)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS8.Name = "TableLayoutPanelDCS8"
        Me.TableLayoutPanelDCS8.RowCount = 2
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.85714!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.14286!))
        Me.TableLayoutPanelDCS8.Size = New System.Drawing.Size(219, 49)
        Me.TableLayoutPanelDCS8.TabIndex = 12
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.Label23, 2)
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(5, 25)
        Me.Label23.Margin = New System.Windows.Forms.Padding(5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(209, 19)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "0000"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.Label22, 2)
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 3)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(213, 14)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Opening Cash Balance"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chartSales
        '
        ChartArea1.Name = "ChartArea1"
        Me.chartSales.ChartAreas.Add(ChartArea1)
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.chartSales, 2)
        Me.chartSales.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.chartSales.Legends.Add(Legend1)
        Me.chartSales.Location = New System.Drawing.Point(18, 279)
        Me.chartSales.Name = "chartSales"
        Me.chartSales.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SemiTransparent
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.YValuesPerPoint = 2
        Me.chartSales.Series.Add(Series1)
        Me.chartSales.Size = New System.Drawing.Size(560, 225)
        Me.chartSales.TabIndex = 57
        Me.chartSales.Text = "Chart4"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Title1.Text = "Sales Chart"
        Me.chartSales.Titles.Add(Title1)
        '
        'tabDisplay
        '
        Me.tabDisplay.Controls.Add(Me.tlpGenDisplayOuter)
        Me.tabDisplay.Location = New System.Drawing.Point(4, 41)
        Me.tabDisplay.Name = "tabDisplay"
        Me.tabDisplay.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDisplay.Size = New System.Drawing.Size(587, 513)
        Me.tabDisplay.TabIndex = 1
        Me.tabDisplay.Text = "Display Tab"
        Me.tabDisplay.UseVisualStyleBackColor = True
        '
        'tlpGenDisplayOuter
        '
        Me.tlpGenDisplayOuter.ColumnCount = 3
        Me.tlpGenDisplayOuter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpGenDisplayOuter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpGenDisplayOuter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.tlpGenDisplayOuter.Controls.Add(Me.dgvDisplay, 1, 1)
        Me.tlpGenDisplayOuter.Controls.Add(Me.lblDisplayHeading, 1, 0)
        Me.tlpGenDisplayOuter.Controls.Add(Me.tlpGenDisplayMain, 1, 2)
        Me.tlpGenDisplayOuter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpGenDisplayOuter.Location = New System.Drawing.Point(3, 3)
        Me.tlpGenDisplayOuter.Name = "tlpGenDisplayOuter"
        Me.tlpGenDisplayOuter.RowCount = 3
        Me.tlpGenDisplayOuter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpGenDisplayOuter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpGenDisplayOuter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.tlpGenDisplayOuter.Size = New System.Drawing.Size(581, 507)
        Me.tlpGenDisplayOuter.TabIndex = 0
        '
        'dgvDisplay
        '
        Me.dgvDisplay.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDisplay.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDisplay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDisplay.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDisplay.Location = New System.Drawing.Point(20, 30)
        Me.dgvDisplay.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvDisplay.MultiSelect = False
        Me.dgvDisplay.Name = "dgvDisplay"
        Me.dgvDisplay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvDisplay.Size = New System.Drawing.Size(542, 281)
        Me.dgvDisplay.TabIndex = 57
        '
        'lblDisplayHeading
        '
        Me.lblDisplayHeading.AutoSize = True
        Me.lblDisplayHeading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDisplayHeading.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisplayHeading.Location = New System.Drawing.Point(25, 5)
        Me.lblDisplayHeading.Margin = New System.Windows.Forms.Padding(5)
        Me.lblDisplayHeading.Name = "lblDisplayHeading"
        Me.lblDisplayHeading.Size = New System.Drawing.Size(532, 20)
        Me.lblDisplayHeading.TabIndex = 56
        Me.lblDisplayHeading.Text = "Cheques Pending (Manage your Post Dated Cheques)"
        Me.lblDisplayHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpGenDisplayMain
        '
        Me.tlpGenDisplayMain.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpGenDisplayMain.ColumnCount = 2
        Me.tlpGenDisplayMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpGenDisplayMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 215.0!))
        Me.tlpGenDisplayMain.Controls.Add(Me.tabDisplayTotaling, 1, 0)
        Me.tlpGenDisplayMain.Controls.Add(Me.chartDisplay, 0, 0)
        Me.tlpGenDisplayMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpGenDisplayMain.Location = New System.Drawing.Point(23, 314)
        Me.tlpGenDisplayMain.Name = "tlpGenDisplayMain"
        Me.tlpGenDisplayMain.RowCount = 1
        Me.tlpGenDisplayMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpGenDisplayMain.Size = New System.Drawing.Size(536, 190)
        Me.tlpGenDisplayMain.TabIndex = 58
        '
        'tabDisplayTotaling
        '
        Me.tabDisplayTotaling.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.tabDisplayTotaling.ColumnCount = 2
        Me.tabDisplayTotaling.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tabDisplayTotaling.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tabDisplayTotaling.Controls.Add(Me.lblFooter1, 0, 3)
        Me.tabDisplayTotaling.Controls.Add(Me.lblFooter3, 0, 1)
        Me.tabDisplayTotaling.Controls.Add(Me.lblFooter4, 0, 0)
        Me.tabDisplayTotaling.Controls.Add(Me.lblFooter2, 0, 2)
        Me.tabDisplayTotaling.Controls.Add(Me.txtFooter4, 1, 0)
        Me.tabDisplayTotaling.Controls.Add(Me.txtFooter3, 1, 1)
        Me.tabDisplayTotaling.Controls.Add(Me.txtFooter2, 1, 2)
        Me.tabDisplayTotaling.Controls.Add(Me.txtFooter1, 1, 3)
        Me.tabDisplayTotaling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDisplayTotaling.Location = New System.Drawing.Point(323, 4)
        Me.tabDisplayTotaling.Name = "tabDisplayTotaling"
        Me.tabDisplayTotaling.RowCount = 4
        Me.tabDisplayTotaling.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tabDisplayTotaling.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tabDisplayTotaling.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tabDisplayTotaling.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tabDisplayTotaling.Size = New System.Drawing.Size(209, 182)
        Me.tabDisplayTotaling.TabIndex = 0
        '
        'lblFooter1
        '
        Me.lblFooter1.AutoSize = True
        Me.lblFooter1.DisableRightButtonSwap = False
        Me.lblFooter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFooter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFooter1.Location = New System.Drawing.Point(7, 142)
        Me.lblFooter1.Margin = New System.Windows.Forms.Padding(5)
        Me.lblFooter1.Name = "lblFooter1"
        Me.lblFooter1.SecondaryText = Nothing
        Me.lblFooter1.Size = New System.Drawing.Size(91, 33)
        Me.lblFooter1.TabIndex = 0
        Me.lblFooter1.Text = "Footer 1"
        Me.lblFooter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFooter3
        '
        Me.lblFooter3.AutoSize = True
        Me.lblFooter3.DisableRightButtonSwap = False
        Me.lblFooter3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFooter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFooter3.Location = New System.Drawing.Point(7, 52)
        Me.lblFooter3.Margin = New System.Windows.Forms.Padding(5)
        Me.lblFooter3.Name = "lblFooter3"
        Me.lblFooter3.SecondaryText = Nothing
        Me.lblFooter3.Size = New System.Drawing.Size(91, 33)
        Me.lblFooter3.TabIndex = 2
        Me.lblFooter3.Text = "Footer 1"
        Me.lblFooter3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFooter4
        '
        Me.lblFooter4.AutoSize = True
        Me.lblFooter4.DisableRightButtonSwap = False
        Me.lblFooter4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFooter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFooter4.Location = New System.Drawing.Point(7, 7)
        Me.lblFooter4.Margin = New System.Windows.Forms.Padding(5)
        Me.lblFooter4.Name = "lblFooter4"
        Me.lblFooter4.SecondaryText = Nothing
        Me.lblFooter4.Size = New System.Drawing.Size(91, 33)
        Me.lblFooter4.TabIndex = 3
        Me.lblFooter4.Text = "Footer 1"
        Me.lblFooter4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFooter2
        '
        Me.lblFooter2.AutoSize = True
        Me.lblFooter2.DisableRightButtonSwap = False
        Me.lblFooter2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFooter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFooter2.Location = New System.Drawing.Point(7, 97)
        Me.lblFooter2.Margin = New System.Windows.Forms.Padding(5)
        Me.lblFooter2.Name = "lblFooter2"
        Me.lblFooter2.SecondaryText = Nothing
        Me.lblFooter2.Size = New System.Drawing.Size(91, 33)
        Me.lblFooter2.TabIndex = 4
        Me.lblFooter2.Text = "Footer 1"
        Me.lblFooter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFooter4
        '
        Me.txtFooter4.AutoSize = True
        Me.txtFooter4.DisableRightButtonSwap = False
        Me.txtFooter4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFooter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooter4.Location = New System.Drawing.Point(110, 7)
        Me.txtFooter4.Margin = New System.Windows.Forms.Padding(5)
        Me.txtFooter4.Name = "txtFooter4"
        Me.txtFooter4.SecondaryText = Nothing
        Me.txtFooter4.Size = New System.Drawing.Size(92, 33)
        Me.txtFooter4.TabIndex = 5
        Me.txtFooter4.Text = "000000"
        Me.txtFooter4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFooter3
        '
        Me.txtFooter3.AutoSize = True
        Me.txtFooter3.DisableRightButtonSwap = False
        Me.txtFooter3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFooter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooter3.Location = New System.Drawing.Point(110, 52)
        Me.txtFooter3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtFooter3.Name = "txtFooter3"
        Me.txtFooter3.SecondaryText = Nothing
        Me.txtFooter3.Size = New System.Drawing.Size(92, 33)
        Me.txtFooter3.TabIndex = 6
        Me.txtFooter3.Text = "000000"
        Me.txtFooter3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFooter2
        '
        Me.txtFooter2.AutoSize = True
        Me.txtFooter2.DisableRightButtonSwap = False
        Me.txtFooter2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFooter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooter2.Location = New System.Drawing.Point(110, 97)
        Me.txtFooter2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtFooter2.Name = "txtFooter2"
        Me.txtFooter2.SecondaryText = Nothing
        Me.txtFooter2.Size = New System.Drawing.Size(92, 33)
        Me.txtFooter2.TabIndex = 7
        Me.txtFooter2.Text = "000000"
        Me.txtFooter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFooter1
        '
        Me.txtFooter1.AutoSize = True
        Me.txtFooter1.DisableRightButtonSwap = False
        Me.txtFooter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFooter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooter1.Location = New System.Drawing.Point(110, 142)
        Me.txtFooter1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtFooter1.Name = "txtFooter1"
        Me.txtFooter1.SecondaryText = Nothing
        Me.txtFooter1.Size = New System.Drawing.Size(92, 33)
        Me.txtFooter1.TabIndex = 8
        Me.txtFooter1.Text = "000000"
        Me.txtFooter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chartDisplay
        '
        ChartArea2.Name = "ChartArea1"
        Me.chartDisplay.ChartAreas.Add(ChartArea2)
        Me.chartDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Name = "Legend1"
        Me.chartDisplay.Legends.Add(Legend2)
        Me.chartDisplay.Location = New System.Drawing.Point(4, 4)
        Me.chartDisplay.Name = "chartDisplay"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.chartDisplay.Series.Add(Series2)
        Me.chartDisplay.Size = New System.Drawing.Size(312, 182)
        Me.chartDisplay.TabIndex = 1
        Me.chartDisplay.Text = "Chart5"
        '
        'tabAnalyseMe
        '
        Me.tabAnalyseMe.Controls.Add(Me.TableLayoutPanelDCS17)
        Me.tabAnalyseMe.Location = New System.Drawing.Point(4, 41)
        Me.tabAnalyseMe.Name = "tabAnalyseMe"
        Me.tabAnalyseMe.Size = New System.Drawing.Size(587, 513)
        Me.tabAnalyseMe.TabIndex = 3
        Me.tabAnalyseMe.Text = "Analyse me"
        Me.tabAnalyseMe.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS17
        '
        Me.TableLayoutPanelDCS17.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanelDCS17.ColumnCount = 3
        Me.TableLayoutPanelDCS17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.042179!))
        Me.TableLayoutPanelDCS17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 95.95782!))
        Me.TableLayoutPanelDCS17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanelDCS17.Controls.Add(Me.lblAnalysisheading, 1, 0)
        Me.TableLayoutPanelDCS17.Controls.Add(Me.TableLayoutPanelDCS16, 1, 1)
        Me.TableLayoutPanelDCS17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS17.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS17.Name = "TableLayoutPanelDCS17"
        Me.TableLayoutPanelDCS17.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanelDCS17.RowCount = 3
        Me.TableLayoutPanelDCS17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.670782!))
        Me.TableLayoutPanelDCS17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.32922!))
        Me.TableLayoutPanelDCS17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS17.Size = New System.Drawing.Size(587, 513)
        Me.TableLayoutPanelDCS17.TabIndex = 1
        '
        'lblAnalysisheading
        '
        Me.lblAnalysisheading.AutoSize = True
        Me.lblAnalysisheading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAnalysisheading.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnalysisheading.Location = New System.Drawing.Point(32, 11)
        Me.lblAnalysisheading.Margin = New System.Windows.Forms.Padding(5)
        Me.lblAnalysisheading.Name = "lblAnalysisheading"
        Me.lblAnalysisheading.Size = New System.Drawing.Size(476, 36)
        Me.lblAnalysisheading.TabIndex = 56
        Me.lblAnalysisheading.Text = "Smart Business Analyser"
        Me.lblAnalysisheading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS16
        '
        Me.TableLayoutPanelDCS16.AutoScroll = True
        Me.TableLayoutPanelDCS16.ColumnCount = 2
        Me.TableLayoutPanelDCS16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.36293!))
        Me.TableLayoutPanelDCS16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.63707!))
        Me.TableLayoutPanelDCS16.Controls.Add(Me.dgvDroppedCustomers, 1, 5)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.LabelDCS19, 0, 5)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.dgvTopCustomers, 1, 4)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.lblTopCustomers, 0, 4)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.LabelDCS17, 0, 3)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.dgvthisYearSalesVsLastYear, 1, 3)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.chartSales30Days, 1, 2)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.lblTodaysSales, 0, 2)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.chartRepeatcustomer, 1, 1)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.lblrepeatCustomers, 0, 1)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.LBLnEWcUSTOMER, 0, 0)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.ChartnewCustomers, 1, 0)
        Me.TableLayoutPanelDCS16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS16.Location = New System.Drawing.Point(30, 56)
        Me.TableLayoutPanelDCS16.Name = "TableLayoutPanelDCS16"
        Me.TableLayoutPanelDCS16.RowCount = 10
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanelDCS16.Size = New System.Drawing.Size(480, 426)
        Me.TableLayoutPanelDCS16.TabIndex = 57
        '
        'dgvDroppedCustomers
        '
        Me.dgvDroppedCustomers.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDroppedCustomers.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvDroppedCustomers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDroppedCustomers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDroppedCustomers.ColumnHeadersVisible = False
        Me.dgvDroppedCustomers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDroppedCustomers.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDroppedCustomers.Location = New System.Drawing.Point(170, 1005)
        Me.dgvDroppedCustomers.Margin = New System.Windows.Forms.Padding(5)
        Me.dgvDroppedCustomers.MultiSelect = False
        Me.dgvDroppedCustomers.Name = "dgvDroppedCustomers"
        Me.dgvDroppedCustomers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvDroppedCustomers.Size = New System.Drawing.Size(307, 190)
        Me.dgvDroppedCustomers.TabIndex = 60
        '
        'LabelDCS19
        '
        Me.LabelDCS19.AutoSize = True
        Me.LabelDCS19.DisableRightButtonSwap = False
        Me.LabelDCS19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS19.Location = New System.Drawing.Point(3, 1000)
        Me.LabelDCS19.Name = "LabelDCS19"
        Me.LabelDCS19.SecondaryText = Nothing
        Me.LabelDCS19.Size = New System.Drawing.Size(159, 200)
        Me.LabelDCS19.TabIndex = 59
        Me.LabelDCS19.Text = "Dropped Customers"
        '
        'dgvTopCustomers
        '
        Me.dgvTopCustomers.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTopCustomers.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvTopCustomers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTopCustomers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTopCustomers.ColumnHeadersVisible = False
        Me.dgvTopCustomers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTopCustomers.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTopCustomers.Location = New System.Drawing.Point(170, 805)
        Me.dgvTopCustomers.Margin = New System.Windows.Forms.Padding(5)
        Me.dgvTopCustomers.MultiSelect = False
        Me.dgvTopCustomers.Name = "dgvTopCustomers"
        Me.dgvTopCustomers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvTopCustomers.Size = New System.Drawing.Size(307, 190)
        Me.dgvTopCustomers.TabIndex = 58
        '
        'lblTopCustomers
        '
        Me.lblTopCustomers.AutoSize = True
        Me.lblTopCustomers.DisableRightButtonSwap = False
        Me.lblTopCustomers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTopCustomers.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopCustomers.Location = New System.Drawing.Point(3, 800)
        Me.lblTopCustomers.Name = "lblTopCustomers"
        Me.lblTopCustomers.SecondaryText = Nothing
        Me.lblTopCustomers.Size = New System.Drawing.Size(159, 200)
        Me.lblTopCustomers.TabIndex = 57
        Me.lblTopCustomers.Text = "Top 20 Customers. ( Keep good relation with them"
        '
        'LabelDCS17
        '
        Me.LabelDCS17.AutoSize = True
        Me.LabelDCS17.DisableRightButtonSwap = False
        Me.LabelDCS17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS17.Location = New System.Drawing.Point(5, 605)
        Me.LabelDCS17.Margin = New System.Windows.Forms.Padding(5)
        Me.LabelDCS17.Name = "LabelDCS17"
        Me.LabelDCS17.SecondaryText = Nothing
        Me.LabelDCS17.Size = New System.Drawing.Size(155, 190)
        Me.LabelDCS17.TabIndex = 56
        Me.LabelDCS17.Text = "Sales Comparison With last year"
        Me.LabelDCS17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvthisYearSalesVsLastYear
        '
        Me.dgvthisYearSalesVsLastYear.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvthisYearSalesVsLastYear.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvthisYearSalesVsLastYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvthisYearSalesVsLastYear.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvthisYearSalesVsLastYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvthisYearSalesVsLastYear.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvthisYearSalesVsLastYear.Location = New System.Drawing.Point(170, 605)
        Me.dgvthisYearSalesVsLastYear.Margin = New System.Windows.Forms.Padding(5)
        Me.dgvthisYearSalesVsLastYear.MultiSelect = False
        Me.dgvthisYearSalesVsLastYear.Name = "dgvthisYearSalesVsLastYear"
        Me.dgvthisYearSalesVsLastYear.RowHeadersVisible = False
        Me.dgvthisYearSalesVsLastYear.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvthisYearSalesVsLastYear.Size = New System.Drawing.Size(307, 190)
        Me.dgvthisYearSalesVsLastYear.TabIndex = 55
        '
        'chartSales30Days
        '
        ChartArea3.Name = "ChartArea1"
        Me.chartSales30Days.ChartAreas.Add(ChartArea3)
        Me.chartSales30Days.Dock = System.Windows.Forms.DockStyle.Fill
        Legend3.Name = "Legend1"
        Me.chartSales30Days.Legends.Add(Legend3)
        Me.chartSales30Days.Location = New System.Drawing.Point(168, 403)
        Me.chartSales30Days.Name = "chartSales30Days"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.chartSales30Days.Series.Add(Series3)
        Me.chartSales30Days.Size = New System.Drawing.Size(311, 194)
        Me.chartSales30Days.TabIndex = 5
        Me.chartSales30Days.Text = "Chart7"
        '
        'lblTodaysSales
        '
        Me.lblTodaysSales.AutoSize = True
        Me.lblTodaysSales.DisableRightButtonSwap = False
        Me.lblTodaysSales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTodaysSales.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTodaysSales.Location = New System.Drawing.Point(5, 405)
        Me.lblTodaysSales.Margin = New System.Windows.Forms.Padding(5)
        Me.lblTodaysSales.Name = "lblTodaysSales"
        Me.lblTodaysSales.SecondaryText = Nothing
        Me.lblTodaysSales.Size = New System.Drawing.Size(155, 190)
        Me.lblTodaysSales.TabIndex = 4
        Me.lblTodaysSales.Text = "You have a short of bill on today compared to average Balance"
        Me.lblTodaysSales.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chartRepeatcustomer
        '
        ChartArea15.Name = "ChartArea1"
        Me.chartRepeatcustomer.ChartAreas.Add(ChartArea15)
        Me.chartRepeatcustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Legend15.Name = "Legend1"
        Me.chartRepeatcustomer.Legends.Add(Legend15)
        Me.chartRepeatcustomer.Location = New System.Drawing.Point(168, 203)
        Me.chartRepeatcustomer.Name = "chartRepeatcustomer"
        Series15.ChartArea = "ChartArea1"
        Series15.Legend = "Legend1"
        Series15.Name = "Series1"
        Me.chartRepeatcustomer.Series.Add(Series15)
        Me.chartRepeatcustomer.Size = New System.Drawing.Size(311, 194)
        Me.chartRepeatcustomer.TabIndex = 3
        Me.chartRepeatcustomer.Text = "Chart6"
        '
        'lblrepeatCustomers
        '
        Me.lblrepeatCustomers.AutoSize = True
        Me.lblrepeatCustomers.DisableRightButtonSwap = False
        Me.lblrepeatCustomers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrepeatCustomers.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrepeatCustomers.Location = New System.Drawing.Point(5, 205)
        Me.lblrepeatCustomers.Margin = New System.Windows.Forms.Padding(5)
        Me.lblrepeatCustomers.Name = "lblrepeatCustomers"
        Me.lblrepeatCustomers.SecondaryText = Nothing
        Me.lblrepeatCustomers.Size = New System.Drawing.Size(155, 190)
        Me.lblrepeatCustomers.TabIndex = 2
        Me.lblrepeatCustomers.Text = "You have 20  Repeat Customers"
        Me.lblrepeatCustomers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBLnEWcUSTOMER
        '
        Me.LBLnEWcUSTOMER.AutoSize = True
        Me.LBLnEWcUSTOMER.DisableRightButtonSwap = False
        Me.LBLnEWcUSTOMER.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLnEWcUSTOMER.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLnEWcUSTOMER.Location = New System.Drawing.Point(5, 5)
        Me.LBLnEWcUSTOMER.Margin = New System.Windows.Forms.Padding(5)
        Me.LBLnEWcUSTOMER.Name = "LBLnEWcUSTOMER"
        Me.LBLnEWcUSTOMER.SecondaryText = Nothing
        Me.LBLnEWcUSTOMER.Size = New System.Drawing.Size(155, 190)
        Me.LBLnEWcUSTOMER.TabIndex = 0
        Me.LBLnEWcUSTOMER.Text = "You have 3 new customers"
        Me.LBLnEWcUSTOMER.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChartnewCustomers
        '
        ChartArea16.Name = "ChartArea1"
        Me.ChartnewCustomers.ChartAreas.Add(ChartArea16)
        Me.ChartnewCustomers.Dock = System.Windows.Forms.DockStyle.Fill
        Legend16.Name = "Legend1"
        Me.ChartnewCustomers.Legends.Add(Legend16)
        Me.ChartnewCustomers.Location = New System.Drawing.Point(168, 3)
        Me.ChartnewCustomers.Name = "ChartnewCustomers"
        Series16.ChartArea = "ChartArea1"
        Series16.Legend = "Legend1"
        Series16.Name = "Series1"
        Me.ChartnewCustomers.Series.Add(Series16)
        Me.ChartnewCustomers.Size = New System.Drawing.Size(311, 194)
        Me.ChartnewCustomers.TabIndex = 1
        Me.ChartnewCustomers.Text = "Chart5"
        '
        'tabStockRequests
        '
        Me.tabStockRequests.Location = New System.Drawing.Point(4, 41)
        Me.tabStockRequests.Name = "tabStockRequests"
        Me.tabStockRequests.Size = New System.Drawing.Size(587, 513)
        Me.tabStockRequests.TabIndex = 4
        Me.tabStockRequests.Text = "Pending Stock Requests"
        Me.tabStockRequests.UseVisualStyleBackColor = True
        '
        'TabAuthorisation
        '
        Me.TabAuthorisation.Location = New System.Drawing.Point(4, 41)
        Me.TabAuthorisation.Name = "TabAuthorisation"
        Me.TabAuthorisation.Size = New System.Drawing.Size(587, 513)
        Me.TabAuthorisation.TabIndex = 5
        Me.TabAuthorisation.Text = "Waiting for Authorisations"
        Me.TabAuthorisation.UseVisualStyleBackColor = True
        '
        'tabItemExpiry
        '
        Me.tabItemExpiry.BackColor = System.Drawing.Color.PeachPuff
        Me.tabItemExpiry.Controls.Add(Me.dgvExpiryItems)
        Me.tabItemExpiry.Location = New System.Drawing.Point(4, 41)
        Me.tabItemExpiry.Name = "tabItemExpiry"
        Me.tabItemExpiry.Padding = New System.Windows.Forms.Padding(3)
        Me.tabItemExpiry.Size = New System.Drawing.Size(587, 513)
        Me.tabItemExpiry.TabIndex = 6
        Me.tabItemExpiry.Text = "Expired Item Notification"
        '
        'dgvExpiryItems
        '
        Me.dgvExpiryItems.AllowUserToAddRows = False
        Me.dgvExpiryItems.AllowUserToDeleteRows = False
        Me.dgvExpiryItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExpiryItems.Location = New System.Drawing.Point(25, 29)
        Me.dgvExpiryItems.Name = "dgvExpiryItems"
        Me.dgvExpiryItems.ReadOnly = True
        Me.dgvExpiryItems.Size = New System.Drawing.Size(509, 363)
        Me.dgvExpiryItems.TabIndex = 1
        '
        'TbVisitedSuppliers
        '
        Me.TbVisitedSuppliers.Controls.Add(Me.dgvVisitedSuppliers)
        Me.TbVisitedSuppliers.Location = New System.Drawing.Point(4, 41)
        Me.TbVisitedSuppliers.Name = "TbVisitedSuppliers"
        Me.TbVisitedSuppliers.Size = New System.Drawing.Size(587, 513)
        Me.TbVisitedSuppliers.TabIndex = 7
        Me.TbVisitedSuppliers.Text = "Visited Suppliers"
        Me.TbVisitedSuppliers.UseVisualStyleBackColor = True
        '
        'dgvVisitedSuppliers
        '
        Me.dgvVisitedSuppliers.AllowUserToAddRows = False
        Me.dgvVisitedSuppliers.AllowUserToDeleteRows = False
        Me.dgvVisitedSuppliers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVisitedSuppliers.Location = New System.Drawing.Point(81, 98)
        Me.dgvVisitedSuppliers.Name = "dgvVisitedSuppliers"
        Me.dgvVisitedSuppliers.ReadOnly = True
        Me.dgvVisitedSuppliers.Size = New System.Drawing.Size(412, 150)
        Me.dgvVisitedSuppliers.TabIndex = 0
        '
        'tlpTopBoxes
        '
        Me.tlpTopBoxes.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpTopBoxes.ColumnCount = 4
        Me.tlpTopBoxes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTopBoxes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTopBoxes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTopBoxes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTopBoxes.Controls.Add(Me.TableLayoutPanel5, 3, 0)
        Me.tlpTopBoxes.Controls.Add(Me.TableLayoutPanel4, 2, 0)
        Me.tlpTopBoxes.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.tlpTopBoxes.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.tlpTopBoxes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTopBoxes.Location = New System.Drawing.Point(231, 3)
        Me.tlpTopBoxes.Name = "tlpTopBoxes"
        Me.tlpTopBoxes.RowCount = 1
        Me.tlpTopBoxes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTopBoxes.Size = New System.Drawing.Size(595, 102)
        Me.tlpTopBoxes.TabIndex = 4
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.89933!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.10067!))
        Me.TableLayoutPanel5.Controls.Add(Me.txtSuppliers, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblPyable, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.PictureBox5, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(448, 4)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 41.86047!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 58.13953!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(143, 94)
        Me.TableLayoutPanel5.TabIndex = 3
        '
        'txtSuppliers
        '
        Me.txtSuppliers.AutoSize = True
        Me.txtSuppliers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSuppliers.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuppliers.Location = New System.Drawing.Point(54, 44)
        Me.txtSuppliers.Margin = New System.Windows.Forms.Padding(5)
        Me.txtSuppliers.Name = "txtSuppliers"
        Me.txtSuppliers.Size = New System.Drawing.Size(84, 45)
        Me.txtSuppliers.TabIndex = 0
        Me.txtSuppliers.Text = "0000"
        Me.txtSuppliers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPyable
        '
        Me.lblPyable.AutoSize = True
        Me.lblPyable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPyable.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPyable.Location = New System.Drawing.Point(52, 3)
        Me.lblPyable.Margin = New System.Windows.Forms.Padding(3)
        Me.lblPyable.Name = "lblPyable"
        Me.lblPyable.Size = New System.Drawing.Size(88, 33)
        Me.lblPyable.TabIndex = 1
        Me.lblPyable.Text = "Payables"
        Me.lblPyable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox5
        '
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.TableLayoutPanel5.SetRowSpan(Me.PictureBox5, 2)
        Me.PictureBox5.Size = New System.Drawing.Size(49, 94)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox5.TabIndex = 2
        Me.PictureBox5.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.89933!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.10067!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtCustomers, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox4, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(300, 4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 41.86047!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 58.13953!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(141, 94)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'txtCustomers
        '
        Me.txtCustomers.AutoSize = True
        Me.txtCustomers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCustomers.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomers.Location = New System.Drawing.Point(54, 44)
        Me.txtCustomers.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCustomers.Name = "txtCustomers"
        Me.txtCustomers.Size = New System.Drawing.Size(82, 45)
        Me.txtCustomers.TabIndex = 0
        Me.txtCustomers.Text = "0000"
        Me.txtCustomers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(52, 3)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 33)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Receivables"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox4
        '
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.TableLayoutPanel4.SetRowSpan(Me.PictureBox4, 2)
        Me.PictureBox4.Size = New System.Drawing.Size(49, 94)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 2
        Me.PictureBox4.TabStop = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.89933!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.10067!))
        Me.TableLayoutPanel3.Controls.Add(Me.txtBankBalance, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox3, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(152, 4)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 41.86047!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 58.13953!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(141, 94)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'txtBankBalance
        '
        Me.txtBankBalance.AutoSize = True
        Me.txtBankBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBankBalance.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankBalance.Location = New System.Drawing.Point(54, 44)
        Me.txtBankBalance.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBankBalance.Name = "txtBankBalance"
        Me.txtBankBalance.Size = New System.Drawing.Size(82, 45)
        Me.txtBankBalance.TabIndex = 0
        Me.txtBankBalance.Text = "0000"
        Me.txtBankBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(52, 3)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 33)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Bank"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox3
        '
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.TableLayoutPanel3.SetRowSpan(Me.PictureBox3, 2)
        Me.PictureBox3.Size = New System.Drawing.Size(49, 94)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.89933!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.10067!))
        Me.TableLayoutPanel2.Controls.Add(Me.txtCashBalance, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 41.86047!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 58.13953!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(141, 94)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'txtCashBalance
        '
        Me.txtCashBalance.AutoSize = True
        Me.txtCashBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCashBalance.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashBalance.Location = New System.Drawing.Point(54, 44)
        Me.txtCashBalance.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCashBalance.Name = "txtCashBalance"
        Me.txtCashBalance.Size = New System.Drawing.Size(82, 45)
        Me.txtCashBalance.TabIndex = 0
        Me.txtCashBalance.Text = "0000"
        Me.txtCashBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(52, 3)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 33)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Cash"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.TableLayoutPanel2.SetRowSpan(Me.PictureBox2, 2)
        Me.PictureBox2.Size = New System.Drawing.Size(49, 94)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'tlpUserZone
        '
        Me.tlpUserZone.BackColor = System.Drawing.Color.Transparent
        Me.tlpUserZone.ColumnCount = 1
        Me.tlpUserZone.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpUserZone.Controls.Add(Me.GroupBox1, 0, 1)
        Me.tlpUserZone.Controls.Add(Me.tlpUnclearedBalance, 0, 0)
        Me.tlpUserZone.Controls.Add(Me.tllpTodaysInflow, 0, 2)
        Me.tlpUserZone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpUserZone.Location = New System.Drawing.Point(832, 3)
        Me.tlpUserZone.Name = "tlpUserZone"
        Me.tlpUserZone.RowCount = 3
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.tlpUserZone, 2)
        Me.tlpUserZone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.tlpUserZone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.tlpUserZone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 213.0!))
        Me.tlpUserZone.Size = New System.Drawing.Size(225, 666)
        Me.tlpUserZone.TabIndex = 13
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbldate)
        Me.GroupBox1.Controls.Add(Me.TrackBar1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(3, 97)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(219, 75)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'lbldate
        '
        Me.lbldate.AutoSize = True
        Me.lbldate.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldate.Location = New System.Drawing.Point(25, 56)
        Me.lbldate.Margin = New System.Windows.Forms.Padding(15, 20, 15, 20)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(124, 17)
        Me.lbldate.TabIndex = 7
        Me.lbldate.Text = "Todays Dash Board"
        '
        'TrackBar1
        '
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(12, 7)
        Me.TrackBar1.Maximum = 3
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(175, 45)
        Me.TrackBar1.TabIndex = 6
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'tlpUnclearedBalance
        '
        Me.tlpUnclearedBalance.BackColor = System.Drawing.Color.Transparent
        Me.tlpUnclearedBalance.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpUnclearedBalance.ColumnCount = 2
        Me.tlpUnclearedBalance.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpUnclearedBalance.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpUnclearedBalance.Controls.Add(Me.txtUnclearedReceivable, 0, 2)
        Me.tlpUnclearedBalance.Controls.Add(Me.txtUnclearedPayable, 0, 2)
        Me.tlpUnclearedBalance.Controls.Add(Me.Label3, 0, 1)
        Me.tlpUnclearedBalance.Controls.Add(Me.Label2, 0, 0)
        Me.tlpUnclearedBalance.Controls.Add(Me.Label4, 1, 1)
        Me.tlpUnclearedBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpUnclearedBalance.Location = New System.Drawing.Point(3, 3)
        Me.tlpUnclearedBalance.Name = "tlpUnclearedBalance"
        Me.tlpUnclearedBalance.RowCount = 3
        Me.tlpUnclearedBalance.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpUnclearedBalance.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 26.31579!))
        Me.tlpUnclearedBalance.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.78947!))
        Me.tlpUnclearedBalance.Size = New System.Drawing.Size(219, 88)
        Me.tlpUnclearedBalance.TabIndex = 7
        '
        'txtUnclearedReceivable
        '
        Me.txtUnclearedReceivable.AutoSize = True
        Me.txtUnclearedReceivable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUnclearedReceivable.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnclearedReceivable.Location = New System.Drawing.Point(6, 57)
        Me.txtUnclearedReceivable.Margin = New System.Windows.Forms.Padding(5)
        Me.txtUnclearedReceivable.Name = "txtUnclearedReceivable"
        Me.txtUnclearedReceivable.Size = New System.Drawing.Size(98, 25)
        Me.txtUnclearedReceivable.TabIndex = 12
        Me.txtUnclearedReceivable.Text = "0000"
        '
        'txtUnclearedPayable
        '
        Me.txtUnclearedPayable.AutoSize = True
        Me.txtUnclearedPayable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUnclearedPayable.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnclearedPayable.Location = New System.Drawing.Point(115, 57)
        Me.txtUnclearedPayable.Margin = New System.Windows.Forms.Padding(5)
        Me.txtUnclearedPayable.Name = "txtUnclearedPayable"
        Me.txtUnclearedPayable.Size = New System.Drawing.Size(98, 25)
        Me.txtUnclearedPayable.TabIndex = 11
        Me.txtUnclearedPayable.Text = "0000"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 32)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Receivable"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpUnclearedBalance.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Uncleared Balance"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(113, 32)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Payable"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tllpTodaysInflow
        '
        Me.tllpTodaysInflow.BackColor = System.Drawing.Color.Transparent
        Me.tllpTodaysInflow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tllpTodaysInflow.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tllpTodaysInflow.ColumnCount = 2
        Me.tllpTodaysInflow.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.54128!))
        Me.tllpTodaysInflow.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.45872!))
        Me.tllpTodaysInflow.Controls.Add(Me.txtProfitAmount, 0, 4)
        Me.tllpTodaysInflow.Controls.Add(Me.Label32, 0, 4)
        Me.tllpTodaysInflow.Controls.Add(Me.txtSaleValue, 1, 3)
        Me.tllpTodaysInflow.Controls.Add(Me.Label11, 0, 3)
        Me.tllpTodaysInflow.Controls.Add(Me.TableLayoutPanelDCS13, 0, 5)
        Me.tllpTodaysInflow.Controls.Add(Me.Label28, 0, 2)
        Me.tllpTodaysInflow.Controls.Add(Me.txtCashInflow, 1, 1)
        Me.tllpTodaysInflow.Controls.Add(Me.Label30, 0, 1)
        Me.tllpTodaysInflow.Controls.Add(Me.txtCashOutflow, 1, 2)
        Me.tllpTodaysInflow.Controls.Add(Me.TableLayoutPanelDCS12, 0, 0)
        Me.tllpTodaysInflow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tllpTodaysInflow.Location = New System.Drawing.Point(3, 178)
        Me.tllpTodaysInflow.Name = "tllpTodaysInflow"
        Me.tllpTodaysInflow.RowCount = 6
        Me.tllpTodaysInflow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tllpTodaysInflow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tllpTodaysInflow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tllpTodaysInflow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tllpTodaysInflow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tllpTodaysInflow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tllpTodaysInflow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tllpTodaysInflow.Size = New System.Drawing.Size(219, 485)
        Me.tllpTodaysInflow.TabIndex = 57
        '
        'txtProfitAmount
        '
        Me.txtProfitAmount.AutoSize = True
        Me.txtProfitAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProfitAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfitAmount.Location = New System.Drawing.Point(114, 326)
        Me.txtProfitAmount.Margin = New System.Windows.Forms.Padding(5)
        Me.txtProfitAmount.Name = "txtProfitAmount"
        Me.txtProfitAmount.Size = New System.Drawing.Size(99, 69)
        Me.txtProfitAmount.TabIndex = 17
        Me.txtProfitAmount.Text = "0000"
        Me.txtProfitAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(4, 324)
        Me.Label32.Margin = New System.Windows.Forms.Padding(3)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(101, 73)
        Me.Label32.TabIndex = 16
        Me.Label32.Text = "Profit Amount"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSaleValue
        '
        Me.txtSaleValue.AutoSize = True
        Me.txtSaleValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSaleValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaleValue.Location = New System.Drawing.Point(114, 246)
        Me.txtSaleValue.Margin = New System.Windows.Forms.Padding(5)
        Me.txtSaleValue.Name = "txtSaleValue"
        Me.txtSaleValue.Size = New System.Drawing.Size(99, 69)
        Me.txtSaleValue.TabIndex = 15
        Me.txtSaleValue.Text = "0000"
        Me.txtSaleValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 244)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 73)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Sale Value"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS13
        '
        Me.TableLayoutPanelDCS13.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelDCS13.ColumnCount = 2
        Me.tllpTodaysInflow.SetColumnSpan(Me.TableLayoutPanelDCS13, 2)
        Me.TableLayoutPanelDCS13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS13.Controls.Add(Me.txtCashClosingBalance, 0, 1)
        Me.TableLayoutPanelDCS13.Controls.Add(Me.Label27, 0, 0)
        Me.TableLayoutPanelDCS13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS13.Location = New System.Drawing.Point(4, 404)
        Me.TableLayoutPanelDCS13.Name = "TableLayoutPanelDCS13"
        Me.TableLayoutPanelDCS13.RowCount = 2
        Me.TableLayoutPanelDCS13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.61404!))
        Me.TableLayoutPanelDCS13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.38596!))
        Me.TableLayoutPanelDCS13.Size = New System.Drawing.Size(211, 77)
        Me.TableLayoutPanelDCS13.TabIndex = 13
        '
        'txtCashClosingBalance
        '
        Me.txtCashClosingBalance.AutoSize = True
        Me.txtCashClosingBalance.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelDCS13.SetColumnSpan(Me.txtCashClosingBalance, 2)
        Me.txtCashClosingBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCashClosingBalance.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashClosingBalance.Location = New System.Drawing.Point(5, 40)
        Me.txtCashClosingBalance.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCashClosingBalance.Name = "txtCashClosingBalance"
        Me.txtCashClosingBalance.Size = New System.Drawing.Size(201, 32)
        Me.txtCashClosingBalance.TabIndex = 4
        Me.txtCashClosingBalance.Text = "0000"
        Me.txtCashClosingBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelDCS13.SetColumnSpan(Me.Label27, 2)
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 3)
        Me.Label27.Margin = New System.Windows.Forms.Padding(3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(205, 29)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Closing Cash Balance"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(4, 164)
        Me.Label28.Margin = New System.Windows.Forms.Padding(3)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(101, 73)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Cash OutFlow"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCashInflow
        '
        Me.txtCashInflow.AutoSize = True
        Me.txtCashInflow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCashInflow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashInflow.Location = New System.Drawing.Point(114, 86)
        Me.txtCashInflow.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCashInflow.Name = "txtCashInflow"
        Me.txtCashInflow.Size = New System.Drawing.Size(99, 69)
        Me.txtCashInflow.TabIndex = 3
        Me.txtCashInflow.Text = "0000"
        Me.txtCashInflow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(4, 84)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(101, 73)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Cash Inflow"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCashOutflow
        '
        Me.txtCashOutflow.AutoSize = True
        Me.txtCashOutflow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCashOutflow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashOutflow.Location = New System.Drawing.Point(114, 166)
        Me.txtCashOutflow.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCashOutflow.Name = "txtCashOutflow"
        Me.txtCashOutflow.Size = New System.Drawing.Size(99, 69)
        Me.txtCashOutflow.TabIndex = 6
        Me.txtCashOutflow.Text = "0000"
        Me.txtCashOutflow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS12
        '
        Me.TableLayoutPanelDCS12.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelDCS12.ColumnCount = 2
        Me.tllpTodaysInflow.SetColumnSpan(Me.TableLayoutPanelDCS12, 2)
        Me.TableLayoutPanelDCS12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS12.Controls.Add(Me.txtCashOpBalance, 0, 1)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.Label39, 0, 0)
        Me.TableLayoutPanelDCS12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS12.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanelDCS12.Name = "TableLayoutPanelDCS12"
        Me.TableLayoutPanelDCS12.RowCount = 2
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.61404!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.38596!))
        Me.TableLayoutPanelDCS12.Size = New System.Drawing.Size(211, 73)
        Me.TableLayoutPanelDCS12.TabIndex = 12
        '
        'txtCashOpBalance
        '
        Me.txtCashOpBalance.AutoSize = True
        Me.txtCashOpBalance.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelDCS12.SetColumnSpan(Me.txtCashOpBalance, 2)
        Me.txtCashOpBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCashOpBalance.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashOpBalance.Location = New System.Drawing.Point(5, 38)
        Me.txtCashOpBalance.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCashOpBalance.Name = "txtCashOpBalance"
        Me.txtCashOpBalance.Size = New System.Drawing.Size(201, 30)
        Me.txtCashOpBalance.TabIndex = 4
        Me.txtCashOpBalance.Text = "0000"
        Me.txtCashOpBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelDCS12.SetColumnSpan(Me.Label39, 2)
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(3, 3)
        Me.Label39.Margin = New System.Windows.Forms.Padding(3)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(205, 27)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "Opening Cash Balance"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpLeftButton
        '
        Me.tlpLeftButton.AutoScroll = True
        Me.tlpLeftButton.ColumnCount = 2
        Me.tlpLeftButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLeftButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS23, 0, 11)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS22, 0, 11)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS19, 0, 11)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS21, 0, 10)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS20, 0, 9)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS18, 0, 8)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS11, 0, 7)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS10, 0, 6)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS9, 0, 5)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS7, 0, 4)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS6, 0, 3)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS5, 0, 2)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS4, 0, 1)
        Me.tlpLeftButton.Controls.Add(Me.TableLayoutPanelDCS2, 0, 0)
        Me.tlpLeftButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLeftButton.Location = New System.Drawing.Point(3, 3)
        Me.tlpLeftButton.Name = "tlpLeftButton"
        Me.tlpLeftButton.RowCount = 12
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.tlpLeftButton, 2)
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.tlpLeftButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.tlpLeftButton.Size = New System.Drawing.Size(222, 666)
        Me.tlpLeftButton.TabIndex = 14
        '
        'TableLayoutPanelDCS18
        '
        Me.TableLayoutPanelDCS18.ColumnCount = 2
        Me.TableLayoutPanelDCS18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS18.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanelDCS18.Controls.Add(Me.LabelDCS10, 1, 0)
        Me.TableLayoutPanelDCS18.Location = New System.Drawing.Point(3, 403)
        Me.TableLayoutPanelDCS18.Name = "TableLayoutPanelDCS18"
        Me.TableLayoutPanelDCS18.RowCount = 1
        Me.TableLayoutPanelDCS18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS18.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS18.TabIndex = 15
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(142, 38)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Re Order Items"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LabelDCS10
        '
        Me.LabelDCS10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS10.DisableRightButtonSwap = False
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS10.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS10.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.SecondaryText = Nothing
        Me.LabelDCS10.Size = New System.Drawing.Size(45, 38)
        Me.LabelDCS10.TabIndex = 1
        Me.LabelDCS10.Text = "0"
        Me.LabelDCS10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS11
        '
        Me.TableLayoutPanelDCS11.ColumnCount = 2
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS11.Controls.Add(Me.btnComparisons, 0, 0)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.LabelDCS8, 1, 0)
        Me.TableLayoutPanelDCS11.Location = New System.Drawing.Point(3, 353)
        Me.TableLayoutPanelDCS11.Name = "TableLayoutPanelDCS11"
        Me.TableLayoutPanelDCS11.RowCount = 1
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS11.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS11.TabIndex = 14
        '
        'btnComparisons
        '
        Me.btnComparisons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnComparisons.FlatAppearance.BorderSize = 0
        Me.btnComparisons.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnComparisons.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComparisons.Image = CType(resources.GetObject("btnComparisons.Image"), System.Drawing.Image)
        Me.btnComparisons.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnComparisons.Location = New System.Drawing.Point(3, 3)
        Me.btnComparisons.Name = "btnComparisons"
        Me.btnComparisons.Size = New System.Drawing.Size(142, 38)
        Me.btnComparisons.TabIndex = 0
        Me.btnComparisons.Text = "Comparisons"
        Me.btnComparisons.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnComparisons.UseVisualStyleBackColor = True
        '
        'LabelDCS8
        '
        Me.LabelDCS8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS8.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS8.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(45, 38)
        Me.LabelDCS8.TabIndex = 1
        Me.LabelDCS8.Text = "0"
        Me.LabelDCS8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS10
        '
        Me.TableLayoutPanelDCS10.ColumnCount = 2
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS10.Controls.Add(Me.btnAnalyze, 0, 0)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS7, 1, 0)
        Me.TableLayoutPanelDCS10.Location = New System.Drawing.Point(3, 303)
        Me.TableLayoutPanelDCS10.Name = "TableLayoutPanelDCS10"
        Me.TableLayoutPanelDCS10.RowCount = 1
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS10.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS10.TabIndex = 13
        '
        'btnAnalyze
        '
        Me.btnAnalyze.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAnalyze.FlatAppearance.BorderSize = 0
        Me.btnAnalyze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnalyze.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnalyze.Image = CType(resources.GetObject("btnAnalyze.Image"), System.Drawing.Image)
        Me.btnAnalyze.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnalyze.Location = New System.Drawing.Point(3, 3)
        Me.btnAnalyze.Name = "btnAnalyze"
        Me.btnAnalyze.Size = New System.Drawing.Size(142, 38)
        Me.btnAnalyze.TabIndex = 0
        Me.btnAnalyze.Text = "Analysze Me"
        Me.btnAnalyze.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAnalyze.UseVisualStyleBackColor = True
        '
        'LabelDCS7
        '
        Me.LabelDCS7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS7.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS7.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(45, 38)
        Me.LabelDCS7.TabIndex = 1
        Me.LabelDCS7.Text = "0"
        Me.LabelDCS7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS9
        '
        Me.TableLayoutPanelDCS9.ColumnCount = 2
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS9.Controls.Add(Me.BtnBillsonHold, 0, 0)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.LabelDCS6, 1, 0)
        Me.TableLayoutPanelDCS9.Location = New System.Drawing.Point(3, 253)
        Me.TableLayoutPanelDCS9.Name = "TableLayoutPanelDCS9"
        Me.TableLayoutPanelDCS9.RowCount = 1
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS9.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS9.TabIndex = 12
        '
        'BtnBillsonHold
        '
        Me.BtnBillsonHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnBillsonHold.FlatAppearance.BorderSize = 0
        Me.BtnBillsonHold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBillsonHold.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBillsonHold.Image = CType(resources.GetObject("BtnBillsonHold.Image"), System.Drawing.Image)
        Me.BtnBillsonHold.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBillsonHold.Location = New System.Drawing.Point(3, 3)
        Me.BtnBillsonHold.Name = "BtnBillsonHold"
        Me.BtnBillsonHold.Size = New System.Drawing.Size(142, 38)
        Me.BtnBillsonHold.TabIndex = 0
        Me.BtnBillsonHold.Text = "Bills On HOLD"
        Me.BtnBillsonHold.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBillsonHold.UseVisualStyleBackColor = True
        '
        'LabelDCS6
        '
        Me.LabelDCS6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS6.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS6.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(45, 38)
        Me.LabelDCS6.TabIndex = 1
        Me.LabelDCS6.Text = "0"
        Me.LabelDCS6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS7
        '
        Me.TableLayoutPanelDCS7.ColumnCount = 2
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS7.Controls.Add(Me.btnStockRequests, 0, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.LabelDCS5, 1, 0)
        Me.TableLayoutPanelDCS7.Location = New System.Drawing.Point(3, 203)
        Me.TableLayoutPanelDCS7.Name = "TableLayoutPanelDCS7"
        Me.TableLayoutPanelDCS7.RowCount = 1
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS7.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS7.TabIndex = 11
        '
        'btnStockRequests
        '
        Me.btnStockRequests.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnStockRequests.FlatAppearance.BorderSize = 0
        Me.btnStockRequests.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStockRequests.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockRequests.Image = CType(resources.GetObject("btnStockRequests.Image"), System.Drawing.Image)
        Me.btnStockRequests.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStockRequests.Location = New System.Drawing.Point(3, 3)
        Me.btnStockRequests.Name = "btnStockRequests"
        Me.btnStockRequests.Size = New System.Drawing.Size(142, 38)
        Me.btnStockRequests.TabIndex = 0
        Me.btnStockRequests.Text = "Stock Requests"
        Me.btnStockRequests.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStockRequests.UseVisualStyleBackColor = True
        '
        'LabelDCS5
        '
        Me.LabelDCS5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS5.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS5.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(45, 38)
        Me.LabelDCS5.TabIndex = 1
        Me.LabelDCS5.Text = "0"
        Me.LabelDCS5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS6
        '
        Me.TableLayoutPanelDCS6.ColumnCount = 2
        Me.TableLayoutPanelDCS6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnOrders, 0, 0)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.LabelDCS4, 1, 0)
        Me.TableLayoutPanelDCS6.Location = New System.Drawing.Point(3, 153)
        Me.TableLayoutPanelDCS6.Name = "TableLayoutPanelDCS6"
        Me.TableLayoutPanelDCS6.RowCount = 1
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS6.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS6.TabIndex = 10
        '
        'btnOrders
        '
        Me.btnOrders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOrders.FlatAppearance.BorderSize = 0
        Me.btnOrders.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrders.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrders.Image = CType(resources.GetObject("btnOrders.Image"), System.Drawing.Image)
        Me.btnOrders.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrders.Location = New System.Drawing.Point(3, 3)
        Me.btnOrders.Name = "btnOrders"
        Me.btnOrders.Size = New System.Drawing.Size(142, 38)
        Me.btnOrders.TabIndex = 0
        Me.btnOrders.Text = "Pending Orders"
        Me.btnOrders.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOrders.UseVisualStyleBackColor = True
        '
        'LabelDCS4
        '
        Me.LabelDCS4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS4.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS4.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(45, 38)
        Me.LabelDCS4.TabIndex = 1
        Me.LabelDCS4.Text = "0"
        Me.LabelDCS4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS5
        '
        Me.TableLayoutPanelDCS5.ColumnCount = 2
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnCheques, 0, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS3, 1, 0)
        Me.TableLayoutPanelDCS5.Location = New System.Drawing.Point(3, 103)
        Me.TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        Me.TableLayoutPanelDCS5.RowCount = 1
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS5.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS5.TabIndex = 9
        '
        'btnCheques
        '
        Me.btnCheques.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCheques.FlatAppearance.BorderSize = 0
        Me.btnCheques.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheques.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheques.Image = CType(resources.GetObject("btnCheques.Image"), System.Drawing.Image)
        Me.btnCheques.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCheques.Location = New System.Drawing.Point(3, 3)
        Me.btnCheques.Name = "btnCheques"
        Me.btnCheques.Size = New System.Drawing.Size(142, 38)
        Me.btnCheques.TabIndex = 0
        Me.btnCheques.Text = "Cheques"
        Me.btnCheques.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCheques.UseVisualStyleBackColor = True
        '
        'LabelDCS3
        '
        Me.LabelDCS3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS3.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS3.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(45, 38)
        Me.LabelDCS3.TabIndex = 1
        Me.LabelDCS3.Text = "0"
        Me.LabelDCS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 2
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.ButStatistics, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS2, 1, 0)
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(3, 53)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 1
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS4.TabIndex = 8
        '
        'ButStatistics
        '
        Me.ButStatistics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButStatistics.FlatAppearance.BorderSize = 0
        Me.ButStatistics.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButStatistics.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButStatistics.Image = CType(resources.GetObject("ButStatistics.Image"), System.Drawing.Image)
        Me.ButStatistics.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButStatistics.Location = New System.Drawing.Point(3, 3)
        Me.ButStatistics.Name = "ButStatistics"
        Me.ButStatistics.Size = New System.Drawing.Size(142, 38)
        Me.ButStatistics.TabIndex = 0
        Me.ButStatistics.Text = "Statistics"
        Me.ButStatistics.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButStatistics.UseVisualStyleBackColor = True
        '
        'LabelDCS2
        '
        Me.LabelDCS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS2.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS2.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(45, 38)
        Me.LabelDCS2.TabIndex = 1
        Me.LabelDCS2.Text = "0"
        Me.LabelDCS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 2
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.10714!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.89286!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnHome, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS1, 1, 0)
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 1
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS2.TabIndex = 0
        '
        'btnHome
        '
        Me.btnHome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnHome.FlatAppearance.BorderSize = 0
        Me.btnHome.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHome.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHome.Image = CType(resources.GetObject("btnHome.Image"), System.Drawing.Image)
        Me.btnHome.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHome.Location = New System.Drawing.Point(3, 3)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(141, 38)
        Me.btnHome.TabIndex = 0
        Me.btnHome.Text = "Home"
        Me.btnHome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHome.UseVisualStyleBackColor = True
        '
        'LabelDCS1
        '
        Me.LabelDCS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS1.Location = New System.Drawing.Point(150, 3)
        Me.LabelDCS1.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(46, 38)
        Me.LabelDCS1.TabIndex = 1
        Me.LabelDCS1.Text = "0"
        Me.LabelDCS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS12
        '
        Me.LabelDCS12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS12.DisableRightButtonSwap = False
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS12.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS12.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS12.Name = "LabelDCS12"
        Me.LabelDCS12.SecondaryText = Nothing
        Me.LabelDCS12.Size = New System.Drawing.Size(45, 37)
        Me.LabelDCS12.TabIndex = 1
        Me.LabelDCS12.Text = "0"
        Me.LabelDCS12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(3, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(142, 37)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Fast/Dead Items"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS20
        '
        Me.TableLayoutPanelDCS20.ColumnCount = 2
        Me.TableLayoutPanelDCS20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS20.Controls.Add(Me.Button3, 0, 0)
        Me.TableLayoutPanelDCS20.Controls.Add(Me.LabelDCS12, 1, 0)
        Me.TableLayoutPanelDCS20.Location = New System.Drawing.Point(3, 454)
        Me.TableLayoutPanelDCS20.Name = "TableLayoutPanelDCS20"
        Me.TableLayoutPanelDCS20.RowCount = 1
        Me.TableLayoutPanelDCS20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS20.Size = New System.Drawing.Size(199, 43)
        Me.TableLayoutPanelDCS20.TabIndex = 17
        '
        'LabelDCS13
        '
        Me.LabelDCS13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS13.DisableRightButtonSwap = False
        Me.LabelDCS13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS13.Location = New System.Drawing.Point(151, 3)
        Me.LabelDCS13.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS13.Name = "LabelDCS13"
        Me.LabelDCS13.SecondaryText = Nothing
        Me.LabelDCS13.Size = New System.Drawing.Size(45, 38)
        Me.LabelDCS13.TabIndex = 1
        Me.LabelDCS13.Text = "0"
        Me.LabelDCS13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(3, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(142, 38)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "High Value Debts"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS21
        '
        Me.TableLayoutPanelDCS21.ColumnCount = 2
        Me.TableLayoutPanelDCS21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS21.Controls.Add(Me.Button4, 0, 0)
        Me.TableLayoutPanelDCS21.Controls.Add(Me.LabelDCS13, 1, 0)
        Me.TableLayoutPanelDCS21.Location = New System.Drawing.Point(3, 503)
        Me.TableLayoutPanelDCS21.Name = "TableLayoutPanelDCS21"
        Me.TableLayoutPanelDCS21.RowCount = 1
        Me.TableLayoutPanelDCS21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS21.Size = New System.Drawing.Size(199, 44)
        Me.TableLayoutPanelDCS21.TabIndex = 18
        '
        'lblSuppliervisted
        '
        Me.lblSuppliervisted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSuppliervisted.DisableRightButtonSwap = False
        Me.lblSuppliervisted.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSuppliervisted.Location = New System.Drawing.Point(152, 3)
        Me.lblSuppliervisted.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSuppliervisted.Name = "lblSuppliervisted"
        Me.lblSuppliervisted.SecondaryText = Nothing
        Me.lblSuppliervisted.Size = New System.Drawing.Size(44, 35)
        Me.lblSuppliervisted.TabIndex = 1
        Me.lblSuppliervisted.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSupplierVisited
        '
        Me.btnSupplierVisited.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSupplierVisited.FlatAppearance.BorderSize = 0
        Me.btnSupplierVisited.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSupplierVisited.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSupplierVisited.Image = CType(resources.GetObject("btnSupplierVisited.Image"), System.Drawing.Image)
        Me.btnSupplierVisited.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSupplierVisited.Location = New System.Drawing.Point(3, 3)
        Me.btnSupplierVisited.Name = "btnSupplierVisited"
        Me.btnSupplierVisited.Size = New System.Drawing.Size(143, 35)
        Me.btnSupplierVisited.TabIndex = 0
        Me.btnSupplierVisited.Text = "Supplier Visited"
        Me.btnSupplierVisited.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSupplierVisited.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS19
        '
        Me.TableLayoutPanelDCS19.ColumnCount = 2
        Me.TableLayoutPanelDCS19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.87437!))
        Me.TableLayoutPanelDCS19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.12563!))
        Me.TableLayoutPanelDCS19.Controls.Add(Me.btnSupplierVisited, 0, 0)
        Me.TableLayoutPanelDCS19.Controls.Add(Me.lblSuppliervisted, 1, 0)
        Me.TableLayoutPanelDCS19.Location = New System.Drawing.Point(3, 601)
        Me.TableLayoutPanelDCS19.Name = "TableLayoutPanelDCS19"
        Me.TableLayoutPanelDCS19.RowCount = 1
        Me.TableLayoutPanelDCS19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS19.Size = New System.Drawing.Size(199, 41)
        Me.TableLayoutPanelDCS19.TabIndex = 19
        '
        'TableLayoutPanelDCS22
        '
        Me.TableLayoutPanelDCS22.ColumnCount = 2
        Me.TableLayoutPanelDCS22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS22.Controls.Add(Me.Button5, 0, 0)
        Me.TableLayoutPanelDCS22.Controls.Add(Me.LabelDCS11, 1, 0)
        Me.TableLayoutPanelDCS22.Location = New System.Drawing.Point(208, 553)
        Me.TableLayoutPanelDCS22.Name = "TableLayoutPanelDCS22"
        Me.TableLayoutPanelDCS22.RowCount = 1
        Me.TableLayoutPanelDCS22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS22.Size = New System.Drawing.Size(11, 42)
        Me.TableLayoutPanelDCS22.TabIndex = 20
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(3, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(2, 36)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "High Value Debts"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = True
        '
        'LabelDCS11
        '
        Me.LabelDCS11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDCS11.DisableRightButtonSwap = False
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS11.Location = New System.Drawing.Point(11, 3)
        Me.LabelDCS11.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(1, 36)
        Me.LabelDCS11.TabIndex = 1
        Me.LabelDCS11.Text = "0"
        Me.LabelDCS11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS23
        '
        Me.TableLayoutPanelDCS23.ColumnCount = 2
        Me.TableLayoutPanelDCS23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.78261!))
        Me.TableLayoutPanelDCS23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.21739!))
        Me.TableLayoutPanelDCS23.Controls.Add(Me.btnItemExpired, 0, 0)
        Me.TableLayoutPanelDCS23.Controls.Add(Me.lblItemexpired, 1, 0)
        Me.TableLayoutPanelDCS23.Location = New System.Drawing.Point(3, 553)
        Me.TableLayoutPanelDCS23.Name = "TableLayoutPanelDCS23"
        Me.TableLayoutPanelDCS23.RowCount = 1
        Me.TableLayoutPanelDCS23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS23.Size = New System.Drawing.Size(199, 42)
        Me.TableLayoutPanelDCS23.TabIndex = 21
        '
        'btnItemExpired
        '
        Me.btnItemExpired.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItemExpired.FlatAppearance.BorderSize = 0
        Me.btnItemExpired.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemExpired.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItemExpired.Image = CType(resources.GetObject("btnItemExpired.Image"), System.Drawing.Image)
        Me.btnItemExpired.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItemExpired.Location = New System.Drawing.Point(3, 3)
        Me.btnItemExpired.Name = "btnItemExpired"
        Me.btnItemExpired.Size = New System.Drawing.Size(142, 36)
        Me.btnItemExpired.TabIndex = 0
        Me.btnItemExpired.Text = "Expired Items"
        Me.btnItemExpired.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnItemExpired.UseVisualStyleBackColor = True
        '
        'lblItemexpired
        '
        Me.lblItemexpired.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemexpired.DisableRightButtonSwap = False
        Me.lblItemexpired.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemexpired.Location = New System.Drawing.Point(151, 3)
        Me.lblItemexpired.Margin = New System.Windows.Forms.Padding(3)
        Me.lblItemexpired.Name = "lblItemexpired"
        Me.lblItemexpired.SecondaryText = Nothing
        Me.lblItemexpired.Size = New System.Drawing.Size(45, 36)
        Me.lblItemexpired.TabIndex = 1
        Me.lblItemexpired.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmDashBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1076, 735)
        Me.Controls.Add(Me.Windowframe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDashBoard"
        Me.Text = "frmDashBoard"
        Me.Windowframe.ResumeLayout(False)
        Me.Windowframe.PerformLayout()
        Me.panelFrame.ResumeLayout(False)
        Me.panelFrame.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.TableLayoutPanelDCS15.ResumeLayout(False)
        Me.TableLayoutPanelDCS15.PerformLayout()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.tbDataDisplay.ResumeLayout(False)
        Me.tabSalesPurchase.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStatistics.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        CType(Me.dgvtransStat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanelDCS14.ResumeLayout(False)
        Me.TableLayoutPanelDCS14.PerformLayout()
        Me.TableLayoutPanelDCS8.ResumeLayout(False)
        Me.TableLayoutPanelDCS8.PerformLayout()
        CType(Me.chartSales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDisplay.ResumeLayout(False)
        Me.tlpGenDisplayOuter.ResumeLayout(False)
        Me.tlpGenDisplayOuter.PerformLayout()
        CType(Me.dgvDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpGenDisplayMain.ResumeLayout(False)
        Me.tabDisplayTotaling.ResumeLayout(False)
        Me.tabDisplayTotaling.PerformLayout()
        CType(Me.chartDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAnalyseMe.ResumeLayout(False)
        Me.TableLayoutPanelDCS17.ResumeLayout(False)
        Me.TableLayoutPanelDCS17.PerformLayout()
        Me.TableLayoutPanelDCS16.ResumeLayout(False)
        Me.TableLayoutPanelDCS16.PerformLayout()
        CType(Me.dgvDroppedCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTopCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvthisYearSalesVsLastYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartSales30Days, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartRepeatcustomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartnewCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabItemExpiry.ResumeLayout(False)
        CType(Me.dgvExpiryItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbVisitedSuppliers.ResumeLayout(False)
        CType(Me.dgvVisitedSuppliers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTopBoxes.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpUserZone.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpUnclearedBalance.ResumeLayout(False)
        Me.tlpUnclearedBalance.PerformLayout()
        Me.tllpTodaysInflow.ResumeLayout(False)
        Me.tllpTodaysInflow.PerformLayout()
        Me.TableLayoutPanelDCS13.ResumeLayout(False)
        Me.TableLayoutPanelDCS13.PerformLayout()
        Me.TableLayoutPanelDCS12.ResumeLayout(False)
        Me.TableLayoutPanelDCS12.PerformLayout()
        Me.tlpLeftButton.ResumeLayout(False)
        Me.TableLayoutPanelDCS18.ResumeLayout(False)
        Me.TableLayoutPanelDCS11.ResumeLayout(False)
        Me.TableLayoutPanelDCS10.ResumeLayout(False)
        Me.TableLayoutPanelDCS9.ResumeLayout(False)
        Me.TableLayoutPanelDCS7.ResumeLayout(False)
        Me.TableLayoutPanelDCS6.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS20.ResumeLayout(False)
        Me.TableLayoutPanelDCS21.ResumeLayout(False)
        Me.TableLayoutPanelDCS19.ResumeLayout(False)
        Me.TableLayoutPanelDCS22.ResumeLayout(False)
        Me.TableLayoutPanelDCS23.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
