Partial Class frmtransaction
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtransaction))
        Me.btnExtra.UseVisualStyleBackColor = False
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Image = My.Resources.Resources.refresh_NW
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(159, 3)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(82, cPrate)
        Me.btnRefresh.TabIndex = 17
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = True
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = My.Resources.Resources.delete_NW
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(7, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(70, cPrate)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = My.Resources.Resources.cancel_NW
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(83, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, cPrate)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnExcel.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnExcel, 2)
        Me.btnExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExcel.FlatAppearance.BorderSize = 0
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcel.Image = My.Resources.Resources.excel_NW
        Me.btnExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcel.Location = New System.Drawing.Point(3, 535)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(299, cFloodCessAmt)
        Me.btnExcel.TabIndex = 4
        Me.btnExcel.TabStop = False
        Me.btnExcel.Text = "Export To Excel"
        Me.btnExcel.UseVisualStyleBackColor = False
        Me.btnEdit.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnEdit, 2)
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEdit.FlatAppearance.BorderSize = 0
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Image = My.Resources.Resources.edit_NW
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit.Location = New System.Drawing.Point(3, 117)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(299, cFloodCessAmt)
        Me.btnEdit.TabIndex = 5
        Me.btnEdit.TabStop = False
        Me.btnEdit.Text = "Edit Window"
        Me.btnEdit.UseVisualStyleBackColor = False
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search_NW
        Me.btnSearch.Location = New System.Drawing.Point(43, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(cCCompCessQty, cNetAmount)
        Me.btnSearch.TabIndex = 6
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Image = My.Resources.Resources.right_arrow_NW
        Me.btnNext.Location = New System.Drawing.Point(83, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(cCCompCessQty, cNetAmount)
        Me.btnNext.TabIndex = 7
        Me.btnNext.TabStop = False
        Me.btnNext.UseVisualStyleBackColor = True
        Me.btnPrevious.FlatAppearance.BorderSize = 0
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrevious.Image = My.Resources.Resources.left_arrow_NW
        Me.btnPrevious.Location = New System.Drawing.Point(3, 3)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(cCCompCessQty, cNetAmount)
        Me.btnPrevious.TabIndex = 8
        Me.btnPrevious.TabStop = False
        Me.btnPrevious.UseVisualStyleBackColor = True
        Me.btnPrintSettings.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnPrintSettings, 2)
        Me.btnPrintSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrintSettings.FlatAppearance.BorderSize = 0
        Me.btnPrintSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintSettings.Image = CType(resources.GetObject("btnPrintSettings.Image"), System.Drawing.Image)
        Me.btnPrintSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrintSettings.Location = New System.Drawing.Point(3, 79)
        Me.btnPrintSettings.Name = "btnPrintSettings"
        Me.btnPrintSettings.Size = New System.Drawing.Size(299, cFloodCessAmt)
        Me.btnPrintSettings.TabIndex = 3
        Me.btnPrintSettings.TabStop = False
        Me.btnPrintSettings.Text = "Print Settings"
        Me.btnPrintSettings.UseVisualStyleBackColor = False
        Me.btnsettings.FlatAppearance.BorderSize = 0
        Me.btnsettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsettings.Image = My.Resources.Resources.setting_NW
        Me.btnsettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsettings.Location = New System.Drawing.Point(247, 3)
        Me.btnsettings.Name = "btnsettings"
        Me.btnsettings.Size = New System.Drawing.Size(84, cPrate)
        Me.btnsettings.TabIndex = 2
        Me.btnsettings.TabStop = False
        Me.btnsettings.Text = "Settings"
        Me.btnsettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnsettings.UseVisualStyleBackColor = True
        Me.btnSMS.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnSMS, 2)
        Me.btnSMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSMS.FlatAppearance.BorderSize = 0
        Me.btnSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSMS.Image = My.Resources.Resources.sms_NW
        Me.btnSMS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSMS.Location = New System.Drawing.Point(3, 344)
        Me.btnSMS.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSMS.Name = "btnSMS"
        Me.btnSMS.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnSMS.TabIndex = 12
        Me.btnSMS.TabStop = False
        Me.btnSMS.Text = "Send SMS"
        Me.btnSMS.UseVisualStyleBackColor = False
        Me.btnEmail.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnEmail, 2)
        Me.btnEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEmail.FlatAppearance.BorderSize = 0
        Me.btnEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmail.Image = My.Resources.Resources.email_NW
        Me.btnEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmail.Location = New System.Drawing.Point(3, 382)
        Me.btnEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnEmail.TabIndex = 11
        Me.btnEmail.TabStop = False
        Me.btnEmail.Text = "Send Email"
        Me.btnEmail.UseVisualStyleBackColor = False
        Me.btnWhatsApp.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnWhatsApp, 2)
        Me.btnWhatsApp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnWhatsApp.FlatAppearance.BorderSize = 0
        Me.btnWhatsApp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWhatsApp.Image = My.Resources.Resources.whatsapp_NW
        Me.btnWhatsApp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWhatsApp.Location = New System.Drawing.Point(3, 420)
        Me.btnWhatsApp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnWhatsApp.Name = "btnWhatsApp"
        Me.btnWhatsApp.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnWhatsApp.TabIndex = 9
        Me.btnWhatsApp.TabStop = False
        Me.btnWhatsApp.Text = "Send Wahstaapp"
        Me.btnWhatsApp.UseVisualStyleBackColor = False
        Me.btngrid.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btngrid, 2)
        Me.btngrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btngrid.FlatAppearance.BorderSize = 0
        Me.btngrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btngrid.Image = My.Resources.Resources.window_NW
        Me.btngrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btngrid.Location = New System.Drawing.Point(3, 458)
        Me.btngrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btngrid.Name = "btngrid"
        Me.btngrid.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btngrid.TabIndex = 10
        Me.btngrid.TabStop = False
        Me.btngrid.Text = "Show calculation Grid"
        Me.btngrid.UseVisualStyleBackColor = False
        Me.btnOffer.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnOffer, 2)
        Me.btnOffer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOffer.FlatAppearance.BorderSize = 0
        Me.btnOffer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOffer.Image = My.Resources.Resources.offer_NW
        Me.btnOffer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOffer.Location = New System.Drawing.Point(3, 572)
        Me.btnOffer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOffer.Name = "btnOffer"
        Me.btnOffer.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnOffer.TabIndex = 14
        Me.btnOffer.TabStop = False
        Me.btnOffer.Text = "Apply Offer"
        Me.btnOffer.UseVisualStyleBackColor = False
        Me.panelsearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelsearch.Controls.Add(Me.tlpitem)
        Me.panelsearch.Location = New System.Drawing.Point(136, 161)
        Me.panelsearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelsearch.Name = "panelsearch"
        Me.panelsearch.Size = New System.Drawing.Size(868, 328)
        Me.panelsearch.TabIndex = 2
        Me.panelsearch.Visible = False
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
        Me.tlpitem.Controls.Add(Me.tlpQOH, 1, 1)
        Me.tlpitem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpitem.Location = New System.Drawing.Point(0, 0)
        Me.tlpitem.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpitem.Name = "tlpitem"
        Me.tlpitem.RowCount = 4
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.tlpitem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpitem.Size = New System.Drawing.Size(864, 324)
        Me.tlpitem.TabIndex = 2
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tlpitem.SetColumnSpan(Me.Label3, 7)
        Me.Label3.DisableRightButtonSwap = False
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 305)
        Me.Label3.Name = "Label3"
        Me.Label3.SecondaryText = Nothing
        Me.Label3.Size = New System.Drawing.Size(788, ctax)
        Me.Label3.TabIndex = 11
        Me.Label3.Tag = "New(F3) Edit(F4), Toggle  Search (Insert Key), Close [Escape Key]"
        Me.Label3.Text = "New(F3) Edit(F4), Toggle  Search (Insert Key), Close [Escape Key]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.dgvSubMenu.AllowUserToAddRows = False
        Me.dgvSubMenu.AllowUserToDeleteRows = False
        Me.dgvSubMenu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSubMenu.BackgroundColor = System.Drawing.Color.Cornsilk
        Me.dgvSubMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlpitem.SetColumnSpan(Me.dgvSubMenu, 8)
        Me.dgvSubMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubMenu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSubMenu.Location = New System.Drawing.Point(3, 57)
        Me.dgvSubMenu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dgvSubMenu.Name = "dgvSubMenu"
        Me.dgvSubMenu.Size = New System.Drawing.Size(858, 246)
        Me.dgvSubMenu.TabIndex = 0
        Me.btnBatchCreate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBatchCreate.FlatAppearance.BorderSize = 0
        Me.btnBatchCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatchCreate.Image = My.Resources.Resources.barcode
        Me.btnBatchCreate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBatchCreate.Location = New System.Drawing.Point(727, 3)
        Me.btnBatchCreate.Name = "btnBatchCreate"
        Me.tlpitem.SetRowSpan(Me.btnBatchCreate, 2)
        Me.btnBatchCreate.Size = New System.Drawing.Size(64, 49)
        Me.btnBatchCreate.TabIndex = 7
        Me.btnBatchCreate.Text = "Batch"
        Me.btnBatchCreate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBatchCreate.UseVisualStyleBackColor = True
        Me.btnItemEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnItemEdit.FlatAppearance.BorderSize = 0
        Me.btnItemEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemEdit.Image = My.Resources.Resources.edit21
        Me.btnItemEdit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnItemEdit.Location = New System.Drawing.Point(587, 2)
        Me.btnItemEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnItemEdit.Name = "btnItemEdit"
        Me.tlpitem.SetRowSpan(Me.btnItemEdit, 2)
        Me.btnItemEdit.Size = New System.Drawing.Size(64, 51)
        Me.btnItemEdit.TabIndex = 4
        Me.btnItemEdit.Text = "Edit"
        Me.btnItemEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnItemEdit.UseVisualStyleBackColor = True
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FlatAppearance.BorderSize = 0
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = My.Resources.Resources.new21
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNew.Location = New System.Drawing.Point(517, 2)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnNew.Name = "btnNew"
        Me.tlpitem.SetRowSpan(Me.btnNew, 2)
        Me.btnNew.Size = New System.Drawing.Size(64, 51)
        Me.btnNew.TabIndex = 3
        Me.btnNew.Text = "New"
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnView.FlatAppearance.BorderSize = 0
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = My.Resources.Resources.analysis1
        Me.btnView.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnView.Location = New System.Drawing.Point(657, 2)
        Me.btnView.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnView.Name = "btnView"
        Me.tlpitem.SetRowSpan(Me.btnView, 2)
        Me.btnView.Size = New System.Drawing.Size(64, 51)
        Me.btnView.TabIndex = 9
        Me.btnView.Text = "Analysis"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnView.UseVisualStyleBackColor = True
        Me.lblSelected.AutoSize = True
        Me.lblSelected.BackColor = System.Drawing.Color.DimGray
        Me.lblSelected.DisableRightButtonSwap = False
        Me.lblSelected.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSelected.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelected.ForeColor = System.Drawing.Color.Snow
        Me.lblSelected.Location = New System.Drawing.Point(188, 0)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.SecondaryText = Nothing
        Me.lblSelected.Size = New System.Drawing.Size(253, cRateinclusive)
        Me.lblSelected.TabIndex = 1
        Me.lblSelected.Text = "[]"
        Me.lblSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cboSearchType.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchType.FocusBackColor = System.Drawing.Color.White
        Me.cboSearchType.FocusForeColor = System.Drawing.Color.Black
        Me.cboSearchType.FormattingEnabled = True
        Me.cboSearchType.Location = New System.Drawing.Point(3, cCCessPer)
        Me.cboSearchType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboSearchType.Name = "cboSearchType"
        Me.cboSearchType.Size = New System.Drawing.Size(179, cRateinclusive)
        Me.cboSearchType.StrictItemSelect = False
        Me.cboSearchType.SuppressNavigation = False
        Me.cboSearchType.TabIndex = 10
        Me.BTNrEFRESHsUBWINDOW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTNrEFRESHsUBWINDOW.FlatAppearance.BorderSize = 0
        Me.BTNrEFRESHsUBWINDOW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNrEFRESHsUBWINDOW.Image = My.Resources.Resources.refresh_NW
        Me.BTNrEFRESHsUBWINDOW.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BTNrEFRESHsUBWINDOW.Location = New System.Drawing.Point(447, 2)
        Me.BTNrEFRESHsUBWINDOW.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BTNrEFRESHsUBWINDOW.Name = "BTNrEFRESHsUBWINDOW"
        Me.tlpitem.SetRowSpan(Me.BTNrEFRESHsUBWINDOW, 2)
        Me.BTNrEFRESHsUBWINDOW.Size = New System.Drawing.Size(64, 51)
        Me.BTNrEFRESHsUBWINDOW.TabIndex = 12
        Me.BTNrEFRESHsUBWINDOW.Text = "Refresh"
        Me.BTNrEFRESHsUBWINDOW.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTNrEFRESHsUBWINDOW.UseVisualStyleBackColor = True
        Me.btnPrintbarCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrintbarCode.FlatAppearance.BorderSize = 0
        Me.btnPrintbarCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintbarCode.Image = My.Resources.Resources.print_setting_NW
        Me.btnPrintbarCode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrintbarCode.Location = New System.Drawing.Point(797, 3)
        Me.btnPrintbarCode.Name = "btnPrintbarCode"
        Me.tlpitem.SetRowSpan(Me.btnPrintbarCode, 2)
        Me.btnPrintbarCode.Size = New System.Drawing.Size(64, 49)
        Me.btnPrintbarCode.TabIndex = 13
        Me.btnPrintbarCode.Text = "Print"
        Me.btnPrintbarCode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrintbarCode.UseVisualStyleBackColor = True
        Me.lblVirtuaSearch.AutoSize = True
        Me.lblVirtuaSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVirtuaSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVirtuaSearch.ForeColor = System.Drawing.Color.Pink
        Me.lblVirtuaSearch.Location = New System.Drawing.Point(3, 0)
        Me.lblVirtuaSearch.Name = "lblVirtuaSearch"
        Me.lblVirtuaSearch.Size = New System.Drawing.Size(179, cGrossValueAfterRateDiscount)
        Me.lblVirtuaSearch.TabIndex = 14
        Me.lblVirtuaSearch.Text = "Virtua Search 2.0"
        Me.tlpQOH.ColumnCount = 4
        Me.tlpQOH.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpQOH.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.tlpQOH.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        Me.tlpQOH.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpQOH.Controls.Add(Me.LabelDCS27, 1, 0)
        Me.tlpQOH.Controls.Add(Me.lblQty, 2, 0)
        Me.tlpQOH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpQOH.Location = New System.Drawing.Point(188, cCCompCessQty)
        Me.tlpQOH.Name = "tlpQOH"
        Me.tlpQOH.RowCount = 1
        Me.tlpQOH.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpQOH.Size = New System.Drawing.Size(253, cCGST)
        Me.tlpQOH.TabIndex = 15
        Me.LabelDCS27.AutoSize = True
        Me.LabelDCS27.DisableRightButtonSwap = False
        Me.LabelDCS27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS27.Location = New System.Drawing.Point(cFloodCessAmt, 0)
        Me.LabelDCS27.Name = "LabelDCS27"
        Me.LabelDCS27.SecondaryText = Nothing
        Me.LabelDCS27.Size = New System.Drawing.Size(99, cCGST)
        Me.LabelDCS27.TabIndex = 0
        Me.LabelDCS27.Text = "Qty On Hand"
        Me.LabelDCS27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblQty.AutoSize = True
        Me.lblQty.BackColor = System.Drawing.Color.Gray
        Me.lblQty.DisableRightButtonSwap = False
        Me.lblQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQty.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblQty.Location = New System.Drawing.Point(137, 0)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.SecondaryText = Nothing
        Me.lblQty.Size = New System.Drawing.Size(83, cCGST)
        Me.lblQty.TabIndex = 1
        Me.lblQty.Text = "00.000"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.panelPrintSettings.Controls.Add(Me.tlpPrint)
        Me.panelPrintSettings.Location = New System.Drawing.Point(198, -26)
        Me.panelPrintSettings.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelPrintSettings.Name = "panelPrintSettings"
        Me.panelPrintSettings.Size = New System.Drawing.Size(297, 196)
        Me.panelPrintSettings.TabIndex = 4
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
        Me.tlpPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpPrint.Name = "tlpPrint"
        Me.tlpPrint.RowCount = 6
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.83929!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 19.19643!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.73214!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.30357!))
        Me.tlpPrint.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpPrint.Size = New System.Drawing.Size(297, 196)
        Me.tlpPrint.TabIndex = 0
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS6.Location = New System.Drawing.Point(3, 42)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(196, 17)
        Me.LabelDCS6.TabIndex = 0
        Me.LabelDCS6.Text = "Print Scheme 1"
        Me.cmbPrintScheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintScheme1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintScheme1.FocusBackColor = System.Drawing.Color.White
        Me.cmbPrintScheme1.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPrintScheme1.FormattingEnabled = True
        Me.cmbPrintScheme1.Location = New System.Drawing.Point(3, 61)
        Me.cmbPrintScheme1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPrintScheme1.Name = "cmbPrintScheme1"
        Me.cmbPrintScheme1.Size = New System.Drawing.Size(196, cRateinclusive)
        Me.cmbPrintScheme1.StrictItemSelect = False
        Me.cmbPrintScheme1.SuppressNavigation = False
        Me.cmbPrintScheme1.TabIndex = 1
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS7.Location = New System.Drawing.Point(3, 108)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(196, 17)
        Me.LabelDCS7.TabIndex = 2
        Me.LabelDCS7.Text = "Print Scheme 2"
        Me.LabelDCS7.Visible = False
        Me.cmbPrintScheme2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintScheme2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintScheme2.FocusBackColor = System.Drawing.Color.White
        Me.cmbPrintScheme2.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPrintScheme2.FormattingEnabled = True
        Me.cmbPrintScheme2.Location = New System.Drawing.Point(3, 127)
        Me.cmbPrintScheme2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPrintScheme2.Name = "cmbPrintScheme2"
        Me.cmbPrintScheme2.Size = New System.Drawing.Size(196, cRateinclusive)
        Me.cmbPrintScheme2.StrictItemSelect = False
        Me.cmbPrintScheme2.SuppressNavigation = False
        Me.cmbPrintScheme2.TabIndex = 3
        Me.btnTestPrint1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint1.Location = New System.Drawing.Point(205, 61)
        Me.btnTestPrint1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTestPrint1.Name = "btnTestPrint1"
        Me.btnTestPrint1.Size = New System.Drawing.Size(89, cStockMRP)
        Me.btnTestPrint1.TabIndex = 4
        Me.btnTestPrint1.Text = "Test Print"
        Me.btnTestPrint1.UseVisualStyleBackColor = True
        Me.btnTestPrint2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestPrint2.Location = New System.Drawing.Point(205, 127)
        Me.btnTestPrint2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTestPrint2.Name = "btnTestPrint2"
        Me.btnTestPrint2.Size = New System.Drawing.Size(89, cFloodCessAmt)
        Me.btnTestPrint2.TabIndex = 5
        Me.btnTestPrint2.Text = "Test Print"
        Me.btnTestPrint2.UseVisualStyleBackColor = True
        Me.lblPrintSettings.BackColor = System.Drawing.Color.Black
        Me.tlpPrint.SetColumnSpan(Me.lblPrintSettings, 2)
        Me.lblPrintSettings.DisableRightButtonSwap = False
        Me.lblPrintSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrintSettings.ForeColor = System.Drawing.Color.White
        Me.lblPrintSettings.Location = New System.Drawing.Point(3, 0)
        Me.lblPrintSettings.Name = "lblPrintSettings"
        Me.lblPrintSettings.SecondaryText = Nothing
        Me.lblPrintSettings.Size = New System.Drawing.Size(291, ctax)
        Me.lblPrintSettings.TabIndex = 6
        Me.lblPrintSettings.Text = "Print Settings"
        Me.btnCloseprintSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseprintSettings.Image = My.Resources.Resources.close_NW
        Me.btnCloseprintSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCloseprintSettings.Location = New System.Drawing.Point(205, 163)
        Me.btnCloseprintSettings.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCloseprintSettings.Name = "btnCloseprintSettings"
        Me.btnCloseprintSettings.Size = New System.Drawing.Size(89, cFloodCessPer)
        Me.btnCloseprintSettings.TabIndex = 9
        Me.btnCloseprintSettings.Text = "Close "
        Me.btnCloseprintSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCloseprintSettings.UseVisualStyleBackColor = True
        Me.batchDisplay.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.batchDisplay.ColumnCount = 1
        Me.batchDisplay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.batchDisplay.Controls.Add(Me.DGVBatch, 0, 1)
        Me.batchDisplay.Controls.Add(Me.LabelDCS9, 0, 0)
        Me.batchDisplay.Location = New System.Drawing.Point(50, 152)
        Me.batchDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.batchDisplay.Name = "batchDisplay"
        Me.batchDisplay.RowCount = 3
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.batchDisplay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.batchDisplay.Size = New System.Drawing.Size(674, 317)
        Me.batchDisplay.TabIndex = 7
        Me.batchDisplay.Visible = False
        Me.DGVBatch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVBatch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVBatch.Location = New System.Drawing.Point(6, cNonTaxable)
        Me.DGVBatch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DGVBatch.MultiSelect = False
        Me.DGVBatch.Name = "DGVBatch"
        Me.DGVBatch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVBatch.Size = New System.Drawing.Size(662, 262)
        Me.DGVBatch.TabIndex = 0
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS9.Location = New System.Drawing.Point(6, 3)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(662, cIGST)
        Me.LabelDCS9.TabIndex = 1
        Me.LabelDCS9.Text = "Batches With different MRP / Expiry Found .Select Correct batch and Click Enter"
        Me.LabelDCS9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.panelHold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelHold.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.panelHold.Location = New System.Drawing.Point(244, -14)
        Me.panelHold.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelHold.Name = "panelHold"
        Me.panelHold.Size = New System.Drawing.Size(777, 563)
        Me.panelHold.TabIndex = 3
        Me.TableLayoutPanelDCS1.ColumnCount = 5
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.60126!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.46625!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.10656!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.82593!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSearchVchtype, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbVchtype, 1, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.BtnAllShow, 4, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnOKHold, 3, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.BtnCloseHold, 4, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS6, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSearchVchNo, 1, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.DGVBillSearch, 1, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSelectedVChIDS, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dtpFromDate, 2, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dtptodate, 3, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS7, 1, 6)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 7
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.223881!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.471816!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.680584!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 61.36821!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.1068!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(773, 559)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        Me.lblSearchVchtype.AutoSize = True
        Me.lblSearchVchtype.DisableRightButtonSwap = False
        Me.lblSearchVchtype.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSearchVchtype.Location = New System.Drawing.Point(153, cFloodCessAmt)
        Me.lblSearchVchtype.Name = "lblSearchVchtype"
        Me.lblSearchVchtype.SecondaryText = Nothing
        Me.lblSearchVchtype.Size = New System.Drawing.Size(327, 17)
        Me.lblSearchVchtype.TabIndex = 0
        Me.lblSearchVchtype.Text = "VoucherType"
        Me.cmbVchtype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbVchtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVchtype.FocusBackColor = System.Drawing.Color.White
        Me.cmbVchtype.FocusForeColor = System.Drawing.Color.Black
        Me.cmbVchtype.FormattingEnabled = True
        Me.cmbVchtype.Location = New System.Drawing.Point(153, 51)
        Me.cmbVchtype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbVchtype.Name = "cmbVchtype"
        Me.cmbVchtype.Size = New System.Drawing.Size(327, cRateinclusive)
        Me.cmbVchtype.StrictItemSelect = False
        Me.cmbVchtype.SuppressNavigation = False
        Me.cmbVchtype.TabIndex = 1
        Me.BtnAllShow.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtnAllShow.AutoSize = True
        Me.BtnAllShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnAllShow.FlatAppearance.BorderSize = 0
        Me.BtnAllShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAllShow.Image = My.Resources.Resources.search21
        Me.BtnAllShow.Location = New System.Drawing.Point(676, 51)
        Me.BtnAllShow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAllShow.Name = "BtnAllShow"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.BtnAllShow, 2)
        Me.BtnAllShow.Size = New System.Drawing.Size(94, 59)
        Me.BtnAllShow.TabIndex = 5
        Me.BtnAllShow.TabStop = True
        Me.BtnAllShow.UseVisualStyleBackColor = True
        Me.btnOKHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOKHold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOKHold.Image = My.Resources.Resources.enter
        Me.btnOKHold.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOKHold.Location = New System.Drawing.Point(582, 507)
        Me.btnOKHold.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOKHold.Name = "btnOKHold"
        Me.btnOKHold.Size = New System.Drawing.Size(88, 50)
        Me.btnOKHold.TabIndex = 7
        Me.btnOKHold.Text = "Convert"
        Me.btnOKHold.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOKHold.UseVisualStyleBackColor = True
        Me.BtnCloseHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnCloseHold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCloseHold.Image = My.Resources.Resources.close
        Me.BtnCloseHold.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCloseHold.Location = New System.Drawing.Point(676, 507)
        Me.BtnCloseHold.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnCloseHold.Name = "BtnCloseHold"
        Me.BtnCloseHold.Size = New System.Drawing.Size(94, 50)
        Me.BtnCloseHold.TabIndex = 8
        Me.BtnCloseHold.Text = "Close"
        Me.BtnCloseHold.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCloseHold.UseVisualStyleBackColor = True
        Me.TableLayoutPanelDCS6.ColumnCount = 1
        Me.TableLayoutPanelDCS6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnNotesProcessing, 0, 2)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnOrder, 0, 3)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnQuotation, 0, 4)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btntransform, 0, 5)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnCancelledShow, 0, 1)
        Me.TableLayoutPanelDCS6.Controls.Add(Me.btnholdshow, 0, 0)
        Me.TableLayoutPanelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS6.Location = New System.Drawing.Point(3, 51)
        Me.TableLayoutPanelDCS6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanelDCS6.Name = "TableLayoutPanelDCS6"
        Me.TableLayoutPanelDCS6.RowCount = 7
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.TableLayoutPanelDCS6, 5)
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanelDCS6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanelDCS6.Size = New System.Drawing.Size(144, 506)
        Me.TableLayoutPanelDCS6.TabIndex = 9
        Me.btnNotesProcessing.AutoSize = True
        Me.btnNotesProcessing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNotesProcessing.Image = My.Resources.Resources.delivarynote4545
        Me.btnNotesProcessing.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNotesProcessing.Location = New System.Drawing.Point(3, 164)
        Me.btnNotesProcessing.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnNotesProcessing.Name = "btnNotesProcessing"
        Me.btnNotesProcessing.Size = New System.Drawing.Size(138, 77)
        Me.btnNotesProcessing.TabIndex = 0
        Me.btnNotesProcessing.Text = "Note"
        Me.btnNotesProcessing.UseVisualStyleBackColor = True
        Me.btnOrder.AutoSize = True
        Me.btnOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOrder.Image = My.Resources.Resources.order4545
        Me.btnOrder.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOrder.Location = New System.Drawing.Point(3, 245)
        Me.btnOrder.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOrder.Name = "btnOrder"
        Me.btnOrder.Size = New System.Drawing.Size(138, 77)
    End Sub

End Class
