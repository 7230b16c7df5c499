Partial Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceiptGST))
        Me.tlpmaintable = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tlbgrid = New DCSCustomControls.TableLayoutPanelDCS()
        Me.DGVItem = New System.Windows.Forms.DataGridView()
        Me.tlpButton = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanelDCS8 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtNarration = New DCSCustomControls.TextBoxDCS()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanelDCS13 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblChecqueNo = New DCSCustomControls.LabelDCS()
        Me.txtChequeno = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS14 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblIssuingBank = New DCSCustomControls.LabelDCS()
        Me.txtBankName = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.dtpChequedate = New DCSCustomControls.DateTimePickerDCS()
        Me.TableLayoutPanelDCS15 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbStatus = New DCSCustomControls.ComboBoxDCS()
        Me.lblStatus = New DCSCustomControls.LabelDCS()
        Me.tlpICICI = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblICICIStatus = New DCSCustomControls.LabelDCS()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.tlpUTR = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.btntxnNo = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblQoh = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.TlpQty = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtQty = New DCSCustomControls.TextBoxDCS()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.TableLayoutPanelDCS20 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.txtAmount = New DCSCustomControls.TextBoxDCS()
        Me.tlpNetAmount = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.txtNetAmount = New DCSCustomControls.LabelDCS()
        Me.btnFill = New System.Windows.Forms.Button()
        Me.txtLedgerName = New DCSCustomControls.LabelDCS()
        Me.tlpAmount = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvCalculation = New System.Windows.Forms.DataGridView()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblBalance = New DCSCustomControls.LabelDCS()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.tlpTaxType = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblTaxType = New DCSCustomControls.LabelDCS()
        Me.cbotaxType = New DCSCustomControls.ComboBoxDCS()
        Me.tlpEffectiveDate = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblEffectivedate = New DCSCustomControls.LabelDCS()
        Me.DtpEffectiveDate = New System.Windows.Forms.DateTimePicker()
        Me.tlpRefNo = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.txtRefNo = New DCSCustomControls.TextBoxDCS()
        Me.tlpCostcentre = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblCostcentre = New DCSCustomControls.LabelDCS()
        Me.cmbCostCentre = New DCSCustomControls.ComboBoxDCS()
        Me.TableLayoutPanelDCS23 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbStaff = New DCSCustomControls.ComboBoxDCS()
        Me.Label13 = New DCSCustomControls.LabelDCS()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanelDCS9 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label9 = New DCSCustomControls.LabelDCS()
        Me.txtvchnoPrefix = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS10 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtVchNo = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS11 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label10 = New DCSCustomControls.LabelDCS()
        Me.dtpVchDate = New DCSCustomControls.DateTimePickerDCS()
        Me.tlpTransaction = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cboAdvancedMode = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.tlpDRCR = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblDebitOrCredit = New DCSCustomControls.LabelDCS()
        Me.cboDrCr = New DCSCustomControls.ComboBoxDCS()
        Me.tlpLedger = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblLedgerBalance = New DCSCustomControls.LabelDCS()
        Me.Label14 = New DCSCustomControls.LabelDCS()
        Me.cmbLedger = New DCSCustomControls.ComboBoxDCS()
        Me.tlpTaxMode = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbTaxMode = New DCSCustomControls.ComboBoxDCS()
        Me.lblTaxmode = New DCSCustomControls.LabelDCS()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanelDCS16 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblParty = New DCSCustomControls.LabelDCS()
        Me.btnPartyNew = New System.Windows.Forms.Button()
        Me.txtpartySearch = New System.Windows.Forms.TextBox()
        Me.btnPartyEdit = New System.Windows.Forms.Button()
        Me.tlpBillType = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblBillType = New DCSCustomControls.LabelDCS()
        Me.cmbBillType = New DCSCustomControls.ComboBoxDCS()
        Me.tlptranstype = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lbltransType = New DCSCustomControls.LabelDCS()
        Me.cboTranstype = New DCSCustomControls.ComboBoxDCS()
        Me.TableLayoutPanelDCS19 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.lblMobile = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS22 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblGSTNo = New DCSCustomControls.LabelDCS()
        Me.txtGSTNo = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label11 = New DCSCustomControls.LabelDCS()
        Me.dtpVchTime = New DCSCustomControls.DateTimePickerDCS()
        Me.TableLayoutPanelDCS21 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmbStateCode = New DCSCustomControls.ComboBoxDCS()
        Me.LBLsTATE = New DCSCustomControls.LabelDCS()
        Me.dgvItemMaster = New System.Windows.Forms.DataGridView()
        Me.panelsearch = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblSelected = New DCSCustomControls.LabelDCS()
        Me.Label3 = New DCSCustomControls.LabelDCS()
        Me.dgvSubMenu = New System.Windows.Forms.DataGridView()
        Me.btnItemEdit = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnView = New System.Windows.Forms.Button()
        Me.cboSearchType = New DCSCustomControls.ComboBoxDCS()
        Me.BTNrEFRESHsUBWINDOW = New System.Windows.Forms.Button()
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
        Me.panelAccounts = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelDCS7 = New DCSCustomControls.TableLayoutPanelDCS()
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
        Me.windowFrame = New DCSCustomControls.TableLayoutPanelDCS()
        Me.panelFrame = New System.Windows.Forms.TableLayoutPanel()
        Me.headingPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnVersion = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.mecaption = New System.Windows.Forms.Label()
        Me.WindowClose = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.tlpmaintable.SuspendLayout()
        Me.tlbgrid.SuspendLayout()
        CType(Me.DGVItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpButton.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanelDCS8.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanelDCS13.SuspendLayout()
        Me.TableLayoutPanelDCS14.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS15.SuspendLayout()
        Me.tlpICICI.SuspendLayout()
        Me.tlpUTR.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.TlpQty.SuspendLayout()
        Me.TableLayoutPanelDCS20.SuspendLayout()
        Me.tlpNetAmount.SuspendLayout()
        Me.tlpAmount.SuspendLayout()
        CType(Me.dgvCalculation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.tlpTaxType.SuspendLayout()
        Me.tlpEffectiveDate.SuspendLayout()
        Me.tlpRefNo.SuspendLayout()
        Me.tlpCostcentre.SuspendLayout()
        Me.TableLayoutPanelDCS23.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanelDCS9.SuspendLayout()
        Me.TableLayoutPanelDCS10.SuspendLayout()
        Me.TableLayoutPanelDCS11.SuspendLayout()
        Me.tlpTransaction.SuspendLayout()
        Me.tlpDRCR.SuspendLayout()
        Me.tlpLedger.SuspendLayout()
        Me.tlpTaxMode.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelDCS16.SuspendLayout()
        Me.tlpBillType.SuspendLayout()
        Me.tlptranstype.SuspendLayout()
        Me.TableLayoutPanelDCS19.SuspendLayout()
        Me.TableLayoutPanelDCS22.SuspendLayout()
        Me.TableLayoutPanelDCS3.SuspendLayout()
        Me.TableLayoutPanelDCS21.SuspendLayout()
        CType(Me.dgvItemMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelsearch.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPrintSettings.SuspendLayout()
        Me.tlpPrint.SuspendLayout()
        Me.panelAccounts.SuspendLayout()
        Me.TableLayoutPanelDCS7.SuspendLayout()
        CType(Me.dgvAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.windowFrame.SuspendLayout()
        Me.panelFrame.SuspendLayout()
        Me.headingPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpmaintable
        '
        Me.tlpmaintable.ColumnCount = 3
        Me.tlpmaintable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.47172!))
        Me.tlpmaintable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.4593!))
        Me.tlpmaintable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.11422!))
        Me.tlpmaintable.Controls.Add(Me.tlbgrid, 0, 2)
        Me.tlpmaintable.Controls.Add(Me.tlpAmount, 2, 2)
        Me.tlpmaintable.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.tlpmaintable.Controls.Add(Me.FlowLayoutPanel2, 0, 1)
        Me.tlpmaintable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpmaintable.Location = New System.Drawing.Point(3, 33)
        Me.tlpmaintable.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.tlpmaintable.Name = "tlpmaintable"
        Me.tlpmaintable.RowCount = 3
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tlpmaintable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpmaintable.Size = New System.Drawing.Size(823, 565)
        Me.tlpmaintable.TabIndex = 2
        '
        'tlbgrid
        '
        Me.tlbgrid.ColumnCount = 1
        Me.tlpmaintable.SetColumnSpan(Me.tlbgrid, 2)
        Me.tlbgrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlbgrid.Controls.Add(Me.DGVItem, 0, 1)
        Me.tlbgrid.Controls.Add(Me.tlpButton, 0, 3)
        Me.tlbgrid.Controls.Add(Me.FlowLayoutPanel3, 0, 2)
        Me.tlbgrid.Controls.Add(Me.FlowLayoutPanel5, 0, 0)
        Me.tlbgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlbgrid.Location = New System.Drawing.Point(0, 68)
        Me.tlbgrid.Margin = New System.Windows.Forms.Padding(0)
        Me.tlbgrid.Name = "tlbgrid"
        Me.tlbgrid.RowCount = 4
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.tlbgrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.tlbgrid.Size = New System.Drawing.Size(640, 497)
        Me.tlbgrid.TabIndex = 0
        '
        'DGVItem
        '
        Me.DGVItem.AllowUserToAddRows = False
        Me.DGVItem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DGVItem.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DGVItem.Location = New System.Drawing.Point(3, 63)
        Me.DGVItem.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.DGVItem.Name = "DGVItem"
        Me.DGVItem.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DGVItem.ShowEditingIcon = False
        Me.DGVItem.Size = New System.Drawing.Size(634, 315)
        Me.DGVItem.TabIndex = 51
        Me.DGVItem.TabStop = False
        '
        'tlpButton
        '
        Me.tlpButton.ColumnCount = 3
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.96272!))
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.56051!))
        Me.tlpButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.49045!))
        Me.tlpButton.Controls.Add(Me.btnSave, 0, 0)
        Me.tlpButton.Controls.Add(Me.btnPrint, 1, 0)
        Me.tlpButton.Controls.Add(Me.FlowLayoutPanel6, 2, 0)
        Me.tlpButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpButton.Location = New System.Drawing.Point(3, 450)
        Me.tlpButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.tlpButton.Name = "tlpButton"
        Me.tlpButton.RowCount = 1
        Me.tlpButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButton.Size = New System.Drawing.Size(634, 42)
        Me.tlpButton.TabIndex = 13
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = Global.ZensaNo.My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 5)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(114, 32)
        Me.btnSave.TabIndex = 34
        Me.btnSave.Text = "Save F5"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = Global.ZensaNo.My.Resources.Resources.print21
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(123, 5)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(98, 32)
        Me.btnPrint.TabIndex = 36
        Me.btnPrint.Text = "Print F6"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Controls.Add(Me.TableLayoutPanelDCS8)
        Me.FlowLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(227, 3)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(404, 36)
        Me.FlowLayoutPanel6.TabIndex = 37
        '
        'TableLayoutPanelDCS8
        '
        Me.TableLayoutPanelDCS8.ColumnCount = 1
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtNarration, 0, 0)
        Me.TableLayoutPanelDCS8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS8.Name = "TableLayoutPanelDCS8"
        Me.TableLayoutPanelDCS8.RowCount = 1
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelDCS8.Size = New System.Drawing.Size(396, 50)
        Me.TableLayoutPanelDCS8.TabIndex = 0
        '
        'txtNarration
        '
        Me.txtNarration.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtNarration.DecimalPlaces = 0
        Me.txtNarration.FocusBackColor = System.Drawing.Color.White
        Me.txtNarration.FocusForeColor = System.Drawing.Color.Black
        Me.txtNarration.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtNarration.ForeColor = System.Drawing.Color.Silver
        Me.txtNarration.InlineText = "Enter User Narration Here"
        Me.txtNarration.IsNegativeAllowed = False
        Me.txtNarration.Location = New System.Drawing.Point(3, 4)
        Me.txtNarration.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNarration.MaxLength = 500
        Me.txtNarration.MaxLines = 0R
        Me.txtNarration.MaxValue = 0R
        Me.txtNarration.MinValue = 0R
        Me.txtNarration.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.ShowSearchButton = False
        Me.txtNarration.Size = New System.Drawing.Size(390, 25)
        Me.txtNarration.SuppressNavigation = False
        Me.txtNarration.TabIndex = 31
        Me.txtNarration.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Anything
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.TableLayoutPanelDCS13)
        Me.FlowLayoutPanel3.Controls.Add(Me.TableLayoutPanelDCS14)
        Me.FlowLayoutPanel3.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.FlowLayoutPanel3.Controls.Add(Me.TableLayoutPanelDCS15)
        Me.FlowLayoutPanel3.Controls.Add(Me.tlpICICI)
        Me.FlowLayoutPanel3.Controls.Add(Me.tlpUTR)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 386)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(634, 56)
        Me.FlowLayoutPanel3.TabIndex = 99
        '
        'TableLayoutPanelDCS13
        '
        Me.TableLayoutPanelDCS13.ColumnCount = 1
        Me.TableLayoutPanelDCS13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS13.Controls.Add(Me.lblChecqueNo, 0, 0)
        Me.TableLayoutPanelDCS13.Controls.Add(Me.txtChequeno, 0, 1)
        Me.TableLayoutPanelDCS13.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS13.Name = "TableLayoutPanelDCS13"
        Me.TableLayoutPanelDCS13.RowCount = 2
        Me.TableLayoutPanelDCS13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS13.Size = New System.Drawing.Size(124, 50)
        Me.TableLayoutPanelDCS13.TabIndex = 1
        '
        'lblChecqueNo
        '
        Me.lblChecqueNo.AutoSize = True
        Me.lblChecqueNo.DisableRightButtonSwap = False
        Me.lblChecqueNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblChecqueNo.Location = New System.Drawing.Point(3, 3)
        Me.lblChecqueNo.Name = "lblChecqueNo"
        Me.lblChecqueNo.SecondaryText = Nothing
        Me.lblChecqueNo.Size = New System.Drawing.Size(118, 17)
        Me.lblChecqueNo.TabIndex = 32
        Me.lblChecqueNo.Text = "Cheque No"
        '
        'txtChequeno
        '
        Me.txtChequeno.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtChequeno.DecimalPlaces = 0
        Me.txtChequeno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtChequeno.FocusBackColor = System.Drawing.Color.White
        Me.txtChequeno.FocusForeColor = System.Drawing.Color.Black
        Me.txtChequeno.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtChequeno.ForeColor = System.Drawing.Color.Silver
        Me.txtChequeno.InlineText = Nothing
        Me.txtChequeno.IsNegativeAllowed = False
        Me.txtChequeno.Location = New System.Drawing.Point(3, 23)
        Me.txtChequeno.MaxLines = 0R
        Me.txtChequeno.MaxValue = 0R
        Me.txtChequeno.MinValue = 0R
        Me.txtChequeno.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtChequeno.Name = "txtChequeno"
        Me.txtChequeno.ShowSearchButton = False
        Me.txtChequeno.Size = New System.Drawing.Size(118, 25)
        Me.txtChequeno.SuppressNavigation = False
        Me.txtChequeno.TabIndex = 35
        Me.txtChequeno.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Anything
        '
        'TableLayoutPanelDCS14
        '
        Me.TableLayoutPanelDCS14.ColumnCount = 1
        Me.TableLayoutPanelDCS14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS14.Controls.Add(Me.lblIssuingBank, 0, 0)
        Me.TableLayoutPanelDCS14.Controls.Add(Me.txtBankName, 0, 1)
        Me.TableLayoutPanelDCS14.Location = New System.Drawing.Point(133, 3)
        Me.TableLayoutPanelDCS14.Name = "TableLayoutPanelDCS14"
        Me.TableLayoutPanelDCS14.RowCount = 2
        Me.TableLayoutPanelDCS14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS14.Size = New System.Drawing.Size(92, 50)
        Me.TableLayoutPanelDCS14.TabIndex = 2
        '
        'lblIssuingBank
        '
        Me.lblIssuingBank.AutoSize = True
        Me.lblIssuingBank.DisableRightButtonSwap = False
        Me.lblIssuingBank.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblIssuingBank.Location = New System.Drawing.Point(3, 3)
        Me.lblIssuingBank.Name = "lblIssuingBank"
        Me.lblIssuingBank.SecondaryText = Nothing
        Me.lblIssuingBank.Size = New System.Drawing.Size(86, 17)
        Me.lblIssuingBank.TabIndex = 33
        Me.lblIssuingBank.Text = "Issuing Bank"
        '
        'txtBankName
        '
        Me.txtBankName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtBankName.DecimalPlaces = 0
        Me.txtBankName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBankName.FocusBackColor = System.Drawing.Color.White
        Me.txtBankName.FocusForeColor = System.Drawing.Color.Black
        Me.txtBankName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBankName.ForeColor = System.Drawing.Color.Silver
        Me.txtBankName.InlineText = Nothing
        Me.txtBankName.IsNegativeAllowed = False
        Me.txtBankName.Location = New System.Drawing.Point(3, 23)
        Me.txtBankName.MaxLines = 0R
        Me.txtBankName.MaxValue = 0R
        Me.txtBankName.MinValue = 0R
        Me.txtBankName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.ShowSearchButton = False
        Me.txtBankName.Size = New System.Drawing.Size(86, 25)
        Me.txtBankName.SuppressNavigation = False
        Me.txtBankName.TabIndex = 38
        Me.txtBankName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Anything
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 1
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS11, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dtpChequedate, 0, 1)
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(231, 3)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 2
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.65217!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.34783!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(106, 46)
        Me.TableLayoutPanelDCS1.TabIndex = 16
        '
        'LabelDCS11
        '
        Me.LabelDCS11.AutoSize = True
        Me.LabelDCS11.DisableRightButtonSwap = False
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS11.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(100, 20)
        Me.LabelDCS11.TabIndex = 0
        Me.LabelDCS11.Text = "ChequeDate"
        '
        'dtpChequedate
        '
        Me.dtpChequedate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpChequedate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpChequedate.FocusBackColor = System.Drawing.Color.White
        Me.dtpChequedate.FocusForeColor = System.Drawing.Color.Black
        Me.dtpChequedate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpChequedate.Location = New System.Drawing.Point(3, 23)
        Me.dtpChequedate.Name = "dtpChequedate"
        Me.dtpChequedate.Size = New System.Drawing.Size(100, 25)
        Me.dtpChequedate.TabIndex = 1
        Me.dtpChequedate.Value = New Date(2020, 8, 7, 0, 0, 0, 0)
        Me.dtpChequedate.ValueFormatted = New Date(2020, 8, 7, 0, 0, 0, 0)
        '
        'TableLayoutPanelDCS15
        '
        Me.TableLayoutPanelDCS15.ColumnCount = 1
        Me.TableLayoutPanelDCS15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS15.Controls.Add(Me.cmbStatus, 0, 1)
        Me.TableLayoutPanelDCS15.Controls.Add(Me.lblStatus, 0, 0)
        Me.TableLayoutPanelDCS15.Location = New System.Drawing.Point(343, 3)
        Me.TableLayoutPanelDCS15.Name = "TableLayoutPanelDCS15"
        Me.TableLayoutPanelDCS15.RowCount = 2
        Me.TableLayoutPanelDCS15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS15.Size = New System.Drawing.Size(92, 50)
        Me.TableLayoutPanelDCS15.TabIndex = 3
        '
        'cmbStatus
        '
        Me.cmbStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.FocusBackColor = System.Drawing.Color.White
        Me.cmbStatus.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Items.AddRange(New Object() {"Unknown", "Collected", "Discounted", "Resubmitted", "Holding", "Presented to Bank", "Bounced", "Cancelled"})
        Me.cmbStatus.Location = New System.Drawing.Point(3, 23)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(86, 25)
        Me.cmbStatus.StrictItemSelect = False
        Me.cmbStatus.SuppressNavigation = False
        Me.cmbStatus.TabIndex = 37
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.DisableRightButtonSwap = False
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.Location = New System.Drawing.Point(3, 3)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.SecondaryText = Nothing
        Me.lblStatus.Size = New System.Drawing.Size(86, 17)
        Me.lblStatus.TabIndex = 34
        Me.lblStatus.Text = "Status"
        '
        'tlpICICI
        '
        Me.tlpICICI.ColumnCount = 1
        Me.tlpICICI.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpICICI.Controls.Add(Me.lblICICIStatus, 0, 1)
        Me.tlpICICI.Controls.Add(Me.LabelDCS9, 0, 0)
        Me.tlpICICI.Location = New System.Drawing.Point(441, 3)
        Me.tlpICICI.Name = "tlpICICI"
        Me.tlpICICI.RowCount = 2
        Me.tlpICICI.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.65217!))
        Me.tlpICICI.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.34783!))
        Me.tlpICICI.Size = New System.Drawing.Size(110, 46)
        Me.tlpICICI.TabIndex = 14
        '
        'lblICICIStatus
        '
        Me.lblICICIStatus.AutoSize = True
        Me.lblICICIStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblICICIStatus.DisableRightButtonSwap = False
        Me.lblICICIStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblICICIStatus.Location = New System.Drawing.Point(3, 20)
        Me.lblICICIStatus.Name = "lblICICIStatus"
        Me.lblICICIStatus.SecondaryText = Nothing
        Me.lblICICIStatus.Size = New System.Drawing.Size(104, 26)
        Me.lblICICIStatus.TabIndex = 103
        Me.lblICICIStatus.Text = "NOT CONNECTED"
        Me.lblICICIStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS9
        '
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS9.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(104, 20)
        Me.LabelDCS9.TabIndex = 0
        Me.LabelDCS9.Text = "ICICI Payment Gateway"
        '
        'tlpUTR
        '
        Me.tlpUTR.ColumnCount = 1
        Me.tlpUTR.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpUTR.Controls.Add(Me.LabelDCS10, 0, 0)
        Me.tlpUTR.Controls.Add(Me.btntxnNo, 0, 1)
        Me.tlpUTR.Location = New System.Drawing.Point(557, 3)
        Me.tlpUTR.Name = "tlpUTR"
        Me.tlpUTR.RowCount = 2
        Me.tlpUTR.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 39.13044!))
        Me.tlpUTR.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.86956!))
        Me.tlpUTR.Size = New System.Drawing.Size(71, 46)
        Me.tlpUTR.TabIndex = 15
        '
        'LabelDCS10
        '
        Me.LabelDCS10.AutoSize = True
        Me.LabelDCS10.DisableRightButtonSwap = False
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS10.Location = New System.Drawing.Point(3, 1)
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.SecondaryText = Nothing
        Me.LabelDCS10.Size = New System.Drawing.Size(65, 17)
        Me.LabelDCS10.TabIndex = 0
        Me.LabelDCS10.Text = "UTR No"
        '
        'btntxnNo
        '
        Me.btntxnNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btntxnNo.Location = New System.Drawing.Point(3, 21)
        Me.btntxnNo.Name = "btntxnNo"
        Me.btntxnNo.Size = New System.Drawing.Size(65, 22)
        Me.btntxnNo.TabIndex = 1
        Me.btntxnNo.Text = "000"
        Me.btntxnNo.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.FlowLayoutPanel5.Controls.Add(Me.TlpQty)
        Me.FlowLayoutPanel5.Controls.Add(Me.TableLayoutPanelDCS20)
        Me.FlowLayoutPanel5.Controls.Add(Me.tlpNetAmount)
        Me.FlowLayoutPanel5.Controls.Add(Me.btnFill)
        Me.FlowLayoutPanel5.Controls.Add(Me.txtLedgerName)
        Me.FlowLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(640, 58)
        Me.FlowLayoutPanel5.TabIndex = 100
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 2
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblQoh, 1, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS3, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtSearch, 0, 1)
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 2
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(311, 50)
        Me.TableLayoutPanelDCS2.TabIndex = 0
        '
        'lblQoh
        '
        Me.lblQoh.AutoSize = True
        Me.lblQoh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQoh.DisableRightButtonSwap = False
        Me.lblQoh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQoh.Location = New System.Drawing.Point(236, 23)
        Me.lblQoh.Margin = New System.Windows.Forms.Padding(3)
        Me.lblQoh.Name = "lblQoh"
        Me.lblQoh.SecondaryText = Nothing
        Me.lblQoh.Size = New System.Drawing.Size(72, 24)
        Me.lblQoh.TabIndex = 96
        Me.lblQoh.Text = "0"
        Me.lblQoh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 3)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(227, 17)
        Me.LabelDCS3.TabIndex = 94
        Me.LabelDCS3.Text = "Ledger Search [F9]"
        '
        'txtSearch
        '
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.Location = New System.Drawing.Point(3, 24)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(227, 25)
        Me.txtSearch.TabIndex = 22
        '
        'TlpQty
        '
        Me.TlpQty.ColumnCount = 1
        Me.TlpQty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpQty.Controls.Add(Me.txtQty, 0, 1)
        Me.TlpQty.Controls.Add(Me.lblQty, 0, 0)
        Me.TlpQty.Location = New System.Drawing.Point(320, 3)
        Me.TlpQty.Name = "TlpQty"
        Me.TlpQty.RowCount = 2
        Me.TlpQty.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TlpQty.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TlpQty.Size = New System.Drawing.Size(52, 50)
        Me.TlpQty.TabIndex = 1
        '
        'txtQty
        '
        Me.txtQty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtQty.DecimalPlaces = 0
        Me.txtQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQty.FocusBackColor = System.Drawing.Color.White
        Me.txtQty.FocusForeColor = System.Drawing.Color.Black
        Me.txtQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtQty.ForeColor = System.Drawing.Color.Silver
        Me.txtQty.InlineText = Nothing
        Me.txtQty.IsNegativeAllowed = False
        Me.txtQty.Location = New System.Drawing.Point(3, 23)
        Me.txtQty.MaxLines = 0R
        Me.txtQty.MaxValue = 0R
        Me.txtQty.MinValue = 0R
        Me.txtQty.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.ShowSearchButton = False
        Me.txtQty.Size = New System.Drawing.Size(46, 25)
        Me.txtQty.SuppressNavigation = False
        Me.txtQty.TabIndex = 23
        Me.txtQty.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Anything
        '
        'lblQty
        '
        Me.lblQty.AutoSize = True
        Me.lblQty.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblQty.Location = New System.Drawing.Point(3, 3)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(46, 17)
        Me.lblQty.TabIndex = 98
        Me.lblQty.Text = "Qty"
        '
        'TableLayoutPanelDCS20
        '
        Me.TableLayoutPanelDCS20.ColumnCount = 1
        Me.TableLayoutPanelDCS20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS20.Controls.Add(Me.LabelDCS2, 0, 0)
        Me.TableLayoutPanelDCS20.Controls.Add(Me.txtAmount, 0, 1)
        Me.TableLayoutPanelDCS20.Location = New System.Drawing.Point(378, 3)
        Me.TableLayoutPanelDCS20.Name = "TableLayoutPanelDCS20"
        Me.TableLayoutPanelDCS20.RowCount = 2
        Me.TableLayoutPanelDCS20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanelDCS20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelDCS20.Size = New System.Drawing.Size(95, 50)
        Me.TableLayoutPanelDCS20.TabIndex = 2
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Location = New System.Drawing.Point(3, 2)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(89, 17)
        Me.LabelDCS2.TabIndex = 24
        Me.LabelDCS2.Text = "Amount"
        Me.LabelDCS2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtAmount
        '
        Me.txtAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtAmount.DecimalPlaces = 0
        Me.txtAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAmount.FocusBackColor = System.Drawing.Color.White
        Me.txtAmount.FocusForeColor = System.Drawing.Color.Black
        Me.txtAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAmount.ForeColor = System.Drawing.Color.Silver
        Me.txtAmount.InlineText = Nothing
        Me.txtAmount.IsNegativeAllowed = False
        Me.txtAmount.Location = New System.Drawing.Point(3, 23)
        Me.txtAmount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAmount.MaxLines = 0R
        Me.txtAmount.MaxValue = 0R
        Me.txtAmount.MinValue = 0R
        Me.txtAmount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ShowSearchButton = False
        Me.txtAmount.Size = New System.Drawing.Size(89, 25)
        Me.txtAmount.SuppressNavigation = True
        Me.txtAmount.TabIndex = 24
        Me.txtAmount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Anything
        '
        'tlpNetAmount
        '
        Me.tlpNetAmount.ColumnCount = 1
        Me.tlpNetAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpNetAmount.Controls.Add(Me.LabelDCS8, 0, 0)
        Me.tlpNetAmount.Controls.Add(Me.txtNetAmount, 0, 1)
        Me.tlpNetAmount.Location = New System.Drawing.Point(479, 3)
        Me.tlpNetAmount.Name = "tlpNetAmount"
        Me.tlpNetAmount.RowCount = 2
        Me.tlpNetAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpNetAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpNetAmount.Size = New System.Drawing.Size(84, 50)
        Me.tlpNetAmount.TabIndex = 21
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS8.Location = New System.Drawing.Point(3, 3)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(78, 17)
        Me.LabelDCS8.TabIndex = 26
        Me.LabelDCS8.Text = "Net Amount"
        Me.LabelDCS8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtNetAmount
        '
        Me.txtNetAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetAmount.DisableRightButtonSwap = False
        Me.txtNetAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNetAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtNetAmount.Location = New System.Drawing.Point(3, 23)
        Me.txtNetAmount.Margin = New System.Windows.Forms.Padding(3)
        Me.txtNetAmount.Name = "txtNetAmount"
        Me.txtNetAmount.SecondaryText = Nothing
        Me.txtNetAmount.Size = New System.Drawing.Size(78, 24)
        Me.txtNetAmount.TabIndex = 27
        Me.txtNetAmount.Text = "NetAmount"
        '
        'btnFill
        '
        Me.btnFill.Image = Global.ZensaNo.My.Resources.Resources.add21
        Me.btnFill.Location = New System.Drawing.Point(569, 4)
        Me.btnFill.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnFill.Name = "btnFill"
        Me.btnFill.Size = New System.Drawing.Size(56, 49)
        Me.btnFill.TabIndex = 25
        Me.btnFill.UseVisualStyleBackColor = True
        '
        'txtLedgerName
        '
        Me.txtLedgerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLedgerName.DisableRightButtonSwap = False
        Me.txtLedgerName.Location = New System.Drawing.Point(3, 57)
        Me.txtLedgerName.Name = "txtLedgerName"
        Me.txtLedgerName.SecondaryText = Nothing
        Me.txtLedgerName.Size = New System.Drawing.Size(194, 15)
        Me.txtLedgerName.TabIndex = 20
        '
        'tlpAmount
        '
        Me.tlpAmount.ColumnCount = 2
        Me.tlpAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.34161!))
        Me.tlpAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.65839!))
        Me.tlpAmount.Controls.Add(Me.dgvCalculation, 0, 5)
        Me.tlpAmount.Controls.Add(Me.lblBalance, 0, 8)
        Me.tlpAmount.Controls.Add(Me.FlowLayoutPanel4, 0, 0)
        Me.tlpAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAmount.Location = New System.Drawing.Point(643, 73)
        Me.tlpAmount.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.tlpAmount.Name = "tlpAmount"
        Me.tlpAmount.RowCount = 9
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.90722!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 2.061856!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.535948!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.3299!))
        Me.tlpAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.185567!))
        Me.tlpAmount.Size = New System.Drawing.Size(177, 487)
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
        Me.dgvCalculation.Location = New System.Drawing.Point(3, 298)
        Me.dgvCalculation.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.dgvCalculation.MultiSelect = False
        Me.dgvCalculation.Name = "dgvCalculation"
        Me.dgvCalculation.ReadOnly = True
        Me.dgvCalculation.RowHeadersVisible = False
        Me.tlpAmount.SetRowSpan(Me.dgvCalculation, 3)
        Me.dgvCalculation.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvCalculation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCalculation.Size = New System.Drawing.Size(171, 147)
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
        Me.lblBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBalance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.ForeColor = System.Drawing.Color.White
        Me.lblBalance.Location = New System.Drawing.Point(3, 450)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.SecondaryText = Nothing
        Me.lblBalance.Size = New System.Drawing.Size(171, 37)
        Me.lblBalance.TabIndex = 15
        Me.lblBalance.Text = "00.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel4
        '
        Me.tlpAmount.SetColumnSpan(Me.FlowLayoutPanel4, 2)
        Me.FlowLayoutPanel4.Controls.Add(Me.tlpTaxType)
        Me.FlowLayoutPanel4.Controls.Add(Me.tlpEffectiveDate)
        Me.FlowLayoutPanel4.Controls.Add(Me.tlpRefNo)
        Me.FlowLayoutPanel4.Controls.Add(Me.tlpCostcentre)
        Me.FlowLayoutPanel4.Controls.Add(Me.TableLayoutPanelDCS23)
        Me.FlowLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.tlpAmount.SetRowSpan(Me.FlowLayoutPanel4, 5)
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(171, 287)
        Me.FlowLayoutPanel4.TabIndex = 78
        '
        'tlpTaxType
        '
        Me.tlpTaxType.ColumnCount = 1
        Me.tlpTaxType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxType.Controls.Add(Me.lblTaxType, 0, 0)
        Me.tlpTaxType.Controls.Add(Me.cbotaxType, 0, 1)
        Me.tlpTaxType.Location = New System.Drawing.Point(3, 3)
        Me.tlpTaxType.Name = "tlpTaxType"
        Me.tlpTaxType.RowCount = 2
        Me.tlpTaxType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxType.Size = New System.Drawing.Size(160, 50)
        Me.tlpTaxType.TabIndex = 13
        '
        'lblTaxType
        '
        Me.lblTaxType.AutoSize = True
        Me.lblTaxType.DisableRightButtonSwap = False
        Me.lblTaxType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTaxType.Location = New System.Drawing.Point(3, 3)
        Me.lblTaxType.Name = "lblTaxType"
        Me.lblTaxType.SecondaryText = Nothing
        Me.lblTaxType.Size = New System.Drawing.Size(154, 17)
        Me.lblTaxType.TabIndex = 68
        Me.lblTaxType.Text = "TaxType"
        '
        'cbotaxType
        '
        Me.cbotaxType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbotaxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotaxType.FocusBackColor = System.Drawing.Color.White
        Me.cbotaxType.FocusForeColor = System.Drawing.Color.Black
        Me.cbotaxType.FormattingEnabled = True
        Me.cbotaxType.Items.AddRange(New Object() {"NONE", "B2B", "B2BUR (B2B Unregd)", "IMPS (IMPORT of Service)", "IMPG  (IMPORT of Goods)", "CDNR (Credit/Debit Note)", "CDNUR (Credit/Debit Note Unregistered)", "AT (Advance Tax)", "ATADJ", "EXEMP", "ITCR"})
        Me.cbotaxType.Location = New System.Drawing.Point(3, 24)
        Me.cbotaxType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbotaxType.Name = "cbotaxType"
        Me.cbotaxType.Size = New System.Drawing.Size(154, 25)
        Me.cbotaxType.StrictItemSelect = True
        Me.cbotaxType.SuppressNavigation = False
        Me.cbotaxType.TabIndex = 3
        '
        'tlpEffectiveDate
        '
        Me.tlpEffectiveDate.ColumnCount = 1
        Me.tlpEffectiveDate.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEffectiveDate.Controls.Add(Me.lblEffectivedate, 0, 0)
        Me.tlpEffectiveDate.Controls.Add(Me.DtpEffectiveDate, 0, 1)
        Me.tlpEffectiveDate.Location = New System.Drawing.Point(3, 59)
        Me.tlpEffectiveDate.Name = "tlpEffectiveDate"
        Me.tlpEffectiveDate.RowCount = 2
        Me.tlpEffectiveDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpEffectiveDate.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpEffectiveDate.Size = New System.Drawing.Size(160, 50)
        Me.tlpEffectiveDate.TabIndex = 10
        '
        'lblEffectivedate
        '
        Me.lblEffectivedate.AutoSize = True
        Me.lblEffectivedate.DisableRightButtonSwap = False
        Me.lblEffectivedate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEffectivedate.Location = New System.Drawing.Point(3, 3)
        Me.lblEffectivedate.Name = "lblEffectivedate"
        Me.lblEffectivedate.SecondaryText = Nothing
        Me.lblEffectivedate.Size = New System.Drawing.Size(154, 17)
        Me.lblEffectivedate.TabIndex = 63
        Me.lblEffectivedate.Text = "Effective date"
        '
        'DtpEffectiveDate
        '
        Me.DtpEffectiveDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtpEffectiveDate.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DtpEffectiveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpEffectiveDate.Location = New System.Drawing.Point(3, 24)
        Me.DtpEffectiveDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DtpEffectiveDate.Name = "DtpEffectiveDate"
        Me.DtpEffectiveDate.Size = New System.Drawing.Size(154, 25)
        Me.DtpEffectiveDate.TabIndex = 12
        '
        'tlpRefNo
        '
        Me.tlpRefNo.ColumnCount = 1
        Me.tlpRefNo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRefNo.Controls.Add(Me.LabelDCS5, 0, 0)
        Me.tlpRefNo.Controls.Add(Me.txtRefNo, 0, 1)
        Me.tlpRefNo.Location = New System.Drawing.Point(3, 115)
        Me.tlpRefNo.Name = "tlpRefNo"
        Me.tlpRefNo.RowCount = 2
        Me.tlpRefNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRefNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRefNo.Size = New System.Drawing.Size(160, 50)
        Me.tlpRefNo.TabIndex = 11
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS5.Location = New System.Drawing.Point(3, 3)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(154, 17)
        Me.LabelDCS5.TabIndex = 31
        Me.LabelDCS5.Text = "Reference No"
        '
        'txtRefNo
        '
        Me.txtRefNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtRefNo.DecimalPlaces = 0
        Me.txtRefNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRefNo.FocusBackColor = System.Drawing.Color.White
        Me.txtRefNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtRefNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRefNo.ForeColor = System.Drawing.Color.Silver
        Me.txtRefNo.InlineText = Nothing
        Me.txtRefNo.IsNegativeAllowed = False
        Me.txtRefNo.Location = New System.Drawing.Point(3, 25)
        Me.txtRefNo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtRefNo.MaxLength = 50
        Me.txtRefNo.MaxLines = 0R
        Me.txtRefNo.MaxValue = 0R
        Me.txtRefNo.MinValue = 0R
        Me.txtRefNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.ShowSearchButton = False
        Me.txtRefNo.Size = New System.Drawing.Size(154, 25)
        Me.txtRefNo.SuppressNavigation = False
        Me.txtRefNo.TabIndex = 18
        Me.txtRefNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Anything
        '
        'tlpCostcentre
        '
        Me.tlpCostcentre.ColumnCount = 1
        Me.tlpCostcentre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCostcentre.Controls.Add(Me.lblCostcentre, 0, 0)
        Me.tlpCostcentre.Controls.Add(Me.cmbCostCentre, 0, 1)
        Me.tlpCostcentre.Location = New System.Drawing.Point(3, 171)
        Me.tlpCostcentre.Name = "tlpCostcentre"
        Me.tlpCostcentre.RowCount = 2
        Me.tlpCostcentre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCostcentre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCostcentre.Size = New System.Drawing.Size(160, 50)
        Me.tlpCostcentre.TabIndex = 8
        '
        'lblCostcentre
        '
        Me.lblCostcentre.AutoSize = True
        Me.lblCostcentre.DisableRightButtonSwap = False
        Me.lblCostcentre.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCostcentre.Location = New System.Drawing.Point(3, 3)
        Me.lblCostcentre.Name = "lblCostcentre"
        Me.lblCostcentre.SecondaryText = Nothing
        Me.lblCostcentre.Size = New System.Drawing.Size(154, 17)
        Me.lblCostcentre.TabIndex = 12
        Me.lblCostcentre.Text = "Cost Centre"
        '
        'cmbCostCentre
        '
        Me.cmbCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCostCentre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.cmbCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCostCentre.FormattingEnabled = True
        Me.cmbCostCentre.Location = New System.Drawing.Point(3, 25)
        Me.cmbCostCentre.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cmbCostCentre.Name = "cmbCostCentre"
        Me.cmbCostCentre.Size = New System.Drawing.Size(154, 25)
        Me.cmbCostCentre.StrictItemSelect = False
        Me.cmbCostCentre.SuppressNavigation = False
        Me.cmbCostCentre.TabIndex = 12
        '
        'TableLayoutPanelDCS23
        '
        Me.TableLayoutPanelDCS23.ColumnCount = 1
        Me.TableLayoutPanelDCS23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS23.Controls.Add(Me.cmbStaff, 0, 1)
        Me.TableLayoutPanelDCS23.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanelDCS23.Location = New System.Drawing.Point(3, 227)
        Me.TableLayoutPanelDCS23.Name = "TableLayoutPanelDCS23"
        Me.TableLayoutPanelDCS23.RowCount = 2
        Me.TableLayoutPanelDCS23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS23.Size = New System.Drawing.Size(160, 50)
        Me.TableLayoutPanelDCS23.TabIndex = 12
        '
        'cmbStaff
        '
        Me.cmbStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStaff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaff.FocusBackColor = System.Drawing.Color.White
        Me.cmbStaff.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStaff.FormattingEnabled = True
        Me.cmbStaff.Location = New System.Drawing.Point(3, 25)
        Me.cmbStaff.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cmbStaff.Name = "cmbStaff"
        Me.cmbStaff.Size = New System.Drawing.Size(154, 25)
        Me.cmbStaff.StrictItemSelect = False
        Me.cmbStaff.SuppressNavigation = False
        Me.cmbStaff.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.DisableRightButtonSwap = False
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label13.Location = New System.Drawing.Point(3, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.SecondaryText = Nothing
        Me.Label13.Size = New System.Drawing.Size(154, 17)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Staff"
        '
        'FlowLayoutPanel1
        '
        Me.tlpmaintable.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanelDCS9)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanelDCS10)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanelDCS11)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpTransaction)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpDRCR)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpLedger)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpTaxMode)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(823, 60)
        Me.FlowLayoutPanel1.TabIndex = 71
        '
        'TableLayoutPanelDCS9
        '
        Me.TableLayoutPanelDCS9.ColumnCount = 1
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS9.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.txtvchnoPrefix, 0, 1)
        Me.TableLayoutPanelDCS9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS9.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.TableLayoutPanelDCS9.Name = "TableLayoutPanelDCS9"
        Me.TableLayoutPanelDCS9.RowCount = 2
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS9.Size = New System.Drawing.Size(73, 50)
        Me.TableLayoutPanelDCS9.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.DisableRightButtonSwap = False
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label9.Location = New System.Drawing.Point(3, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.SecondaryText = Nothing
        Me.Label9.Size = New System.Drawing.Size(67, 17)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Number"
        '
        'txtvchnoPrefix
        '
        Me.txtvchnoPrefix.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtvchnoPrefix.DecimalPlaces = 0
        Me.txtvchnoPrefix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvchnoPrefix.FocusBackColor = System.Drawing.Color.White
        Me.txtvchnoPrefix.FocusForeColor = System.Drawing.Color.Black
        Me.txtvchnoPrefix.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtvchnoPrefix.ForeColor = System.Drawing.Color.Silver
        Me.txtvchnoPrefix.InlineText = Nothing
        Me.txtvchnoPrefix.IsNegativeAllowed = False
        Me.txtvchnoPrefix.Location = New System.Drawing.Point(3, 23)
        Me.txtvchnoPrefix.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.txtvchnoPrefix.MaxLength = 20
        Me.txtvchnoPrefix.MaxLines = 0R
        Me.txtvchnoPrefix.MaxValue = 0R
        Me.txtvchnoPrefix.MinValue = 0R
        Me.txtvchnoPrefix.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtvchnoPrefix.Name = "txtvchnoPrefix"
        Me.txtvchnoPrefix.ShowSearchButton = False
        Me.txtvchnoPrefix.Size = New System.Drawing.Size(70, 25)
        Me.txtvchnoPrefix.SuppressNavigation = False
        Me.txtvchnoPrefix.TabIndex = 0
        Me.txtvchnoPrefix.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Anything
        '
        'TableLayoutPanelDCS10
        '
        Me.TableLayoutPanelDCS10.ColumnCount = 1
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS10.Controls.Add(Me.txtVchNo, 0, 1)
        Me.TableLayoutPanelDCS10.Location = New System.Drawing.Point(79, 3)
        Me.TableLayoutPanelDCS10.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.TableLayoutPanelDCS10.Name = "TableLayoutPanelDCS10"
        Me.TableLayoutPanelDCS10.RowCount = 2
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS10.Size = New System.Drawing.Size(54, 50)
        Me.TableLayoutPanelDCS10.TabIndex = 2
        '
        'txtVchNo
        '
        Me.txtVchNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Integer
        Me.txtVchNo.DecimalPlaces = 0
        Me.txtVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVchNo.FocusBackColor = System.Drawing.Color.White
        Me.txtVchNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtVchNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtVchNo.ForeColor = System.Drawing.Color.Silver
        Me.txtVchNo.InlineText = Nothing
        Me.txtVchNo.IsNegativeAllowed = False
        Me.txtVchNo.Location = New System.Drawing.Point(0, 23)
        Me.txtVchNo.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtVchNo.MaxLength = 20
        Me.txtVchNo.MaxLines = 0R
        Me.txtVchNo.MaxValue = 0R
        Me.txtVchNo.MinValue = 0R
        Me.txtVchNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtVchNo.Name = "txtVchNo"
        Me.txtVchNo.ShowSearchButton = False
        Me.txtVchNo.Size = New System.Drawing.Size(51, 25)
        Me.txtVchNo.SuppressNavigation = False
        Me.txtVchNo.TabIndex = 1
        Me.txtVchNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Anything
        '
        'TableLayoutPanelDCS11
        '
        Me.TableLayoutPanelDCS11.ColumnCount = 1
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS11.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.dtpVchDate, 0, 1)
        Me.TableLayoutPanelDCS11.Location = New System.Drawing.Point(134, 1)
        Me.TableLayoutPanelDCS11.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanelDCS11.Name = "TableLayoutPanelDCS11"
        Me.TableLayoutPanelDCS11.RowCount = 2
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS11.Size = New System.Drawing.Size(103, 50)
        Me.TableLayoutPanelDCS11.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.DisableRightButtonSwap = False
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label10.Location = New System.Drawing.Point(3, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.SecondaryText = Nothing
        Me.Label10.Size = New System.Drawing.Size(97, 17)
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
        Me.dtpVchDate.Location = New System.Drawing.Point(3, 23)
        Me.dtpVchDate.Name = "dtpVchDate"
        Me.dtpVchDate.Size = New System.Drawing.Size(97, 25)
        Me.dtpVchDate.TabIndex = 2
        Me.dtpVchDate.Value = New Date(2017, 2, 2, 0, 0, 0, 0)
        Me.dtpVchDate.ValueFormatted = New Date(2017, 2, 2, 0, 0, 0, 0)
        '
        'tlpTransaction
        '
        Me.tlpTransaction.ColumnCount = 1
        Me.tlpTransaction.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTransaction.Controls.Add(Me.cboAdvancedMode, 0, 1)
        Me.tlpTransaction.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.tlpTransaction.Location = New System.Drawing.Point(239, 1)
        Me.tlpTransaction.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpTransaction.Name = "tlpTransaction"
        Me.tlpTransaction.RowCount = 2
        Me.tlpTransaction.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTransaction.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTransaction.Size = New System.Drawing.Size(101, 50)
        Me.tlpTransaction.TabIndex = 4
        '
        'cboAdvancedMode
        '
        Me.cboAdvancedMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboAdvancedMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAdvancedMode.FocusBackColor = System.Drawing.Color.White
        Me.cboAdvancedMode.FocusForeColor = System.Drawing.Color.Black
        Me.cboAdvancedMode.FormattingEnabled = True
        Me.cboAdvancedMode.Items.AddRange(New Object() {"Cash", "Bank", "Advanced"})
        Me.cboAdvancedMode.Location = New System.Drawing.Point(3, 23)
        Me.cboAdvancedMode.Name = "cboAdvancedMode"
        Me.cboAdvancedMode.Size = New System.Drawing.Size(95, 25)
        Me.cboAdvancedMode.StrictItemSelect = False
        Me.cboAdvancedMode.SuppressNavigation = False
        Me.cboAdvancedMode.TabIndex = 4
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(95, 20)
        Me.LabelDCS1.TabIndex = 0
        Me.LabelDCS1.Text = "Transaction Type"
        '
        'tlpDRCR
        '
        Me.tlpDRCR.ColumnCount = 1
        Me.tlpDRCR.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDRCR.Controls.Add(Me.lblDebitOrCredit, 0, 0)
        Me.tlpDRCR.Controls.Add(Me.cboDrCr, 0, 1)
        Me.tlpDRCR.Location = New System.Drawing.Point(344, 3)
        Me.tlpDRCR.Name = "tlpDRCR"
        Me.tlpDRCR.RowCount = 2
        Me.tlpDRCR.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpDRCR.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpDRCR.Size = New System.Drawing.Size(67, 50)
        Me.tlpDRCR.TabIndex = 5
        '
        'lblDebitOrCredit
        '
        Me.lblDebitOrCredit.AutoSize = True
        Me.lblDebitOrCredit.DisableRightButtonSwap = False
        Me.lblDebitOrCredit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDebitOrCredit.Location = New System.Drawing.Point(3, 3)
        Me.lblDebitOrCredit.Name = "lblDebitOrCredit"
        Me.lblDebitOrCredit.SecondaryText = Nothing
        Me.lblDebitOrCredit.Size = New System.Drawing.Size(61, 17)
        Me.lblDebitOrCredit.TabIndex = 66
        Me.lblDebitOrCredit.Text = "Dr/Cr"
        '
        'cboDrCr
        '
        Me.cboDrCr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboDrCr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrCr.FocusBackColor = System.Drawing.Color.White
        Me.cboDrCr.FocusForeColor = System.Drawing.Color.Black
        Me.cboDrCr.FormattingEnabled = True
        Me.cboDrCr.Location = New System.Drawing.Point(3, 23)
        Me.cboDrCr.Name = "cboDrCr"
        Me.cboDrCr.Size = New System.Drawing.Size(61, 25)
        Me.cboDrCr.StrictItemSelect = False
        Me.cboDrCr.SuppressNavigation = False
        Me.cboDrCr.TabIndex = 5
        '
        'tlpLedger
        '
        Me.tlpLedger.ColumnCount = 2
        Me.tlpLedger.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLedger.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.tlpLedger.Controls.Add(Me.lblLedgerBalance, 0, 1)
        Me.tlpLedger.Controls.Add(Me.Label14, 0, 0)
        Me.tlpLedger.Controls.Add(Me.cmbLedger, 0, 1)
        Me.tlpLedger.Location = New System.Drawing.Point(415, 1)
        Me.tlpLedger.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpLedger.Name = "tlpLedger"
        Me.tlpLedger.RowCount = 2
        Me.tlpLedger.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLedger.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLedger.Size = New System.Drawing.Size(299, 50)
        Me.tlpLedger.TabIndex = 6
        '
        'lblLedgerBalance
        '
        Me.lblLedgerBalance.AutoSize = True
        Me.lblLedgerBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLedgerBalance.DisableRightButtonSwap = False
        Me.lblLedgerBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLedgerBalance.Location = New System.Drawing.Point(194, 24)
        Me.lblLedgerBalance.Margin = New System.Windows.Forms.Padding(4)
        Me.lblLedgerBalance.Name = "lblLedgerBalance"
        Me.lblLedgerBalance.SecondaryText = Nothing
        Me.lblLedgerBalance.Size = New System.Drawing.Size(101, 22)
        Me.lblLedgerBalance.TabIndex = 102
        Me.lblLedgerBalance.Text = "000"
        Me.lblLedgerBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.DisableRightButtonSwap = False
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label14.Location = New System.Drawing.Point(3, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.SecondaryText = Nothing
        Me.Label14.Size = New System.Drawing.Size(184, 17)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Ledger"
        '
        'cmbLedger
        '
        Me.cmbLedger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbLedger.FocusBackColor = System.Drawing.Color.White
        Me.cmbLedger.FocusForeColor = System.Drawing.Color.Black
        Me.cmbLedger.FormattingEnabled = True
        Me.cmbLedger.Items.AddRange(New Object() {"Cash", "Mixed"})
        Me.cmbLedger.Location = New System.Drawing.Point(3, 25)
        Me.cmbLedger.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cmbLedger.Name = "cmbLedger"
        Me.cmbLedger.Size = New System.Drawing.Size(184, 25)
        Me.cmbLedger.StrictItemSelect = False
        Me.cmbLedger.SuppressNavigation = False
        Me.cmbLedger.TabIndex = 6
        '
        'tlpTaxMode
        '
        Me.tlpTaxMode.ColumnCount = 1
        Me.tlpTaxMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxMode.Controls.Add(Me.cmbTaxMode, 0, 1)
        Me.tlpTaxMode.Controls.Add(Me.lblTaxmode, 0, 0)
        Me.tlpTaxMode.Location = New System.Drawing.Point(716, 1)
        Me.tlpTaxMode.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpTaxMode.Name = "tlpTaxMode"
        Me.tlpTaxMode.RowCount = 2
        Me.tlpTaxMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxMode.Size = New System.Drawing.Size(89, 50)
        Me.tlpTaxMode.TabIndex = 7
        '
        'cmbTaxMode
        '
        Me.cmbTaxMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTaxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxMode.FocusBackColor = System.Drawing.Color.White
        Me.cmbTaxMode.FocusForeColor = System.Drawing.Color.Black
        Me.cmbTaxMode.FormattingEnabled = True
        Me.cmbTaxMode.Items.AddRange(New Object() {"<None>", "GST", "VAT"})
        Me.cmbTaxMode.Location = New System.Drawing.Point(3, 25)
        Me.cmbTaxMode.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cmbTaxMode.Name = "cmbTaxMode"
        Me.cmbTaxMode.Size = New System.Drawing.Size(83, 25)
        Me.cmbTaxMode.StrictItemSelect = False
        Me.cmbTaxMode.SuppressNavigation = False
        Me.cmbTaxMode.TabIndex = 7
        '
        'lblTaxmode
        '
        Me.lblTaxmode.AutoSize = True
        Me.lblTaxmode.DisableRightButtonSwap = False
        Me.lblTaxmode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTaxmode.Location = New System.Drawing.Point(3, 3)
        Me.lblTaxmode.Name = "lblTaxmode"
        Me.lblTaxmode.SecondaryText = Nothing
        Me.lblTaxmode.Size = New System.Drawing.Size(83, 17)
        Me.lblTaxmode.TabIndex = 29
        Me.lblTaxmode.Text = "TaxMode"
        '
        'FlowLayoutPanel2
        '
        Me.tlpmaintable.SetColumnSpan(Me.FlowLayoutPanel2, 3)
        Me.FlowLayoutPanel2.Controls.Add(Me.TableLayoutPanelDCS16)
        Me.FlowLayoutPanel2.Controls.Add(Me.tlpBillType)
        Me.FlowLayoutPanel2.Controls.Add(Me.tlptranstype)
        Me.FlowLayoutPanel2.Controls.Add(Me.TableLayoutPanelDCS19)
        Me.FlowLayoutPanel2.Controls.Add(Me.TableLayoutPanelDCS22)
        Me.FlowLayoutPanel2.Controls.Add(Me.TableLayoutPanelDCS3)
        Me.FlowLayoutPanel2.Controls.Add(Me.TableLayoutPanelDCS21)
        Me.FlowLayoutPanel2.Controls.Add(Me.dgvItemMaster)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 63)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(817, 2)
        Me.FlowLayoutPanel2.TabIndex = 72
        '
        'TableLayoutPanelDCS16
        '
        Me.TableLayoutPanelDCS16.ColumnCount = 3
        Me.TableLayoutPanelDCS16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelDCS16.Controls.Add(Me.lblParty, 0, 0)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.btnPartyNew, 1, 1)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.txtpartySearch, 0, 1)
        Me.TableLayoutPanelDCS16.Controls.Add(Me.btnPartyEdit, 2, 1)
        Me.TableLayoutPanelDCS16.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS16.Name = "TableLayoutPanelDCS16"
        Me.TableLayoutPanelDCS16.RowCount = 2
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS16.Size = New System.Drawing.Size(426, 50)
        Me.TableLayoutPanelDCS16.TabIndex = 2
        '
        'lblParty
        '
        Me.lblParty.AutoSize = True
        Me.lblParty.DisableRightButtonSwap = False
        Me.lblParty.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblParty.Location = New System.Drawing.Point(3, 3)
        Me.lblParty.Name = "lblParty"
        Me.lblParty.SecondaryText = Nothing
        Me.lblParty.Size = New System.Drawing.Size(369, 17)
        Me.lblParty.TabIndex = 0
        Me.lblParty.Text = "Party Details [F12]"
        '
        'btnPartyNew
        '
        Me.btnPartyNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPartyNew.Image = Global.ZensaNo.My.Resources.Resources.new_SML
        Me.btnPartyNew.Location = New System.Drawing.Point(378, 24)
        Me.btnPartyNew.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPartyNew.Name = "btnPartyNew"
        Me.btnPartyNew.Size = New System.Drawing.Size(18, 22)
        Me.btnPartyNew.TabIndex = 60
        Me.btnPartyNew.TabStop = False
        Me.btnPartyNew.UseVisualStyleBackColor = True
        '
        'txtpartySearch
        '
        Me.txtpartySearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpartySearch.Location = New System.Drawing.Point(3, 24)
        Me.txtpartySearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtpartySearch.MaxLength = 120
        Me.txtpartySearch.Name = "txtpartySearch"
        Me.txtpartySearch.Size = New System.Drawing.Size(369, 25)
        Me.txtpartySearch.TabIndex = 5
        '
        'btnPartyEdit
        '
        Me.btnPartyEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPartyEdit.Image = Global.ZensaNo.My.Resources.Resources.edit_SML
        Me.btnPartyEdit.Location = New System.Drawing.Point(402, 24)
        Me.btnPartyEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPartyEdit.Name = "btnPartyEdit"
        Me.btnPartyEdit.Size = New System.Drawing.Size(19, 22)
        Me.btnPartyEdit.TabIndex = 61
        Me.btnPartyEdit.TabStop = False
        Me.btnPartyEdit.UseVisualStyleBackColor = True
        '
        'tlpBillType
        '
        Me.tlpBillType.ColumnCount = 1
        Me.tlpBillType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBillType.Controls.Add(Me.lblBillType, 0, 0)
        Me.tlpBillType.Controls.Add(Me.cmbBillType, 0, 1)
        Me.tlpBillType.Location = New System.Drawing.Point(435, 3)
        Me.tlpBillType.Name = "tlpBillType"
        Me.tlpBillType.RowCount = 2
        Me.tlpBillType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBillType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBillType.Size = New System.Drawing.Size(130, 50)
        Me.tlpBillType.TabIndex = 6
        '
        'lblBillType
        '
        Me.lblBillType.AutoSize = True
        Me.lblBillType.DisableRightButtonSwap = False
        Me.lblBillType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblBillType.Location = New System.Drawing.Point(3, 3)
        Me.lblBillType.Name = "lblBillType"
        Me.lblBillType.SecondaryText = Nothing
        Me.lblBillType.Size = New System.Drawing.Size(124, 17)
        Me.lblBillType.TabIndex = 10
        Me.lblBillType.Text = "Bill Type:"
        '
        'cmbBillType
        '
        Me.cmbBillType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBillType.FocusBackColor = System.Drawing.Color.White
        Me.cmbBillType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbBillType.FormattingEnabled = True
        Me.cmbBillType.Items.AddRange(New Object() {"Regular Sales", "E commerce", "Export", "Deemed Export", "Special Economic Zone", "Reverse Tax"})
        Me.cmbBillType.Location = New System.Drawing.Point(3, 24)
        Me.cmbBillType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbBillType.Name = "cmbBillType"
        Me.cmbBillType.Size = New System.Drawing.Size(124, 25)
        Me.cmbBillType.StrictItemSelect = True
        Me.cmbBillType.SuppressNavigation = False
        Me.cmbBillType.TabIndex = 4
        '
        'tlptranstype
        '
        Me.tlptranstype.ColumnCount = 1
        Me.tlptranstype.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlptranstype.Controls.Add(Me.lbltransType, 0, 0)
        Me.tlptranstype.Controls.Add(Me.cboTranstype, 0, 1)
        Me.tlptranstype.Location = New System.Drawing.Point(571, 3)
        Me.tlptranstype.Name = "tlptranstype"
        Me.tlptranstype.RowCount = 2
        Me.tlptranstype.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlptranstype.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlptranstype.Size = New System.Drawing.Size(130, 50)
        Me.tlptranstype.TabIndex = 9
        '
        'lbltransType
        '
        Me.lbltransType.AutoSize = True
        Me.lbltransType.DisableRightButtonSwap = False
        Me.lbltransType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbltransType.Location = New System.Drawing.Point(3, 3)
        Me.lbltransType.Name = "lbltransType"
        Me.lbltransType.SecondaryText = Nothing
        Me.lbltransType.Size = New System.Drawing.Size(124, 17)
        Me.lbltransType.TabIndex = 67
        Me.lbltransType.Text = "Trans Type :"
        '
        'cboTranstype
        '
        Me.cboTranstype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTranstype.FocusBackColor = System.Drawing.Color.White
        Me.cboTranstype.FocusForeColor = System.Drawing.Color.Black
        Me.cboTranstype.FormattingEnabled = True
        Me.cboTranstype.Items.AddRange(New Object() {"Inputs", "Capital goods", "Input services", "Ineligible"})
        Me.cboTranstype.Location = New System.Drawing.Point(3, 24)
        Me.cboTranstype.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboTranstype.Name = "cboTranstype"
        Me.cboTranstype.Size = New System.Drawing.Size(124, 25)
        Me.cboTranstype.StrictItemSelect = True
        Me.cboTranstype.SuppressNavigation = False
        Me.cboTranstype.TabIndex = 4
        '
        'TableLayoutPanelDCS19
        '
        Me.TableLayoutPanelDCS19.ColumnCount = 1
        Me.TableLayoutPanelDCS19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS19.Controls.Add(Me.txtMobileNo, 0, 1)
        Me.TableLayoutPanelDCS19.Controls.Add(Me.lblMobile, 0, 0)
        Me.TableLayoutPanelDCS19.Location = New System.Drawing.Point(3, 59)
        Me.TableLayoutPanelDCS19.Name = "TableLayoutPanelDCS19"
        Me.TableLayoutPanelDCS19.RowCount = 2
        Me.TableLayoutPanelDCS19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS19.Size = New System.Drawing.Size(154, 50)
        Me.TableLayoutPanelDCS19.TabIndex = 5
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMobileNo.Location = New System.Drawing.Point(3, 24)
        Me.txtMobileNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMobileNo.MaxLength = 20
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(148, 25)
        Me.txtMobileNo.TabIndex = 6
        '
        'lblMobile
        '
        Me.lblMobile.AutoSize = True
        Me.lblMobile.DisableRightButtonSwap = False
        Me.lblMobile.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMobile.Location = New System.Drawing.Point(3, 3)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.SecondaryText = Nothing
        Me.lblMobile.Size = New System.Drawing.Size(148, 17)
        Me.lblMobile.TabIndex = 7
        Me.lblMobile.Text = "Mobile No"
        Me.lblMobile.Visible = False
        '
        'TableLayoutPanelDCS22
        '
        Me.TableLayoutPanelDCS22.ColumnCount = 1
        Me.TableLayoutPanelDCS22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS22.Controls.Add(Me.lblGSTNo, 0, 0)
        Me.TableLayoutPanelDCS22.Controls.Add(Me.txtGSTNo, 0, 1)
        Me.TableLayoutPanelDCS22.Location = New System.Drawing.Point(163, 59)
        Me.TableLayoutPanelDCS22.Name = "TableLayoutPanelDCS22"
        Me.TableLayoutPanelDCS22.RowCount = 2
        Me.TableLayoutPanelDCS22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS22.Size = New System.Drawing.Size(154, 50)
        Me.TableLayoutPanelDCS22.TabIndex = 8
        '
        'lblGSTNo
        '
        Me.lblGSTNo.AutoSize = True
        Me.lblGSTNo.DisableRightButtonSwap = False
        Me.lblGSTNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGSTNo.Location = New System.Drawing.Point(3, 3)
        Me.lblGSTNo.Name = "lblGSTNo"
        Me.lblGSTNo.SecondaryText = Nothing
        Me.lblGSTNo.Size = New System.Drawing.Size(148, 17)
        Me.lblGSTNo.TabIndex = 64
        Me.lblGSTNo.Text = "Tax Number"
        '
        'txtGSTNo
        '
        Me.txtGSTNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtGSTNo.DecimalPlaces = 0
        Me.txtGSTNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGSTNo.FocusBackColor = System.Drawing.Color.White
        Me.txtGSTNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtGSTNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGSTNo.ForeColor = System.Drawing.Color.Silver
        Me.txtGSTNo.InlineText = "Enter VAT/GST/ TAX ID number here"
        Me.txtGSTNo.IsNegativeAllowed = False
        Me.txtGSTNo.Location = New System.Drawing.Point(3, 25)
        Me.txtGSTNo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtGSTNo.MaxLength = 15
        Me.txtGSTNo.MaxLines = 0R
        Me.txtGSTNo.MaxValue = 0R
        Me.txtGSTNo.MinValue = 0R
        Me.txtGSTNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGSTNo.Name = "txtGSTNo"
        Me.txtGSTNo.ShowSearchButton = False
        Me.txtGSTNo.Size = New System.Drawing.Size(148, 25)
        Me.txtGSTNo.SuppressNavigation = False
        Me.txtGSTNo.TabIndex = 11
        Me.txtGSTNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Anything
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 1
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.dtpVchTime, 0, 1)
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(323, 59)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 2
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(38, 50)
        Me.TableLayoutPanelDCS3.TabIndex = 10
        Me.TableLayoutPanelDCS3.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.DisableRightButtonSwap = False
        Me.Label11.Location = New System.Drawing.Point(3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.SecondaryText = Nothing
        Me.Label11.Size = New System.Drawing.Size(29, 20)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Time"
        '
        'dtpVchTime
        '
        Me.dtpVchTime.CustomFormat = "hh:mm:ss tt"
        Me.dtpVchTime.FocusBackColor = System.Drawing.Color.White
        Me.dtpVchTime.FocusForeColor = System.Drawing.Color.Black
        Me.dtpVchTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVchTime.Location = New System.Drawing.Point(3, 25)
        Me.dtpVchTime.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.dtpVchTime.Name = "dtpVchTime"
        Me.dtpVchTime.ShowUpDown = True
        Me.dtpVchTime.Size = New System.Drawing.Size(32, 25)
        Me.dtpVchTime.TabIndex = 19
        Me.dtpVchTime.Value = New Date(2017, 2, 2, 0, 0, 0, 0)
        Me.dtpVchTime.ValueFormatted = New Date(2017, 2, 2, 0, 0, 0, 0)
        '
        'TableLayoutPanelDCS21
        '
        Me.TableLayoutPanelDCS21.ColumnCount = 1
        Me.TableLayoutPanelDCS21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS21.Controls.Add(Me.cmbStateCode, 0, 1)
        Me.TableLayoutPanelDCS21.Controls.Add(Me.LBLsTATE, 0, 0)
        Me.TableLayoutPanelDCS21.Location = New System.Drawing.Point(367, 59)
        Me.TableLayoutPanelDCS21.Name = "TableLayoutPanelDCS21"
        Me.TableLayoutPanelDCS21.RowCount = 2
        Me.TableLayoutPanelDCS21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS21.Size = New System.Drawing.Size(122, 50)
        Me.TableLayoutPanelDCS21.TabIndex = 7
        '
        'cmbStateCode
        '
        Me.cmbStateCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStateCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStateCode.FocusBackColor = System.Drawing.Color.White
        Me.cmbStateCode.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStateCode.FormattingEnabled = True
        Me.cmbStateCode.Location = New System.Drawing.Point(3, 24)
        Me.cmbStateCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbStateCode.Name = "cmbStateCode"
        Me.cmbStateCode.Size = New System.Drawing.Size(116, 25)
        Me.cmbStateCode.StrictItemSelect = False
        Me.cmbStateCode.SuppressNavigation = False
        Me.cmbStateCode.TabIndex = 9
        '
        'LBLsTATE
        '
        Me.LBLsTATE.AutoSize = True
        Me.LBLsTATE.DisableRightButtonSwap = False
        Me.LBLsTATE.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LBLsTATE.Location = New System.Drawing.Point(3, 3)
        Me.LBLsTATE.Name = "LBLsTATE"
        Me.LBLsTATE.SecondaryText = Nothing
        Me.LBLsTATE.Size = New System.Drawing.Size(116, 17)
        Me.LBLsTATE.TabIndex = 5
        Me.LBLsTATE.Text = "State Code"
        '
        'dgvItemMaster
        '
        Me.dgvItemMaster.AllowUserToAddRows = False
        Me.dgvItemMaster.AllowUserToDeleteRows = False
        Me.dgvItemMaster.AllowUserToOrderColumns = True
        Me.dgvItemMaster.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemMaster.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvItemMaster.Location = New System.Drawing.Point(495, 60)
        Me.dgvItemMaster.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvItemMaster.Name = "dgvItemMaster"
        Me.dgvItemMaster.Size = New System.Drawing.Size(27, 48)
        Me.dgvItemMaster.TabIndex = 93
        Me.dgvItemMaster.TabStop = False
        Me.dgvItemMaster.Visible = False
        '
        'panelsearch
        '
        Me.panelsearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelsearch.Controls.Add(Me.TableLayoutPanelDCS4)
        Me.panelsearch.Location = New System.Drawing.Point(22, 224)
        Me.panelsearch.Name = "panelsearch"
        Me.panelsearch.Size = New System.Drawing.Size(517, 211)
        Me.panelsearch.TabIndex = 3
        Me.panelsearch.Visible = False
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 6
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 137.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblSelected, 1, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.dgvSubMenu, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnItemEdit, 4, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnNew, 3, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.btnView, 5, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cboSearchType, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.BTNrEFRESHsUBWINDOW, 2, 0)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 3
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(513, 207)
        Me.TableLayoutPanelDCS4.TabIndex = 2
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
        Me.lblSelected.Size = New System.Drawing.Size(210, 25)
        Me.lblSelected.TabIndex = 1
        Me.lblSelected.Text = "[]"
        Me.lblSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.Label3, 6)
        Me.Label3.DisableRightButtonSwap = False
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.SecondaryText = Nothing
        Me.Label3.Size = New System.Drawing.Size(507, 30)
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
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.dgvSubMenu, 6)
        Me.dgvSubMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubMenu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSubMenu.Location = New System.Drawing.Point(3, 34)
        Me.dgvSubMenu.Name = "dgvSubMenu"
        Me.dgvSubMenu.Size = New System.Drawing.Size(507, 140)
        Me.dgvSubMenu.TabIndex = 0
        '
        'btnItemEdit
        '
        Me.btnItemEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItemEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemEdit.Image = Global.ZensaNo.My.Resources.Resources.edit21
        Me.btnItemEdit.Location = New System.Drawing.Point(436, 3)
        Me.btnItemEdit.Name = "btnItemEdit"
        Me.btnItemEdit.Size = New System.Drawing.Size(34, 25)
        Me.btnItemEdit.TabIndex = 4
        Me.btnItemEdit.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = Global.ZensaNo.My.Resources.Resources.new1
        Me.btnNew.Location = New System.Drawing.Point(396, 3)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(34, 25)
        Me.btnNew.TabIndex = 3
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnView
        '
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = Global.ZensaNo.My.Resources.Resources.bugjet
        Me.btnView.Location = New System.Drawing.Point(476, 3)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(34, 25)
        Me.btnView.TabIndex = 9
        Me.btnView.UseVisualStyleBackColor = True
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
        Me.BTNrEFRESHsUBWINDOW.Image = Global.ZensaNo.My.Resources.Resources.refresh_NW
        Me.BTNrEFRESHsUBWINDOW.Location = New System.Drawing.Point(356, 3)
        Me.BTNrEFRESHsUBWINDOW.Name = "BTNrEFRESHsUBWINDOW"
        Me.BTNrEFRESHsUBWINDOW.Size = New System.Drawing.Size(34, 25)
        Me.BTNrEFRESHsUBWINDOW.TabIndex = 12
        Me.BTNrEFRESHsUBWINDOW.UseVisualStyleBackColor = True
        '
        'panelPrintSettings
        '
        Me.panelPrintSettings.Controls.Add(Me.tlpPrint)
        Me.panelPrintSettings.Location = New System.Drawing.Point(357, 221)
        Me.panelPrintSettings.Name = "panelPrintSettings"
        Me.panelPrintSettings.Size = New System.Drawing.Size(298, 196)
        Me.panelPrintSettings.TabIndex = 5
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
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.693877!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.95918!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.693877!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 23.46939!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpPrint.Size = New System.Drawing.Size(298, 196)
        Me.tlpPrint.TabIndex = 0
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS6.Location = New System.Drawing.Point(3, 34)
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
        Me.cmbPrintScheme1.Location = New System.Drawing.Point(3, 54)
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
        Me.LabelDCS7.Location = New System.Drawing.Point(3, 98)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(197, 17)
        Me.LabelDCS7.TabIndex = 2
        Me.LabelDCS7.Text = "Print Scheme 2"
        Me.LabelDCS7.Visible = False
        '
        'cmbPrintScheme2
        '
        Me.cmbPrintScheme2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintScheme2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintScheme2.FocusBackColor = System.Drawing.Color.White
        Me.cmbPrintScheme2.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPrintScheme2.FormattingEnabled = True
        Me.cmbPrintScheme2.Location = New System.Drawing.Point(3, 118)
        Me.cmbPrintScheme2.Name = "cmbPrintScheme2"
        Me.cmbPrintScheme2.Size = New System.Drawing.Size(197, 25)
        Me.cmbPrintScheme2.StrictItemSelect = False
        Me.cmbPrintScheme2.SuppressNavigation = False
        Me.cmbPrintScheme2.TabIndex = 3
        Me.cmbPrintScheme2.Visible = False
        '
        'btnTestPrint1
        '
        Me.btnTestPrint1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint1.Image = Global.ZensaNo.My.Resources.Resources.print_setting_NW
        Me.btnTestPrint1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTestPrint1.Location = New System.Drawing.Point(206, 54)
        Me.btnTestPrint1.Name = "btnTestPrint1"
        Me.btnTestPrint1.Size = New System.Drawing.Size(89, 39)
        Me.btnTestPrint1.TabIndex = 4
        Me.btnTestPrint1.Text = "Test Print"
        Me.btnTestPrint1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTestPrint1.UseVisualStyleBackColor = True
        '
        'btnTestPrint2
        '
        Me.btnTestPrint2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint2.Image = Global.ZensaNo.My.Resources.Resources.print_setting_NW
        Me.btnTestPrint2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTestPrint2.Location = New System.Drawing.Point(206, 118)
        Me.btnTestPrint2.Name = "btnTestPrint2"
        Me.btnTestPrint2.Size = New System.Drawing.Size(89, 40)
        Me.btnTestPrint2.TabIndex = 5
        Me.btnTestPrint2.Text = "Test Print"
        Me.btnTestPrint2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTestPrint2.UseVisualStyleBackColor = True
        Me.btnTestPrint2.Visible = False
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
        Me.btnCloseprintSettings.Image = Global.ZensaNo.My.Resources.Resources.close_NW
        Me.btnCloseprintSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCloseprintSettings.Location = New System.Drawing.Point(206, 164)
        Me.btnCloseprintSettings.Name = "btnCloseprintSettings"
        Me.btnCloseprintSettings.Size = New System.Drawing.Size(89, 29)
        Me.btnCloseprintSettings.TabIndex = 9
        Me.btnCloseprintSettings.Text = "Close "
        Me.btnCloseprintSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCloseprintSettings.UseVisualStyleBackColor = True
        '
        'panelAccounts
        '
        Me.panelAccounts.Controls.Add(Me.TableLayoutPanelDCS7)
        Me.panelAccounts.Location = New System.Drawing.Point(201, 0)
        Me.panelAccounts.Name = "panelAccounts"
        Me.panelAccounts.Size = New System.Drawing.Size(477, 389)
        Me.panelAccounts.TabIndex = 7
        Me.panelAccounts.Visible = False
        '
        'TableLayoutPanelDCS7
        '
        Me.TableLayoutPanelDCS7.ColumnCount = 2
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS7.Controls.Add(Me.btnAccounts, 1, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.dgvAccounts, 0, 1)
        Me.TableLayoutPanelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS7.Name = "TableLayoutPanelDCS7"
        Me.TableLayoutPanelDCS7.RowCount = 2
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.608696!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 92.3913!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelDCS7.Size = New System.Drawing.Size(477, 389)
        Me.TableLayoutPanelDCS7.TabIndex = 0
        '
        'btnAccounts
        '
        Me.btnAccounts.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnAccounts.Location = New System.Drawing.Point(3, 352)
        Me.btnAccounts.Name = "btnAccounts"
        Me.btnAccounts.Size = New System.Drawing.Size(232, 34)
        Me.btnAccounts.TabIndex = 12
        Me.btnAccounts.Text = "btnAccounts"
        Me.btnAccounts.UseVisualStyleBackColor = True
        '
        'dgvAccounts
        '
        Me.dgvAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DESC, Me.TaxPer, Me.Amount, Me.DrLID, Me.DrLedger, Me.CrLID, Me.CrLedger})
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.dgvAccounts, 5)
        Me.dgvAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAccounts.Location = New System.Drawing.Point(3, 29)
        Me.dgvAccounts.Name = "dgvAccounts"
        Me.dgvAccounts.Size = New System.Drawing.Size(471, 317)
        Me.dgvAccounts.TabIndex = 11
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
        'windowFrame
        '
        Me.windowFrame.ColumnCount = 3
        Me.windowFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.windowFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.windowFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.windowFrame.Controls.Add(Me.panelFrame, 1, 0)
        Me.windowFrame.Controls.Add(Me.tlpmaintable, 1, 1)
        Me.windowFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.windowFrame.Location = New System.Drawing.Point(0, 0)
        Me.windowFrame.Name = "windowFrame"
        Me.windowFrame.RowCount = 3
        Me.windowFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.windowFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.windowFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.windowFrame.Size = New System.Drawing.Size(829, 603)
        Me.windowFrame.TabIndex = 8
        '
        'panelFrame
        '
        Me.panelFrame.ColumnCount = 6
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 217.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.Controls.Add(Me.headingPanel, 4, 0)
        Me.panelFrame.Controls.Add(Me.mecaption, 3, 0)
        Me.panelFrame.Controls.Add(Me.WindowClose, 5, 0)
        Me.panelFrame.Controls.Add(Me.btnSearch, 1, 0)
        Me.panelFrame.Controls.Add(Me.btnPrevious, 0, 0)
        Me.panelFrame.Controls.Add(Me.btnNext, 1, 0)
        Me.panelFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelFrame.Location = New System.Drawing.Point(0, 0)
        Me.panelFrame.Margin = New System.Windows.Forms.Padding(0)
        Me.panelFrame.Name = "panelFrame"
        Me.panelFrame.RowCount = 1
        Me.panelFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelFrame.Size = New System.Drawing.Size(829, 28)
        Me.panelFrame.TabIndex = 9
        '
        'headingPanel
        '
        Me.headingPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.headingPanel.Controls.Add(Me.btnSettings)
        Me.headingPanel.Controls.Add(Me.btnVersion)
        Me.headingPanel.Controls.Add(Me.btnRefresh)
        Me.headingPanel.Controls.Add(Me.btnDelete)
        Me.headingPanel.Controls.Add(Me.btnCancel)
        Me.headingPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.headingPanel.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.headingPanel.Location = New System.Drawing.Point(337, 0)
        Me.headingPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.headingPanel.Name = "headingPanel"
        Me.headingPanel.Size = New System.Drawing.Size(452, 28)
        Me.headingPanel.TabIndex = 0
        '
        'btnSettings
        '
        Me.btnSettings.FlatAppearance.BorderSize = 0
        Me.btnSettings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.Image = Global.ZensaNo.My.Resources.Resources.setting_NW
        Me.btnSettings.Location = New System.Drawing.Point(416, 0)
        Me.btnSettings.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(36, 20)
        Me.btnSettings.TabIndex = 49
        Me.btnSettings.TabStop = False
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnVersion
        '
        Me.btnVersion.FlatAppearance.BorderSize = 0
        Me.btnVersion.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnVersion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVersion.Image = CType(resources.GetObject("btnVersion.Image"), System.Drawing.Image)
        Me.btnVersion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVersion.Location = New System.Drawing.Point(349, 0)
        Me.btnVersion.Margin = New System.Windows.Forms.Padding(0)
        Me.btnVersion.Name = "btnVersion"
        Me.btnVersion.Size = New System.Drawing.Size(67, 31)
        Me.btnVersion.TabIndex = 97
        Me.btnVersion.TabStop = False
        Me.btnVersion.Text = "Print"
        Me.btnVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnVersion.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        Me.btnRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Image = Global.ZensaNo.My.Resources.Resources.refresh_NW
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(267, 0)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(82, 27)
        Me.btnRefresh.TabIndex = 39
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = Global.ZensaNo.My.Resources.Resources.delete_NW
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(193, 0)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(74, 27)
        Me.btnDelete.TabIndex = 38
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = Global.ZensaNo.My.Resources.Resources.cancel_NW
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(119, 0)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 27)
        Me.btnCancel.TabIndex = 37
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'mecaption
        '
        Me.mecaption.AutoSize = True
        Me.mecaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mecaption.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecaption.Location = New System.Drawing.Point(123, 0)
        Me.mecaption.Name = "mecaption"
        Me.mecaption.Size = New System.Drawing.Size(211, 28)
        Me.mecaption.TabIndex = 1
        Me.mecaption.Text = "Caption"
        Me.mecaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WindowClose
        '
        Me.WindowClose.FlatAppearance.BorderSize = 0
        Me.WindowClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.WindowClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WindowClose.Image = CType(resources.GetObject("WindowClose.Image"), System.Drawing.Image)
        Me.WindowClose.Location = New System.Drawing.Point(792, 3)
        Me.WindowClose.Name = "WindowClose"
        Me.WindowClose.Size = New System.Drawing.Size(34, 22)
        Me.WindowClose.TabIndex = 1
        Me.WindowClose.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = Global.ZensaNo.My.Resources.Resources.search_NW
        Me.btnSearch.Location = New System.Drawing.Point(43, 4)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(34, 20)
        Me.btnSearch.TabIndex = 45
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrevious.FlatAppearance.BorderSize = 0
        Me.btnPrevious.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrevious.Image = Global.ZensaNo.My.Resources.Resources.left_arrow_NW
        Me.btnPrevious.Location = New System.Drawing.Point(3, 4)
        Me.btnPrevious.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(34, 20)
        Me.btnPrevious.TabIndex = 43
        Me.btnPrevious.TabStop = False
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Image = Global.ZensaNo.My.Resources.Resources.right_arrow_NW
        Me.btnNext.Location = New System.Drawing.Point(83, 4)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(34, 20)
        Me.btnNext.TabIndex = 44
        Me.btnNext.TabStop = False
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'frmReceiptGST
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(829, 603)
        Me.Controls.Add(Me.panelPrintSettings)
        Me.Controls.Add(Me.windowFrame)
        Me.Controls.Add(Me.panelAccounts)
        Me.Controls.Add(Me.panelsearch)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmReceiptGST"
        Me.Text = "Receipt"
        Me.tlpmaintable.ResumeLayout(False)
        Me.tlbgrid.ResumeLayout(False)
        CType(Me.DGVItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpButton.ResumeLayout(False)
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanelDCS8.ResumeLayout(False)
        Me.TableLayoutPanelDCS8.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanelDCS13.ResumeLayout(False)
        Me.TableLayoutPanelDCS13.PerformLayout()
        Me.TableLayoutPanelDCS14.ResumeLayout(False)
        Me.TableLayoutPanelDCS14.PerformLayout()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanelDCS15.ResumeLayout(False)
        Me.TableLayoutPanelDCS15.PerformLayout()
        Me.tlpICICI.ResumeLayout(False)
        Me.tlpICICI.PerformLayout()
        Me.tlpUTR.ResumeLayout(False)
        Me.tlpUTR.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.TlpQty.ResumeLayout(False)
        Me.TlpQty.PerformLayout()
        Me.TableLayoutPanelDCS20.ResumeLayout(False)
        Me.TableLayoutPanelDCS20.PerformLayout()
        Me.tlpNetAmount.ResumeLayout(False)
        Me.tlpNetAmount.PerformLayout()
        Me.tlpAmount.ResumeLayout(False)
        CType(Me.dgvCalculation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.tlpTaxType.ResumeLayout(False)
        Me.tlpTaxType.PerformLayout()
        Me.tlpEffectiveDate.ResumeLayout(False)
        Me.tlpEffectiveDate.PerformLayout()
        Me.tlpRefNo.ResumeLayout(False)
        Me.tlpRefNo.PerformLayout()
        Me.tlpCostcentre.ResumeLayout(False)
        Me.tlpCostcentre.PerformLayout()
        Me.TableLayoutPanelDCS23.ResumeLayout(False)
        Me.TableLayoutPanelDCS23.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanelDCS9.ResumeLayout(False)
        Me.TableLayoutPanelDCS9.PerformLayout()
        Me.TableLayoutPanelDCS10.ResumeLayout(False)
        Me.TableLayoutPanelDCS10.PerformLayout()
        Me.TableLayoutPanelDCS11.ResumeLayout(False)
        Me.TableLayoutPanelDCS11.PerformLayout()
        Me.tlpTransaction.ResumeLayout(False)
        Me.tlpTransaction.PerformLayout()
        Me.tlpDRCR.ResumeLayout(False)
        Me.tlpDRCR.PerformLayout()
        Me.tlpLedger.ResumeLayout(False)
        Me.tlpLedger.PerformLayout()
        Me.tlpTaxMode.ResumeLayout(False)
        Me.tlpTaxMode.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanelDCS16.ResumeLayout(False)
        Me.TableLayoutPanelDCS16.PerformLayout()
        Me.tlpBillType.ResumeLayout(False)
        Me.tlpBillType.PerformLayout()
        Me.tlptranstype.ResumeLayout(False)
        Me.tlptranstype.PerformLayout()
        Me.TableLayoutPanelDCS19.ResumeLayout(False)
        Me.TableLayoutPanelDCS19.PerformLayout()
        Me.TableLayoutPanelDCS22.ResumeLayout(False)
        Me.TableLayoutPanelDCS22.PerformLayout()
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.TableLayoutPanelDCS21.ResumeLayout(False)
        Me.TableLayoutPanelDCS21.PerformLayout()
        CType(Me.dgvItemMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelsearch.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPrintSettings.ResumeLayout(False)
        Me.tlpPrint.ResumeLayout(False)
        Me.tlpPrint.PerformLayout()
        Me.panelAccounts.ResumeLayout(False)
        Me.TableLayoutPanelDCS7.ResumeLayout(False)
        CType(Me.dgvAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.windowFrame.ResumeLayout(False)
        Me.panelFrame.ResumeLayout(False)
        Me.panelFrame.PerformLayout()
        Me.headingPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
