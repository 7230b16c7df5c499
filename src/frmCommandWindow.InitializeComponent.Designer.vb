Partial Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandWindow))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpMaintanance = New System.Windows.Forms.TabPage()
        Me.btnDisableMobileSync = New System.Windows.Forms.Button()
        Me.btnEnableMobileSync = New System.Windows.Forms.Button()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.cmdJson = New System.Windows.Forms.Button()
        Me.btnCriticalupdate = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CMDMOBILEDB = New System.Windows.Forms.Button()
        Me.btnClearAllData = New System.Windows.Forms.Button()
        Me.btnOldupdate = New System.Windows.Forms.Button()
        Me.cmdAccRestructure = New System.Windows.Forms.Button()
        Me.btnStockQty = New System.Windows.Forms.Button()
        Me.btnVoucher = New System.Windows.Forms.Button()
        Me.btnTrigger = New System.Windows.Forms.Button()
        Me.btnClearTransactions = New System.Windows.Forms.Button()
        Me.btnViews = New System.Windows.Forms.Button()
        Me.btnSetforeignkeys = New System.Windows.Forms.Button()
        Me.cmdUpdateDatabase = New System.Windows.Forms.Button()
        Me.tpQueryAnalyser = New System.Windows.Forms.TabPage()
        Me.btnIntegritycheck = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btncheckdb = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.DvgData = New System.Windows.Forms.DataGridView()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.txtQuery = New DCSCustomControls.TextBoxDCS()
        Me.tpAdvancedChecking = New System.Windows.Forms.TabPage()
        Me.chkResaveCustomerOfferOnly = New System.Windows.Forms.CheckBox()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnbaseBatchUnique = New System.Windows.Forms.Button()
        Me.btnTouchBatchPatch = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnTra = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.BtnClearIntegrity = New System.Windows.Forms.Button()
        Me.chkEnableTriger = New System.Windows.Forms.CheckBox()
        Me.btnEnableDisableTrigger = New System.Windows.Forms.Button()
        Me.btncorrectstockidissue = New System.Windows.Forms.Button()
        Me.btnFlexpirnt = New System.Windows.Forms.Button()
        Me.btnUnlock = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnBatchCodeReset = New System.Windows.Forms.Button()
        Me.ResaveAccounts = New System.Windows.Forms.Button()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.cboVchtype = New DCSCustomControls.ComboBoxDCS()
        Me.BtnStockPatch = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.TabControl1.SuspendLayout()
        Me.tpMaintanance.SuspendLayout()
        Me.tpQueryAnalyser.SuspendLayout()
        CType(Me.DvgData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAdvancedChecking.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpMaintanance)
        Me.TabControl1.Controls.Add(Me.tpQueryAnalyser)
        Me.TabControl1.Controls.Add(Me.tpAdvancedChecking)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(855, 482)
        Me.TabControl1.TabIndex = 0
        '
        'tpMaintanance
        '
        Me.tpMaintanance.Controls.Add(Me.btnDisableMobileSync)
        Me.tpMaintanance.Controls.Add(Me.btnEnableMobileSync)
        Me.tpMaintanance.Controls.Add(Me.LabelDCS11)
        Me.tpMaintanance.Controls.Add(Me.cmdJson)
        Me.tpMaintanance.Controls.Add(Me.btnCriticalupdate)
        Me.tpMaintanance.Controls.Add(Me.Button1)
        Me.tpMaintanance.Controls.Add(Me.CMDMOBILEDB)
        Me.tpMaintanance.Controls.Add(Me.btnClearAllData)
        Me.tpMaintanance.Controls.Add(Me.btnOldupdate)
        Me.tpMaintanance.Controls.Add(Me.cmdAccRestructure)
        Me.tpMaintanance.Controls.Add(Me.btnStockQty)
        Me.tpMaintanance.Controls.Add(Me.btnVoucher)
        Me.tpMaintanance.Controls.Add(Me.btnTrigger)
        Me.tpMaintanance.Controls.Add(Me.btnClearTransactions)
        Me.tpMaintanance.Controls.Add(Me.btnViews)
        Me.tpMaintanance.Controls.Add(Me.btnSetforeignkeys)
        Me.tpMaintanance.Controls.Add(Me.cmdUpdateDatabase)
        Me.tpMaintanance.Location = New System.Drawing.Point(4, 22)
        Me.tpMaintanance.Name = "tpMaintanance"
        Me.tpMaintanance.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMaintanance.Size = New System.Drawing.Size(847, 456)
        Me.tpMaintanance.TabIndex = 0
        Me.tpMaintanance.Text = "Maintenance"
        Me.tpMaintanance.UseVisualStyleBackColor = True
        '
        'btnDisableMobileSync
        '
        Me.btnDisableMobileSync.Location = New System.Drawing.Point(654, 249)
        Me.btnDisableMobileSync.Name = "btnDisableMobileSync"
        Me.btnDisableMobileSync.Size = New System.Drawing.Size(129, 27)
        Me.btnDisableMobileSync.TabIndex = 19
        Me.btnDisableMobileSync.Text = "Disable Mobile Sync"
        Me.btnDisableMobileSync.UseVisualStyleBackColor = True
        '
        'btnEnableMobileSync
        '
        Me.btnEnableMobileSync.Location = New System.Drawing.Point(654, 216)
        Me.btnEnableMobileSync.Name = "btnEnableMobileSync"
        Me.btnEnableMobileSync.Size = New System.Drawing.Size(129, 27)
        Me.btnEnableMobileSync.TabIndex = 18
        Me.btnEnableMobileSync.Text = "Enable Mobile Sync"
        Me.btnEnableMobileSync.UseVisualStyleBackColor = True
        '
        'LabelDCS11
        '
        Me.LabelDCS11.AutoSize = True
        Me.LabelDCS11.DisableRightButtonSwap = False
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS11.Location = New System.Drawing.Point(3, 440)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(116, 13)
        Me.LabelDCS11.TabIndex = 17
        Me.LabelDCS11.Text = "Counter Closing Report"
        '
        'cmdJson
        '
        Me.cmdJson.Location = New System.Drawing.Point(52, 374)
        Me.cmdJson.Name = "cmdJson"
        Me.cmdJson.Size = New System.Drawing.Size(124, 34)
        Me.cmdJson.TabIndex = 16
        Me.cmdJson.Text = "J son"
        Me.cmdJson.UseVisualStyleBackColor = True
        '
        'btnCriticalupdate
        '
        Me.btnCriticalupdate.Location = New System.Drawing.Point(257, 231)
        Me.btnCriticalupdate.Name = "btnCriticalupdate"
        Me.btnCriticalupdate.Size = New System.Drawing.Size(213, 45)
        Me.btnCriticalupdate.TabIndex = 15
        Me.btnCriticalupdate.Text = "Critical Update"
        Me.btnCriticalupdate.UseVisualStyleBackColor = True
        Me.btnCriticalupdate.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(29, 225)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(207, 51)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Flood Cess updation"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CMDMOBILEDB
        '
        Me.CMDMOBILEDB.Location = New System.Drawing.Point(620, 120)
        Me.CMDMOBILEDB.Name = "CMDMOBILEDB"
        Me.CMDMOBILEDB.Size = New System.Drawing.Size(219, 53)
        Me.CMDMOBILEDB.TabIndex = 13
        Me.CMDMOBILEDB.Text = "Solbedex Connect"
        Me.CMDMOBILEDB.UseVisualStyleBackColor = True
        '
        'btnClearAllData
        '
        Me.btnClearAllData.Location = New System.Drawing.Point(620, 69)
        Me.btnClearAllData.Name = "btnClearAllData"
        Me.btnClearAllData.Size = New System.Drawing.Size(219, 45)
        Me.btnClearAllData.TabIndex = 12
        Me.btnClearAllData.Text = "Clear All Data"
        Me.btnClearAllData.UseVisualStyleBackColor = True
        '
        'btnOldupdate
        '
        Me.btnOldupdate.Location = New System.Drawing.Point(257, 18)
        Me.btnOldupdate.Name = "btnOldupdate"
        Me.btnOldupdate.Size = New System.Drawing.Size(213, 45)
        Me.btnOldupdate.TabIndex = 11
        Me.btnOldupdate.Text = "Old Update database"
        Me.btnOldupdate.UseVisualStyleBackColor = True
        '
        'cmdAccRestructure
        '
        Me.cmdAccRestructure.Location = New System.Drawing.Point(29, 171)
        Me.cmdAccRestructure.Name = "cmdAccRestructure"
        Me.cmdAccRestructure.Size = New System.Drawing.Size(207, 51)
        Me.cmdAccRestructure.TabIndex = 10
        Me.cmdAccRestructure.Text = "Restructure Accounts"
        Me.cmdAccRestructure.UseVisualStyleBackColor = True
        Me.cmdAccRestructure.Visible = False
        '
        'btnStockQty
        '
        Me.btnStockQty.Location = New System.Drawing.Point(257, 171)
        Me.btnStockQty.Name = "btnStockQty"
        Me.btnStockQty.Size = New System.Drawing.Size(213, 45)
        Me.btnStockQty.TabIndex = 8
        Me.btnStockQty.Text = "UpdateStockQty"
        Me.btnStockQty.UseVisualStyleBackColor = True
        Me.btnStockQty.Visible = False
        '
        'btnVoucher
        '
        Me.btnVoucher.Location = New System.Drawing.Point(257, 120)
        Me.btnVoucher.Name = "btnVoucher"
        Me.btnVoucher.Size = New System.Drawing.Size(213, 45)
        Me.btnVoucher.TabIndex = 7
        Me.btnVoucher.Text = "Voucher"
        Me.btnVoucher.UseVisualStyleBackColor = True
        Me.btnVoucher.Visible = False
        '
        'btnTrigger
        '
        Me.btnTrigger.Location = New System.Drawing.Point(257, 69)
        Me.btnTrigger.Name = "btnTrigger"
        Me.btnTrigger.Size = New System.Drawing.Size(213, 45)
        Me.btnTrigger.TabIndex = 5
        Me.btnTrigger.Text = "Trigger Creation"
        Me.btnTrigger.UseVisualStyleBackColor = True
        Me.btnTrigger.Visible = False
        '
        'btnClearTransactions
        '
        Me.btnClearTransactions.Location = New System.Drawing.Point(620, 18)
        Me.btnClearTransactions.Name = "btnClearTransactions"
        Me.btnClearTransactions.Size = New System.Drawing.Size(219, 45)
        Me.btnClearTransactions.TabIndex = 4
        Me.btnClearTransactions.Text = "Clear Transactions"
        Me.btnClearTransactions.UseVisualStyleBackColor = True
        '
        'btnViews
        '
        Me.btnViews.Location = New System.Drawing.Point(29, 120)
        Me.btnViews.Name = "btnViews"
        Me.btnViews.Size = New System.Drawing.Size(207, 51)
        Me.btnViews.TabIndex = 3
        Me.btnViews.Text = "Views"
        Me.btnViews.UseVisualStyleBackColor = True
        Me.btnViews.Visible = False
        '
        'btnSetforeignkeys
        '
        Me.btnSetforeignkeys.Location = New System.Drawing.Point(29, 69)
        Me.btnSetforeignkeys.Name = "btnSetforeignkeys"
        Me.btnSetforeignkeys.Size = New System.Drawing.Size(207, 51)
        Me.btnSetforeignkeys.TabIndex = 2
        Me.btnSetforeignkeys.Text = "Set foreign keys"
        Me.btnSetforeignkeys.UseVisualStyleBackColor = True
        Me.btnSetforeignkeys.Visible = False
        '
        'cmdUpdateDatabase
        '
        Me.cmdUpdateDatabase.Location = New System.Drawing.Point(29, 18)
        Me.cmdUpdateDatabase.Name = "cmdUpdateDatabase"
        Me.cmdUpdateDatabase.Size = New System.Drawing.Size(207, 51)
        Me.cmdUpdateDatabase.TabIndex = 0
        Me.cmdUpdateDatabase.Text = "Update database"
        Me.cmdUpdateDatabase.UseVisualStyleBackColor = True
        '
        'tpQueryAnalyser
        '
        Me.tpQueryAnalyser.Controls.Add(Me.btnIntegritycheck)
        Me.tpQueryAnalyser.Controls.Add(Me.btnExcel)
        Me.tpQueryAnalyser.Controls.Add(Me.btncheckdb)
        Me.tpQueryAnalyser.Controls.Add(Me.ComboBox1)
        Me.tpQueryAnalyser.Controls.Add(Me.DvgData)
        Me.tpQueryAnalyser.Controls.Add(Me.btnClear)
        Me.tpQueryAnalyser.Controls.Add(Me.btnExecute)
        Me.tpQueryAnalyser.Controls.Add(Me.txtQuery)
        Me.tpQueryAnalyser.Location = New System.Drawing.Point(4, 22)
        Me.tpQueryAnalyser.Name = "tpQueryAnalyser"
        Me.tpQueryAnalyser.Padding = New System.Windows.Forms.Padding(3)
        Me.tpQueryAnalyser.Size = New System.Drawing.Size(847, 456)
        Me.tpQueryAnalyser.TabIndex = 1
        Me.tpQueryAnalyser.Text = "Query Analyser"
        Me.tpQueryAnalyser.UseVisualStyleBackColor = True
        '
        'btnIntegritycheck
        '
        Me.btnIntegritycheck.Location = New System.Drawing.Point(480, 99)
        Me.btnIntegritycheck.Name = "btnIntegritycheck"
        Me.btnIntegritycheck.Size = New System.Drawing.Size(79, 33)
        Me.btnIntegritycheck.TabIndex = 28
        Me.btnIntegritycheck.Text = "Integrity"
        Me.btnIntegritycheck.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.Image = My.Resources.Resources.excel1
        Me.btnExcel.Location = New System.Drawing.Point(569, 98)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(79, 33)
        Me.btnExcel.TabIndex = 27
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'btncheckdb
        '
        Me.btncheckdb.Location = New System.Drawing.Point(301, 102)
        Me.btncheckdb.Name = "btncheckdb"
        Me.btncheckdb.Size = New System.Drawing.Size(168, 27)
        Me.btncheckdb.TabIndex = 26
        Me.btncheckdb.Text = "Check Database(DBCC)"
        Me.btncheckdb.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Table Rows / Data in each table", "Tables and Modification Dates"})
        Me.ComboBox1.Location = New System.Drawing.Point(6, 108)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(289, 21)
        Me.ComboBox1.TabIndex = 25
        '
        'DvgData
        '
        Me.DvgData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DvgData.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DvgData.Location = New System.Drawing.Point(3, 139)
        Me.DvgData.Name = "DvgData"
        Me.DvgData.ReadOnly = True
        Me.DvgData.Size = New System.Drawing.Size(841, 314)
        Me.DvgData.TabIndex = 24
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(747, 98)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(79, 33)
        Me.btnClear.TabIndex = 2
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnExecute
        '
        Me.btnExecute.Location = New System.Drawing.Point(658, 98)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(79, 33)
        Me.btnExecute.TabIndex = 1
        Me.btnExecute.Text = "Execute"
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'txtQuery
        '
        Me.txtQuery.BackColor = System.Drawing.SystemColors.Window
        Me.txtQuery.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.All
        Me.txtQuery.DecimalPlaces = 0
        Me.txtQuery.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtQuery.FocusBackColor = System.Drawing.Color.White
        Me.txtQuery.FocusForeColor = System.Drawing.Color.Black
        Me.txtQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtQuery.ForeColor = System.Drawing.Color.Silver
        Me.txtQuery.InlineText = Nothing
        Me.txtQuery.IsNegativeAllowed = False
        Me.txtQuery.Location = New System.Drawing.Point(3, 3)
        Me.txtQuery.MaxLines = 0R
        Me.txtQuery.MaxValue = 0R
        Me.txtQuery.MinValue = 0R
        Me.txtQuery.Multiline = True
        Me.txtQuery.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuery.Name = "txtQuery"
        Me.txtQuery.ShowSearchButton = False
        Me.txtQuery.Size = New System.Drawing.Size(841, 77)
        Me.txtQuery.SuppressNavigation = False
        Me.txtQuery.TabIndex = 0
        Me.txtQuery.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.General
        '
        'tpAdvancedChecking
        '
        Me.tpAdvancedChecking.Controls.Add(Me.chkResaveCustomerOfferOnly)
        Me.tpAdvancedChecking.Controls.Add(Me.dtpTo)
        Me.tpAdvancedChecking.Controls.Add(Me.dtpFrom)
        Me.tpAdvancedChecking.Controls.Add(Me.Button7)
        Me.tpAdvancedChecking.Controls.Add(Me.Button4)
        Me.tpAdvancedChecking.Controls.Add(Me.btnbaseBatchUnique)
        Me.tpAdvancedChecking.Controls.Add(Me.btnTouchBatchPatch)
        Me.tpAdvancedChecking.Controls.Add(Me.Button6)
        Me.tpAdvancedChecking.Controls.Add(Me.btnTra)
        Me.tpAdvancedChecking.Controls.Add(Me.Button3)
        Me.tpAdvancedChecking.Controls.Add(Me.BtnClearIntegrity)
        Me.tpAdvancedChecking.Controls.Add(Me.chkEnableTriger)
        Me.tpAdvancedChecking.Controls.Add(Me.btnEnableDisableTrigger)
        Me.tpAdvancedChecking.Controls.Add(Me.btncorrectstockidissue)
        Me.tpAdvancedChecking.Controls.Add(Me.btnFlexpirnt)
        Me.tpAdvancedChecking.Controls.Add(Me.btnUnlock)
        Me.tpAdvancedChecking.Controls.Add(Me.Button5)
        Me.tpAdvancedChecking.Controls.Add(Me.btnBatchCodeReset)
        Me.tpAdvancedChecking.Controls.Add(Me.ResaveAccounts)
        Me.tpAdvancedChecking.Controls.Add(Me.LabelDCS1)
        Me.tpAdvancedChecking.Controls.Add(Me.cboVchtype)
        Me.tpAdvancedChecking.Controls.Add(Me.BtnStockPatch)
        Me.tpAdvancedChecking.Controls.Add(Me.Button2)
        Me.tpAdvancedChecking.Location = New System.Drawing.Point(4, 22)
        Me.tpAdvancedChecking.Name = "tpAdvancedChecking"
        Me.tpAdvancedChecking.Size = New System.Drawing.Size(847, 456)
        Me.tpAdvancedChecking.TabIndex = 2
        Me.tpAdvancedChecking.Text = "Advanced Checking"
        Me.tpAdvancedChecking.UseVisualStyleBackColor = True
        '
        'chkResaveCustomerOfferOnly
        '
        Me.chkResaveCustomerOfferOnly.AutoSize = True
        Me.chkResaveCustomerOfferOnly.Location = New System.Drawing.Point(543, 30)
        Me.chkResaveCustomerOfferOnly.Name = "chkResaveCustomerOfferOnly"
        Me.chkResaveCustomerOfferOnly.Size = New System.Drawing.Size(185, 17)
        Me.chkResaveCustomerOfferOnly.TabIndex = 32
        Me.chkResaveCustomerOfferOnly.Text = "Resave sales with customers only"
        Me.chkResaveCustomerOfferOnly.UseVisualStyleBackColor = True
        '
        'dtpTo
        '
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTo.Location = New System.Drawing.Point(416, 27)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(105, 20)
        Me.dtpTo.TabIndex = 31
        '
        'dtpFrom
        '
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFrom.Location = New System.Drawing.Point(299, 27)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(105, 20)
        Me.dtpFrom.TabIndex = 30
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(521, 113)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(187, 33)
        Me.Button7.TabIndex = 29
        Me.Button7.Text = "resave integrity failed sales"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(371, 192)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(205, 27)
        Me.Button4.TabIndex = 28
        Me.Button4.Text = "Agent ledger updation"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnbaseBatchUnique
        '
        Me.btnbaseBatchUnique.Location = New System.Drawing.Point(518, 323)
        Me.btnbaseBatchUnique.Name = "btnbaseBatchUnique"
        Me.btnbaseBatchUnique.Size = New System.Drawing.Size(205, 50)
        Me.btnbaseBatchUnique.TabIndex = 27
        Me.btnbaseBatchUnique.Text = "Norladex Gold Stock migation issue patch"
        Me.btnbaseBatchUnique.UseVisualStyleBackColor = True
        '
        'btnTouchBatchPatch
        '
        Me.btnTouchBatchPatch.Location = New System.Drawing.Point(710, 180)
        Me.btnTouchBatchPatch.Name = "btnTouchBatchPatch"
        Me.btnTouchBatchPatch.Size = New System.Drawing.Size(128, 40)
        Me.btnTouchBatchPatch.TabIndex = 26
        Me.btnTouchBatchPatch.Text = "TouchSales Batcn Unique issue Patch"
        Me.btnTouchBatchPatch.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(535, 294)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 25
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'btnTra
        '
        Me.btnTra.Location = New System.Drawing.Point(297, 108)
        Me.btnTra.Name = "btnTra"
        Me.btnTra.Size = New System.Drawing.Size(213, 56)
        Me.btnTra.TabIndex = 24
        Me.btnTra.Text = "Upload Transation"
        Me.btnTra.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(23, 106)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(250, 56)
        Me.Button3.TabIndex = 23
        Me.Button3.Text = "Delete Image Data"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'BtnClearIntegrity
        '
        Me.BtnClearIntegrity.Location = New System.Drawing.Point(509, 394)
        Me.BtnClearIntegrity.Name = "BtnClearIntegrity"
        Me.BtnClearIntegrity.Size = New System.Drawing.Size(199, 45)
        Me.BtnClearIntegrity.TabIndex = 22
        Me.BtnClearIntegrity.Text = "Clear All Integrity Checking"
        Me.BtnClearIntegrity.UseVisualStyleBackColor = True
        Me.BtnClearIntegrity.Visible = False
        '
        'chkEnableTriger
        '
        Me.chkEnableTriger.AutoSize = True
        Me.chkEnableTriger.Checked = True
        Me.chkEnableTriger.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableTriger.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnableTriger.Location = New System.Drawing.Point(332, 323)
        Me.chkEnableTriger.Name = "chkEnableTriger"
        Me.chkEnableTriger.Size = New System.Drawing.Size(106, 18)
        Me.chkEnableTriger.TabIndex = 21
        Me.chkEnableTriger.Text = "Enable Triggers"
        Me.chkEnableTriger.UseVisualStyleBackColor = True
        '
        'btnEnableDisableTrigger
        '
        Me.btnEnableDisableTrigger.Location = New System.Drawing.Point(292, 309)
        Me.btnEnableDisableTrigger.Name = "btnEnableDisableTrigger"
        Me.btnEnableDisableTrigger.Size = New System.Drawing.Size(196, 64)
        Me.btnEnableDisableTrigger.TabIndex = 20
        Me.btnEnableDisableTrigger.Text = "Stock Weighted Average trigger"
        Me.btnEnableDisableTrigger.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEnableDisableTrigger.UseVisualStyleBackColor = True
        '
        'btncorrectstockidissue
        '
        Me.btncorrectstockidissue.Location = New System.Drawing.Point(290, 394)
        Me.btncorrectstockidissue.Name = "btncorrectstockidissue"
        Me.btncorrectstockidissue.Size = New System.Drawing.Size(199, 45)
        Me.btncorrectstockidissue.TabIndex = 19
        Me.btncorrectstockidissue.Text = "Old Purchase entry issue"
        Me.btncorrectstockidissue.UseVisualStyleBackColor = True
        '
        'btnFlexpirnt
        '
        Me.btnFlexpirnt.Location = New System.Drawing.Point(17, 389)
        Me.btnFlexpirnt.Name = "btnFlexpirnt"
        Me.btnFlexpirnt.Size = New System.Drawing.Size(257, 51)
        Me.btnFlexpirnt.TabIndex = 18
        Me.btnFlexpirnt.Text = "FlexPrint Adding in Vouchers"
        Me.btnFlexpirnt.UseVisualStyleBackColor = True
        '
        'btnUnlock
        '
        Me.btnUnlock.Location = New System.Drawing.Point(709, 107)
        Me.btnUnlock.Name = "btnUnlock"
        Me.btnUnlock.Size = New System.Drawing.Size(130, 45)
        Me.btnUnlock.TabIndex = 17
        Me.btnUnlock.Text = "UnLock"
        Me.btnUnlock.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(17, 323)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(257, 51)
        Me.Button5.TabIndex = 16
        Me.Button5.Text = "Reset Vchtype Mastersettings Vouchers"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btnBatchCodeReset
        '
        Me.btnBatchCodeReset.Location = New System.Drawing.Point(17, 264)
        Me.btnBatchCodeReset.Name = "btnBatchCodeReset"
        Me.btnBatchCodeReset.Size = New System.Drawing.Size(257, 51)
        Me.btnBatchCodeReset.TabIndex = 15
        Me.btnBatchCodeReset.Text = "Batch Code reset"
        Me.btnBatchCodeReset.UseVisualStyleBackColor = True
        '
        'ResaveAccounts
        '
        Me.ResaveAccounts.Location = New System.Drawing.Point(521, 68)
        Me.ResaveAccounts.Name = "ResaveAccounts"
        Me.ResaveAccounts.Size = New System.Drawing.Size(187, 33)
        Me.ResaveAccounts.TabIndex = 14
        Me.ResaveAccounts.Text = "Resave Accounts"
        Me.ResaveAccounts.UseVisualStyleBackColor = True
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Location = New System.Drawing.Point(294, 52)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(77, 13)
        Me.LabelDCS1.TabIndex = 13
        Me.LabelDCS1.Text = "Voucher Type:"
        '
        'cboVchtype
        '
        Me.cboVchtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVchtype.FocusBackColor = System.Drawing.Color.White
        Me.cboVchtype.FocusForeColor = System.Drawing.Color.Black
        Me.cboVchtype.FormattingEnabled = True
        Me.cboVchtype.Location = New System.Drawing.Point(297, 68)
        Me.cboVchtype.Name = "cboVchtype"
        Me.cboVchtype.Size = New System.Drawing.Size(213, 21)
        Me.cboVchtype.StrictItemSelect = False
        Me.cboVchtype.SuppressNavigation = False
        Me.cboVchtype.TabIndex = 12
        '
        'BtnStockPatch
        '
        Me.BtnStockPatch.Location = New System.Drawing.Point(17, 202)
        Me.BtnStockPatch.Name = "BtnStockPatch"
        Me.BtnStockPatch.Size = New System.Drawing.Size(257, 51)
        Me.BtnStockPatch.TabIndex = 11
        Me.BtnStockPatch.Text = "Stock Updation Patch"
        Me.BtnStockPatch.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(17, 14)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(257, 51)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Clear Print Settings"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(847, 456)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Self Diagnostics"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RichTextBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(847, 456)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Updations"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(841, 450)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmCommandWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 482)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frmCommandWindow"
        Me.Text = "CommandWindow"
        Me.TabControl1.ResumeLayout(False)
        Me.tpMaintanance.ResumeLayout(False)
        Me.tpMaintanance.PerformLayout()
        Me.tpQueryAnalyser.ResumeLayout(False)
        Me.tpQueryAnalyser.PerformLayout()
        CType(Me.DvgData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAdvancedChecking.ResumeLayout(False)
        Me.tpAdvancedChecking.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
