Partial Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.60126!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.46625!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.10656!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.82593!))
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtOrderDetails, 2, 6)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtDeliveryNoteDetails, 1, 6)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.lblSearchVchtype, 1, 1)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.cmbVchtype, 1, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.BtnAllShow, 4, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnOKHold, 3, 6)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.BtnCloseHold, 4, 6)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.TableLayoutPanelDCS9, 0, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtSearchVchNo, 1, 3)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.lblSelectedVChIDS, 2, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.dtpFromDate, 2, 3)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.dtptodate, 3, 3)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.DGVBillSearch, 1, 4)
        Me.TableLayoutPanelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS8.Name = "TableLayoutPanelDCS8"
        Me.TableLayoutPanelDCS8.RowCount = 7
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.426559!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.237424!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.639839!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 62.57545!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.1068!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS8.Size = New System.Drawing.Size(825, 559)
        Me.TableLayoutPanelDCS8.TabIndex = 0
        '
        'txtOrderDetails
        '
        Me.txtOrderDetails.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtOrderDetails.DecimalPlaces = 0
        Me.txtOrderDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOrderDetails.FocusBackColor = System.Drawing.Color.White
        Me.txtOrderDetails.FocusForeColor = System.Drawing.Color.Black
        Me.txtOrderDetails.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOrderDetails.ForeColor = System.Drawing.Color.Silver
        Me.txtOrderDetails.InlineText = "Order or Quotation Details"
        Me.txtOrderDetails.IsNegativeAllowed = False
        Me.txtOrderDetails.Location = New System.Drawing.Point(514, 524)
        Me.txtOrderDetails.MaxLines = 0R
        Me.txtOrderDetails.MaxValue = 0R
        Me.txtOrderDetails.MinValue = 0R
        Me.txtOrderDetails.Multiline = True
        Me.txtOrderDetails.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOrderDetails.Name = "txtOrderDetails"
        Me.txtOrderDetails.ShowSearchButton = False
        Me.txtOrderDetails.Size = New System.Drawing.Size(98, cFloodCessAmt)
        Me.txtOrderDetails.SuppressNavigation = False
        Me.txtOrderDetails.TabIndex = 17
        Me.txtOrderDetails.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Alphanumeric
        '
        'txtDeliveryNoteDetails
        '
        Me.txtDeliveryNoteDetails.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtDeliveryNoteDetails.DecimalPlaces = 0
        Me.txtDeliveryNoteDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDeliveryNoteDetails.FocusBackColor = System.Drawing.Color.White
        Me.txtDeliveryNoteDetails.FocusForeColor = System.Drawing.Color.Black
        Me.txtDeliveryNoteDetails.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDeliveryNoteDetails.ForeColor = System.Drawing.Color.Silver
        Me.txtDeliveryNoteDetails.InlineText = "Delivery Note details"
        Me.txtDeliveryNoteDetails.IsNegativeAllowed = False
        Me.txtDeliveryNoteDetails.Location = New System.Drawing.Point(153, 524)
        Me.txtDeliveryNoteDetails.MaxLines = 0R
        Me.txtDeliveryNoteDetails.MaxValue = 0R
        Me.txtDeliveryNoteDetails.MinValue = 0R
        Me.txtDeliveryNoteDetails.Multiline = True
        Me.txtDeliveryNoteDetails.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDeliveryNoteDetails.Name = "txtDeliveryNoteDetails"
        Me.txtDeliveryNoteDetails.ShowSearchButton = False
        Me.txtDeliveryNoteDetails.Size = New System.Drawing.Size(355, cFloodCessAmt)
        Me.txtDeliveryNoteDetails.SuppressNavigation = False
        Me.txtDeliveryNoteDetails.TabIndex = 16
        Me.txtDeliveryNoteDetails.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Alphanumeric
        '
        'lblSearchVchtype
        '
        Me.lblSearchVchtype.AutoSize = True
        Me.lblSearchVchtype.DisableRightButtonSwap = False
        Me.lblSearchVchtype.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSearchVchtype.Location = New System.Drawing.Point(153, cCCessPer)
        Me.lblSearchVchtype.Name = "lblSearchVchtype"
        Me.lblSearchVchtype.SecondaryText = Nothing
        Me.lblSearchVchtype.Size = New System.Drawing.Size(355, 17)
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
        Me.cmbVchtype.Location = New System.Drawing.Point(153, 49)
        Me.cmbVchtype.Name = "cmbVchtype"
        Me.cmbVchtype.Size = New System.Drawing.Size(355, cRateinclusive)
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
        Me.BtnAllShow.Location = New System.Drawing.Point(719, 49)
        Me.BtnAllShow.Name = "BtnAllShow"
        Me.TableLayoutPanelDCS8.SetRowSpan(Me.BtnAllShow, 2)
        Me.BtnAllShow.Size = New System.Drawing.Size(103, 58)
        Me.BtnAllShow.TabIndex = 5
        Me.BtnAllShow.TabStop = True
        Me.BtnAllShow.UseVisualStyleBackColor = True
        '
        'btnOKHold
        '
        Me.btnOKHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOKHold.Image = My.Resources.Resources.enter_30_x30
        Me.btnOKHold.Location = New System.Drawing.Point(618, 524)
        Me.btnOKHold.Name = "btnOKHold"
        Me.btnOKHold.Size = New System.Drawing.Size(95, cFloodCessAmt)
        Me.btnOKHold.TabIndex = 7
        Me.btnOKHold.UseVisualStyleBackColor = True
        '
        'BtnCloseHold
        '
        Me.BtnCloseHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnCloseHold.Image = My.Resources.Resources.close_NW
        Me.BtnCloseHold.Location = New System.Drawing.Point(719, 524)
        Me.BtnCloseHold.Name = "BtnCloseHold"
        Me.BtnCloseHold.Size = New System.Drawing.Size(103, cFloodCessAmt)
        Me.BtnCloseHold.TabIndex = 8
        Me.BtnCloseHold.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS9
        '
        Me.TableLayoutPanelDCS9.ColumnCount = 1
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS9.Controls.Add(Me.btnNotesProcessing, 0, 2)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.btnOrder, 0, 3)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.btnQuotation, 0, 4)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.btntransform, 0, 5)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.btnCancelledShow, 0, 1)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.btnholdshow, 0, 0)
        Me.TableLayoutPanelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS9.Location = New System.Drawing.Point(3, 49)
        Me.TableLayoutPanelDCS9.Name = "TableLayoutPanelDCS9"
        Me.TableLayoutPanelDCS9.RowCount = 7
        Me.TableLayoutPanelDCS8.SetRowSpan(Me.TableLayoutPanelDCS9, 5)
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS9.Size = New System.Drawing.Size(144, 507)
        Me.TableLayoutPanelDCS9.TabIndex = 9
        '
        'btnNotesProcessing
        '
        Me.btnNotesProcessing.AutoSize = True
        Me.btnNotesProcessing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNotesProcessing.Image = My.Resources.Resources.delivarynote4545
        Me.btnNotesProcessing.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNotesProcessing.Location = New System.Drawing.Point(3, 165)
        Me.btnNotesProcessing.Name = "btnNotesProcessing"
        Me.btnNotesProcessing.Size = New System.Drawing.Size(138, 75)
        Me.btnNotesProcessing.TabIndex = 0
        Me.btnNotesProcessing.Text = "Delivery Note"
        Me.btnNotesProcessing.UseVisualStyleBackColor = True
        '
        'btnOrder
        '
        Me.btnOrder.AutoSize = True
        Me.btnOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOrder.Image = My.Resources.Resources.order4545
        Me.btnOrder.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOrder.Location = New System.Drawing.Point(3, 246)
        Me.btnOrder.Name = "btnOrder"
        Me.btnOrder.Size = New System.Drawing.Size(138, 75)
        Me.btnOrder.TabIndex = 1
        Me.btnOrder.Text = "Order"
        Me.btnOrder.UseVisualStyleBackColor = True
        '
        'btnQuotation
        '
        Me.btnQuotation.AutoSize = True
        Me.btnQuotation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnQuotation.Image = My.Resources.Resources.Quotation4545
        Me.btnQuotation.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnQuotation.Location = New System.Drawing.Point(3, 327)
        Me.btnQuotation.Name = "btnQuotation"
        Me.btnQuotation.Size = New System.Drawing.Size(138, 75)
        Me.btnQuotation.TabIndex = 2
        Me.btnQuotation.Text = "Quotation"
        Me.btnQuotation.UseVisualStyleBackColor = True
        '
        'btntransform
        '
        Me.btntransform.AutoSize = True
        Me.btntransform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btntransform.Image = My.Resources.Resources.refresh45
        Me.btntransform.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntransform.Location = New System.Drawing.Point(3, 408)
        Me.btntransform.Name = "btntransform"
        Me.btntransform.Size = New System.Drawing.Size(138, 75)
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
        Me.btnCancelledShow.Image = My.Resources.Resources.cancel4545
        Me.btnCancelledShow.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelledShow.Location = New System.Drawing.Point(3, 84)
        Me.btnCancelledShow.Name = "btnCancelledShow"
        Me.btnCancelledShow.Size = New System.Drawing.Size(138, 75)
        Me.btnCancelledShow.TabIndex = 4
        Me.btnCancelledShow.TabStop = True
        Me.btnCancelledShow.Text = "Cancelled"
        Me.btnCancelledShow.UseVisualStyleBackColor = True
        '
        'btnholdshow
        '
        Me.btnholdshow.AutoSize = True
        Me.btnholdshow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnholdshow.Image = My.Resources.Resources.hold4545
        Me.btnholdshow.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnholdshow.Location = New System.Drawing.Point(3, 3)
        Me.btnholdshow.Name = "btnholdshow"
        Me.btnholdshow.Size = New System.Drawing.Size(138, 75)
        Me.btnholdshow.TabIndex = 5
        Me.btnholdshow.Text = "Hold"
        Me.btnholdshow.UseVisualStyleBackColor = True
        '
        'txtSearchVchNo
        '
        Me.txtSearchVchNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtSearchVchNo.DecimalPlaces = 0
        Me.txtSearchVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchVchNo.FocusBackColor = System.Drawing.Color.White
        Me.txtSearchVchNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearchVchNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearchVchNo.ForeColor = System.Drawing.Color.Silver
        Me.txtSearchVchNo.InlineText = "Voucher No no Search"
        Me.txtSearchVchNo.IsNegativeAllowed = False
        Me.txtSearchVchNo.Location = New System.Drawing.Point(153, 80)
        Me.txtSearchVchNo.MaxLines = 0R
        Me.txtSearchVchNo.MaxValue = 0R
        Me.txtSearchVchNo.MinValue = 0R
        Me.txtSearchVchNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearchVchNo.Name = "txtSearchVchNo"
        Me.txtSearchVchNo.ShowSearchButton = False
        Me.txtSearchVchNo.Size = New System.Drawing.Size(355, cRateinclusive)
        Me.txtSearchVchNo.SuppressNavigation = False
        Me.txtSearchVchNo.TabIndex = 2
        Me.txtSearchVchNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Alphanumeric
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.Label6, 5)
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(819, cItemID)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Advanced Features"
        '
        'lblSelectedVChIDS
        '
        Me.lblSelectedVChIDS.AutoSize = True
        Me.lblSelectedVChIDS.DisableRightButtonSwap = False
        Me.lblSelectedVChIDS.Location = New System.Drawing.Point(514, 46)
        Me.lblSelectedVChIDS.Name = "lblSelectedVChIDS"
        Me.lblSelectedVChIDS.SecondaryText = Nothing
        Me.lblSelectedVChIDS.Size = New System.Drawing.Size(cCGST, 17)
        Me.lblSelectedVChIDS.TabIndex = 11
        Me.lblSelectedVChIDS.Text = "00"
        '
        'dtpFromDate
        '
        Me.dtpFromDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpFromDate.Location = New System.Drawing.Point(514, 80)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Size = New System.Drawing.Size(98, cRateinclusive)
        Me.dtpFromDate.TabIndex = 14
        '
        'dtptodate
        '
        Me.dtptodate.CustomFormat = "dd-MMM-yyyy"
        Me.dtptodate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtptodate.FocusBackColor = System.Drawing.Color.White
        Me.dtptodate.FocusForeColor = System.Drawing.Color.Black
        Me.dtptodate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtptodate.Location = New System.Drawing.Point(618, 80)
        Me.dtptodate.Name = "dtptodate"
        Me.dtptodate.Size = New System.Drawing.Size(95, cRateinclusive)
        Me.dtptodate.TabIndex = 15
        Me.dtptodate.Value = New Date(2018, 10, cCCompCessQty, 0, 0, 0, 0)
        Me.dtptodate.ValueFormatted = New Date(2018, 10, cCCompCessQty, 0, 0, 0, 0)
        '
        'DGVBillSearch
        '
        Me.DGVBillSearch.AllowUserToAddRows = False
        Me.DGVBillSearch.AllowUserToDeleteRows = False
        Me.DGVBillSearch.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVBillSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.DGVBillSearch, 4)
        Me.DGVBillSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVBillSearch.Location = New System.Drawing.Point(153, 113)
        Me.DGVBillSearch.Name = "DGVBillSearch"
        Me.TableLayoutPanelDCS8.SetRowSpan(Me.DGVBillSearch, 2)
        Me.DGVBillSearch.Size = New System.Drawing.Size(669, 405)
        Me.DGVBillSearch.TabIndex = 18
        '
        'panelAccounts
        '
        Me.panelAccounts.ColumnCount = 2
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.Controls.Add(Me.btnAccounts, 0, 0)
        Me.panelAccounts.Controls.Add(Me.dgvAccounts, 0, 1)
        Me.panelAccounts.Location = New System.Drawing.Point(270, 212)
        Me.panelAccounts.Name = "panelAccounts"
        Me.panelAccounts.RowCount = 2
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.24164!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 84.75836!))
        Me.panelAccounts.Size = New System.Drawing.Size(490, 269)
        Me.panelAccounts.TabIndex = 11
        '
        'btnAccounts
        '
        Me.btnAccounts.Location = New System.Drawing.Point(3, 3)
        Me.btnAccounts.Name = "btnAccounts"
        Me.btnAccounts.Size = New System.Drawing.Size(98, cStockMRP)
        Me.btnAccounts.TabIndex = 11
        Me.btnAccounts.Text = "btnAccounts"
        Me.btnAccounts.UseVisualStyleBackColor = True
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
        Me.dgvAccounts.TabStop = False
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
        'panelSearchReturn
        '
        Me.panelSearchReturn.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.panelSearchReturn.Location = New System.Drawing.Point(270, 0)
        Me.panelSearchReturn.Name = "panelSearchReturn"
        Me.panelSearchReturn.Size = New System.Drawing.Size(707, 293)
        Me.panelSearchReturn.TabIndex = 12
        Me.panelSearchReturn.Visible = False
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 2
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS2, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblReturnDetails, 1, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnSearchreturn, 0, 8)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnCloseReturn, 1, 8)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS3, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblReturnAmount, 0, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS4, 1, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtSearchReturn, 0, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblReturnBillDetails, 0, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblBalance, 0, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS5, 0, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS8, 0, 6)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 9
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.167235!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.6041!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.99317!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.119454!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.849829!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.96928!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.215017!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.04096!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.43003!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(707, 293)
        Me.TableLayoutPanelDCS2.TabIndex = 0
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Location = New System.Drawing.Point(3, cBlnOfferItem)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(347, 17)
        Me.LabelDCS2.TabIndex = 0
        Me.LabelDCS2.Text = "Enter Invoice No to Process Return"
        '
        'lblReturnDetails
        '
        Me.lblReturnDetails.AutoSize = True
        Me.lblReturnDetails.DisableRightButtonSwap = False
        Me.lblReturnDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReturnDetails.Location = New System.Drawing.Point(356, 53)
        Me.lblReturnDetails.Name = "lblReturnDetails"
        Me.TableLayoutPanelDCS2.SetRowSpan(Me.lblReturnDetails, 6)
        Me.lblReturnDetails.SecondaryText = Nothing
        Me.lblReturnDetails.Size = New System.Drawing.Size(348, 184)
        Me.lblReturnDetails.TabIndex = 2
        '
        'btnSearchreturn
        '
        Me.btnSearchreturn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSearchreturn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearchreturn.Location = New System.Drawing.Point(3, 240)
        Me.btnSearchreturn.Name = "btnSearchreturn"
        Me.btnSearchreturn.Size = New System.Drawing.Size(347, 50)
        Me.btnSearchreturn.TabIndex = 3
        Me.btnSearchreturn.Text = "Search Return"
        Me.btnSearchreturn.UseVisualStyleBackColor = True
        '
        'btnCloseReturn
        '
        Me.btnCloseReturn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCloseReturn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseReturn.Location = New System.Drawing.Point(356, 240)
        Me.btnCloseReturn.Name = "btnCloseReturn"
        Me.btnCloseReturn.Size = New System.Drawing.Size(348, 50)
        Me.btnCloseReturn.TabIndex = 4
        Me.btnCloseReturn.Text = "Close"
        Me.btnCloseReturn.UseVisualStyleBackColor = True
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.BackColor = System.Drawing.Color.Black
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.LabelDCS3, 2)
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS3.ForeColor = System.Drawing.Color.White
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(701, cIGST)
        Me.LabelDCS3.TabIndex = 5
        Me.LabelDCS3.Text = "Return Details Entry Options"
        '
        'lblReturnAmount
        '
        Me.lblReturnAmount.AutoSize = True
        Me.lblReturnAmount.BackColor = System.Drawing.Color.Black
        Me.lblReturnAmount.DisableRightButtonSwap = False
        Me.lblReturnAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReturnAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReturnAmount.ForeColor = System.Drawing.Color.Red
        Me.lblReturnAmount.Location = New System.Drawing.Point(3, 192)
        Me.lblReturnAmount.Name = "lblReturnAmount"
        Me.lblReturnAmount.SecondaryText = Nothing
        Me.lblReturnAmount.Size = New System.Drawing.Size(347, 45)
        Me.lblReturnAmount.TabIndex = 7
        Me.lblReturnAmount.Text = "ReturnAmount"
        Me.lblReturnAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS4.Location = New System.Drawing.Point(356, cBlnOfferItem)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(348, 17)
        Me.LabelDCS4.TabIndex = 18
        Me.LabelDCS4.Text = "Return Voucher Details"
        '
        'txtSearchReturn
        '
        Me.txtSearchReturn.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtSearchReturn.DecimalPlaces = 0
        Me.txtSearchReturn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchReturn.FocusBackColor = System.Drawing.Color.White
        Me.txtSearchReturn.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearchReturn.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearchReturn.ForeColor = System.Drawing.Color.Silver
        Me.txtSearchReturn.InlineText = "Enter Return No here"
        Me.txtSearchReturn.IsNegativeAllowed = False
        Me.txtSearchReturn.Location = New System.Drawing.Point(3, 56)
        Me.txtSearchReturn.MaxLines = 0R
        Me.txtSearchReturn.MaxValue = 0R
        Me.txtSearchReturn.MinValue = 0R
        Me.txtSearchReturn.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearchReturn.Name = "txtSearchReturn"
        Me.txtSearchReturn.ShowSearchButton = True
        Me.txtSearchReturn.Size = New System.Drawing.Size(347, cRateinclusive)
        Me.txtSearchReturn.SuppressNavigation = False
        Me.txtSearchReturn.TabIndex = 1
        Me.txtSearchReturn.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Alphanumeric
        '
        'lblReturnBillDetails
        '
        Me.lblReturnBillDetails.AutoSize = True
        Me.lblReturnBillDetails.DisableRightButtonSwap = False
        Me.lblReturnBillDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReturnBillDetails.Location = New System.Drawing.Point(3, 93)
        Me.lblReturnBillDetails.Name = "lblReturnBillDetails"
        Me.lblReturnBillDetails.SecondaryText = Nothing
        Me.lblReturnBillDetails.Size = New System.Drawing.Size(347, 14)
        Me.lblReturnBillDetails.TabIndex = 6
        Me.lblReturnBillDetails.Text = "0000"
        Me.lblReturnBillDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBalance
        '
        Me.lblBalance.BackColor = System.Drawing.Color.Black
        Me.lblBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBalance.DisableRightButtonSwap = False
        Me.lblBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBalance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.ForeColor = System.Drawing.Color.White
        Me.lblBalance.Location = New System.Drawing.Point(3, 129)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.SecondaryText = Nothing
        Me.lblBalance.Size = New System.Drawing.Size(347, cStrOfferDetails)
        Me.lblBalance.TabIndex = 17
        Me.lblBalance.Text = "00.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS5.Location = New System.Drawing.Point(3, 112)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(347, 17)
        Me.LabelDCS5.TabIndex = 19
        Me.LabelDCS5.Text = "Bill Amount"
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS8.Location = New System.Drawing.Point(3, 175)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(347, 17)
        Me.LabelDCS8.TabIndex = 20
        Me.LabelDCS8.Text = "Return Amount"
        '
        'panelSettings
        '
        Me.panelSettings.ColumnCount = 2
        Me.panelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelSettings.Controls.Add(Me.btnConvert, 1, 4)
        Me.panelSettings.Controls.Add(Me.btnMyreport, 0, 4)
        Me.panelSettings.Controls.Add(Me.btnExcel, 1, 3)
        Me.panelSettings.Controls.Add(Me.btnRefresh, 0, 1)
        Me.panelSettings.Controls.Add(Me.btnprintSettings, 0, 3)
        Me.panelSettings.Controls.Add(Me.btnCancel, 1, 1)
        Me.panelSettings.Controls.Add(Me.lblSettingsCaption, 0, 0)
        Me.panelSettings.Controls.Add(Me.btnsettings, 1, 2)
        Me.panelSettings.Controls.Add(Me.lblPriceList, 0, 5)
        Me.panelSettings.Controls.Add(Me.cmbPriceList, 1, 5)
        Me.panelSettings.Controls.Add(Me.lblStaff, 0, 6)
        Me.panelSettings.Controls.Add(Me.cmbStaff, 1, 6)
        Me.panelSettings.Controls.Add(Me.btnReturn, 0, 2)
        Me.panelSettings.Controls.Add(Me.DataGridView1, 0, 8)
        Me.panelSettings.Location = New System.Drawing.Point(600, 63)
        Me.panelSettings.Name = "panelSettings"
        Me.panelSettings.RowCount = 9
        Me.panelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelSettings.Size = New System.Drawing.Size(425, 468)
        Me.panelSettings.TabIndex = 13
        Me.panelSettings.Visible = False
        '
        'lblSettingsCaption
        '
        Me.lblSettingsCaption.AutoSize = True
        Me.panelSettings.SetColumnSpan(Me.lblSettingsCaption, 2)
        Me.lblSettingsCaption.DisableRightButtonSwap = False
        Me.lblSettingsCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSettingsCaption.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettingsCaption.Location = New System.Drawing.Point(3, 0)
        Me.lblSettingsCaption.Name = "lblSettingsCaption"
        Me.lblSettingsCaption.SecondaryText = Nothing
        Me.lblSettingsCaption.Size = New System.Drawing.Size(419, 40)
        Me.lblSettingsCaption.TabIndex = 1
        Me.lblSettingsCaption.Text = "Settings"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.panelSettings.SetColumnSpan(Me.DataGridView1, 2)
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 323)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(419, 142)
        Me.DataGridView1.TabIndex = 104
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        '
        'windowFrame
        '
        Me.windowFrame.ColumnCount = 3
        Me.windowFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.windowFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.windowFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.windowFrame.Controls.Add(Me.mainPanel, 1, 1)
        Me.windowFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.windowFrame.Location = New System.Drawing.Point(0, 0)
        Me.windowFrame.Name = "windowFrame"
        Me.windowFrame.RowCount = 3
        Me.windowFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.windowFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.windowFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.windowFrame.Size = New System.Drawing.Size(1028, 692)
        Me.windowFrame.TabIndex = 14
        '
        'frmTouchEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 692)
        Me.Controls.Add(Me.windowFrame)
        Me.Controls.Add(Me.batchDisplay)
        Me.Controls.Add(Me.panelAccounts)
        Me.Controls.Add(Me.panelpartyprofile)
        Me.Controls.Add(Me.panelSearchReturn)
        Me.Controls.Add(Me.panelPrintSettings)
        Me.Controls.Add(Me.panelHold)
        Me.Controls.Add(Me.panelSettings)
        Me.Controls.Add(Me.panelsearch)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTouchEntry"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "~"
        Me.mainPanel.ResumeLayout(False)
        Me.tlbgrid.ResumeLayout(False)
        Me.tlbgrid.PerformLayout()
        Me.SubPanel.ResumeLayout(False)
        Me.SubPanel.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.flpBottom.ResumeLayout(False)
        Me.tlpNarration.ResumeLayout(False)
        Me.tlpNarration.PerformLayout()
        Me.tlpDiscPer.ResumeLayout(False)
        Me.tlpDiscPer.PerformLayout()
        Me.tlpDiscAmt.ResumeLayout(False)
        Me.tlpDiscAmt.PerformLayout()
        Me.tlpOtherExp.ResumeLayout(False)
        Me.tlpOtherExp.PerformLayout()
        Me.tlpCAshDiscount.ResumeLayout(False)
        Me.tlpCAshDiscount.PerformLayout()
        Me.tlpRoundOff.ResumeLayout(False)
        Me.tlpRoundOff.PerformLayout()
        Me.tlpGiftVoucher.ResumeLayout(False)
        Me.tlpGiftVoucher.PerformLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTopRight.ResumeLayout(False)
        Me.tlpTopRight.PerformLayout()
        Me.tlpMOP.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.flpMOP.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.tlpNumericPad.ResumeLayout(False)
        CType(Me.btnOSK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpButtons.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.tbpInvoice.ResumeLayout(False)
        Me.tbpInvoice.PerformLayout()
        Me.TableLayoutPanelDCS6.ResumeLayout(False)
        Me.TableLayoutPanelDCS6.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.tbpcalculation.ResumeLayout(False)
        CType(Me.dgvCalculation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelpartyprofile.ResumeLayout(False)
        Me.TableLayoutPanelDCS7.ResumeLayout(False)
        Me.TableLayoutPanelDCS7.PerformLayout()
        Me.panelsearch.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.batchDisplay.ResumeLayout(False)
        Me.batchDisplay.PerformLayout()
        CType(Me.DGVBatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPrintSettings.ResumeLayout(False)
        Me.tlpPrint.ResumeLayout(False)
        Me.tlpPrint.PerformLayout()
        Me.panelHold.ResumeLayout(False)
        Me.TableLayoutPanelDCS8.ResumeLayout(False)
        Me.TableLayoutPanelDCS8.PerformLayout()
        Me.TableLayoutPanelDCS9.ResumeLayout(False)
        Me.TableLayoutPanelDCS9.PerformLayout()
        CType(Me.DGVBillSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAccounts.ResumeLayout(False)
        CType(Me.dgvAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSearchReturn.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.panelSettings.ResumeLayout(False)
        Me.panelSettings.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.windowFrame.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
