Partial Class frmtransaction
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.btnOrder.TabIndex = 1
        Me.btnOrder.Text = "Order"
        Me.btnOrder.UseVisualStyleBackColor = True
        Me.btnQuotation.AutoSize = True
        Me.btnQuotation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnQuotation.Image = My.Resources.Resources.Quotation4545
        Me.btnQuotation.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnQuotation.Location = New System.Drawing.Point(3, 326)
        Me.btnQuotation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnQuotation.Name = "btnQuotation"
        Me.btnQuotation.Size = New System.Drawing.Size(138, 77)
        Me.btnQuotation.TabIndex = 2
        Me.btnQuotation.Text = "Quotation"
        Me.btnQuotation.UseVisualStyleBackColor = True
        Me.btntransform.AutoSize = True
        Me.btntransform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btntransform.Image = My.Resources.Resources.transfer_NW
        Me.btntransform.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntransform.Location = New System.Drawing.Point(3, 407)
        Me.btntransform.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btntransform.Name = "btntransform"
        Me.btntransform.Size = New System.Drawing.Size(138, 77)
        Me.btntransform.TabIndex = 3
        Me.btntransform.Text = "Transform"
        Me.btntransform.UseVisualStyleBackColor = True
        Me.btntransform.Visible = False
        Me.btnCancelledShow.AutoSize = True
        Me.btnCancelledShow.Checked = True
        Me.btnCancelledShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancelledShow.Image = My.Resources.Resources.cancel4545
        Me.btnCancelledShow.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelledShow.Location = New System.Drawing.Point(3, 83)
        Me.btnCancelledShow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCancelledShow.Name = "btnCancelledShow"
        Me.btnCancelledShow.Size = New System.Drawing.Size(138, 77)
        Me.btnCancelledShow.TabIndex = 4
        Me.btnCancelledShow.TabStop = True
        Me.btnCancelledShow.Text = "Cancelled"
        Me.btnCancelledShow.UseVisualStyleBackColor = True
        Me.btnholdshow.AutoSize = True
        Me.btnholdshow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnholdshow.Image = My.Resources.Resources.hold4545
        Me.btnholdshow.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnholdshow.Location = New System.Drawing.Point(3, 2)
        Me.btnholdshow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnholdshow.Name = "btnholdshow"
        Me.btnholdshow.Size = New System.Drawing.Size(138, 77)
        Me.btnholdshow.TabIndex = 5
        Me.btnholdshow.Text = "Hold"
        Me.btnholdshow.UseVisualStyleBackColor = True
        Me.txtSearchVchNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtSearchVchNo.DecimalPlaces = 0
        Me.txtSearchVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchVchNo.FocusBackColor = System.Drawing.Color.White
        Me.txtSearchVchNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearchVchNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearchVchNo.ForeColor = System.Drawing.Color.Silver
        Me.txtSearchVchNo.InlineText = "Voucher No no Search"
        Me.txtSearchVchNo.IsNegativeAllowed = False
        Me.txtSearchVchNo.Location = New System.Drawing.Point(153, 82)
        Me.txtSearchVchNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSearchVchNo.MaxLines = 0R
        Me.txtSearchVchNo.MaxValue = 0R
        Me.txtSearchVchNo.MinValue = 0R
        Me.txtSearchVchNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearchVchNo.Name = "txtSearchVchNo"
        Me.txtSearchVchNo.ShowSearchButton = False
        Me.txtSearchVchNo.Size = New System.Drawing.Size(327, cRateinclusive)
        Me.txtSearchVchNo.SuppressNavigation = False
        Me.txtSearchVchNo.TabIndex = 2
        Me.txtSearchVchNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Upper
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.Label2, 5)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(767, cItemID)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Advanced Features"
        Me.DGVBillSearch.AllowUserToAddRows = False
        Me.DGVBillSearch.AllowUserToDeleteRows = False
        Me.DGVBillSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.DGVBillSearch, 4)
        Me.DGVBillSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVBillSearch.Location = New System.Drawing.Point(153, 114)
        Me.DGVBillSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DGVBillSearch.Name = "DGVBillSearch"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.DGVBillSearch, 2)
        Me.DGVBillSearch.Size = New System.Drawing.Size(617, 389)
        Me.DGVBillSearch.TabIndex = 12
        Me.lblSelectedVChIDS.AutoSize = True
        Me.lblSelectedVChIDS.DisableRightButtonSwap = False
        Me.lblSelectedVChIDS.Location = New System.Drawing.Point(486, cItemID)
        Me.lblSelectedVChIDS.Name = "lblSelectedVChIDS"
        Me.lblSelectedVChIDS.SecondaryText = Nothing
        Me.lblSelectedVChIDS.Size = New System.Drawing.Size(14, 17)
        Me.lblSelectedVChIDS.TabIndex = 11
        Me.lblSelectedVChIDS.Text = ".."
        Me.dtpFromDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpFromDate.Location = New System.Drawing.Point(486, 82)
        Me.dtpFromDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Size = New System.Drawing.Size(90, cRateinclusive)
        Me.dtpFromDate.TabIndex = 13
        Me.dtptodate.CustomFormat = "dd-MMM-yyyy"
        Me.dtptodate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtptodate.FocusBackColor = System.Drawing.Color.White
        Me.dtptodate.FocusForeColor = System.Drawing.Color.Black
        Me.dtptodate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtptodate.Location = New System.Drawing.Point(582, 82)
        Me.dtptodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtptodate.Name = "dtptodate"
        Me.dtptodate.Size = New System.Drawing.Size(88, cRateinclusive)
        Me.dtptodate.TabIndex = 14
        Me.dtptodate.Value = New Date(2018, 10, cCCompCessQty, 0, 0, 0, 0)
        Me.dtptodate.ValueFormatted = New Date(2018, 10, cCCompCessQty, 0, 0, 0, 0)
        Me.TableLayoutPanelDCS7.ColumnCount = 2
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanelDCS7, 2)
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtOrderDetails, 1, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtDeliveryNoteDetails, 0, 0)
        Me.TableLayoutPanelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS7.Location = New System.Drawing.Point(153, 507)
        Me.TableLayoutPanelDCS7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanelDCS7.Name = "TableLayoutPanelDCS7"
        Me.TableLayoutPanelDCS7.RowCount = 1
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanelDCS7.Size = New System.Drawing.Size(423, 50)
        Me.TableLayoutPanelDCS7.TabIndex = 15
        Me.txtOrderDetails.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtOrderDetails.DecimalPlaces = 0
        Me.txtOrderDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOrderDetails.FocusBackColor = System.Drawing.Color.White
        Me.txtOrderDetails.FocusForeColor = System.Drawing.Color.Black
        Me.txtOrderDetails.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtOrderDetails.ForeColor = System.Drawing.Color.Silver
        Me.txtOrderDetails.InlineText = "Order or Quotation Details"
        Me.txtOrderDetails.IsNegativeAllowed = False
        Me.txtOrderDetails.Location = New System.Drawing.Point(214, 2)
        Me.txtOrderDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtOrderDetails.MaxLines = 0R
        Me.txtOrderDetails.MaxValue = 0R
        Me.txtOrderDetails.MinValue = 0R
        Me.txtOrderDetails.Multiline = True
        Me.txtOrderDetails.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOrderDetails.Name = "txtOrderDetails"
        Me.txtOrderDetails.ShowSearchButton = False
        Me.txtOrderDetails.Size = New System.Drawing.Size(206, 46)
        Me.txtOrderDetails.SuppressNavigation = False
        Me.txtOrderDetails.TabIndex = 1
        Me.txtOrderDetails.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Upper
        Me.txtDeliveryNoteDetails.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtDeliveryNoteDetails.DecimalPlaces = 0
        Me.txtDeliveryNoteDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDeliveryNoteDetails.FocusBackColor = System.Drawing.Color.White
        Me.txtDeliveryNoteDetails.FocusForeColor = System.Drawing.Color.Black
        Me.txtDeliveryNoteDetails.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDeliveryNoteDetails.ForeColor = System.Drawing.Color.Silver
        Me.txtDeliveryNoteDetails.InlineText = "Delivery Note details"
        Me.txtDeliveryNoteDetails.IsNegativeAllowed = False
        Me.txtDeliveryNoteDetails.Location = New System.Drawing.Point(3, 2)
        Me.txtDeliveryNoteDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtDeliveryNoteDetails.MaxLines = 0R
        Me.txtDeliveryNoteDetails.MaxValue = 0R
        Me.txtDeliveryNoteDetails.MinValue = 0R
        Me.txtDeliveryNoteDetails.Multiline = True
        Me.txtDeliveryNoteDetails.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDeliveryNoteDetails.Name = "txtDeliveryNoteDetails"
        Me.txtDeliveryNoteDetails.ShowSearchButton = False
        Me.txtDeliveryNoteDetails.Size = New System.Drawing.Size(205, 46)
        Me.txtDeliveryNoteDetails.SuppressNavigation = False
        Me.txtDeliveryNoteDetails.TabIndex = 0
        Me.txtDeliveryNoteDetails.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Upper
        Me.dgvAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DESC, Me.TaxPer, Me.Amount, Me.DrLID, Me.DrLedger, Me.CrLID, Me.CrLedger})
        Me.panelAccounts.SetColumnSpan(Me.dgvAccounts, 2)
        Me.dgvAccounts.Location = New System.Drawing.Point(3, 43)
        Me.dgvAccounts.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dgvAccounts.Name = "dgvAccounts"
        Me.dgvAccounts.Size = New System.Drawing.Size(483, 222)
        Me.dgvAccounts.TabIndex = 10
        Me.DESC.HeaderText = "DESC"
        Me.DESC.Name = "DESC"
        Me.DESC.ReadOnly = True
        Me.TaxPer.HeaderText = "TaxPer"
        Me.TaxPer.Name = "TaxPer"
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        Me.DrLID.HeaderText = "DRLID"
        Me.DrLID.Name = "DrLID"
        Me.DrLID.ReadOnly = True
        Me.DrLedger.HeaderText = "DrLedger"
        Me.DrLedger.Name = "DrLedger"
        Me.DrLedger.ReadOnly = True
        Me.CrLID.HeaderText = "CrLID"
        Me.CrLID.Name = "CrLID"
        Me.CrLID.ReadOnly = True
        Me.CrLedger.HeaderText = "CrLedger"
        Me.CrLedger.Name = "CrLedger"
        Me.CrLedger.ReadOnly = True
        Me.btnAccounts.Location = New System.Drawing.Point(3, 2)
        Me.btnAccounts.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnAccounts.Name = "btnAccounts"
        Me.btnAccounts.Size = New System.Drawing.Size(98, cStockMRP)
        Me.btnAccounts.TabIndex = 11
        Me.btnAccounts.Text = "btnAccounts"
        Me.btnAccounts.UseVisualStyleBackColor = True
        Me.panelAccounts.ColumnCount = 2
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.Controls.Add(Me.btnAccounts, 0, 0)
        Me.panelAccounts.Controls.Add(Me.dgvAccounts, 0, 1)
        Me.panelAccounts.Location = New System.Drawing.Point(280, 0)
        Me.panelAccounts.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelAccounts.Name = "panelAccounts"
        Me.panelAccounts.RowCount = 2
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.24164!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 84.75836!))
        Me.panelAccounts.Size = New System.Drawing.Size(490, 270)
        Me.panelAccounts.TabIndex = 8
        Me.panelProfit.Controls.Add(Me.TableLayoutPanelDCS9)
        Me.panelProfit.Location = New System.Drawing.Point(82, 57)
        Me.panelProfit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelProfit.Name = "panelProfit"
        Me.panelProfit.Size = New System.Drawing.Size(580, 228)
        Me.panelProfit.TabIndex = 9
        Me.panelProfit.Visible = False
        Me.TableLayoutPanelDCS9.ColumnCount = 1
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS9.Controls.Add(Me.tabRates, 0, 1)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.lblItemratesCaption, 0, 0)
        Me.TableLayoutPanelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS9.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanelDCS9.Name = "TableLayoutPanelDCS9"
        Me.TableLayoutPanelDCS9.RowCount = 2
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.08772!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 89.91228!))
        Me.TableLayoutPanelDCS9.Size = New System.Drawing.Size(580, 228)
        Me.TableLayoutPanelDCS9.TabIndex = 1
        Me.tabRates.Controls.Add(Me.Profit)
        Me.tabRates.Controls.Add(Me.Rates)
        Me.tabRates.Controls.Add(Me.BillProfit)
        Me.tabRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabRates.Location = New System.Drawing.Point(3, cRateinclusive)
        Me.tabRates.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabRates.Name = "tabRates"
        Me.tabRates.SelectedIndex = 0
        Me.tabRates.Size = New System.Drawing.Size(574, 201)
        Me.tabRates.TabIndex = 0
        Me.Profit.Controls.Add(Me.tlpItemProfit)
        Me.Profit.Location = New System.Drawing.Point(4, cPrate)
        Me.Profit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Profit.Name = "Profit"
        Me.Profit.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Profit.Size = New System.Drawing.Size(566, 171)
        Me.Profit.TabIndex = 0
        Me.Profit.Text = "Item Profit [F11]"
        Me.Profit.UseVisualStyleBackColor = True
        Me.tlpItemProfit.ColumnCount = 4
        Me.tlpItemProfit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpItemProfit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpItemProfit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpItemProfit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpItemProfit.Controls.Add(Me.txtprofitPercentage, 3, 1)
        Me.tlpItemProfit.Controls.Add(Me.txtprofitAmount, 2, 1)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS12, 3, 0)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS11, 2, 0)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS10, 1, 0)
        Me.tlpItemProfit.Controls.Add(Me.LabelDCS4, 0, 0)
        Me.tlpItemProfit.Controls.Add(Me.txtItemCostValue, 0, 1)
        Me.tlpItemProfit.Controls.Add(Me.txtItemSaleValue, 1, 1)
        Me.tlpItemProfit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpItemProfit.Location = New System.Drawing.Point(3, 2)
        Me.tlpItemProfit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpItemProfit.Name = "tlpItemProfit"
        Me.tlpItemProfit.RowCount = 4
        Me.tlpItemProfit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tlpItemProfit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpItemProfit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpItemProfit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemProfit.Size = New System.Drawing.Size(560, 167)
        Me.tlpItemProfit.TabIndex = 0
        Me.txtprofitPercentage.AutoSize = True
        Me.txtprofitPercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtprofitPercentage.DisableRightButtonSwap = False
        Me.txtprofitPercentage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprofitPercentage.Location = New System.Drawing.Point(423, cGrossValueAfterRateDiscount)
        Me.txtprofitPercentage.Name = "txtprofitPercentage"
        Me.txtprofitPercentage.SecondaryText = Nothing
        Me.txtprofitPercentage.Size = New System.Drawing.Size(134, 18)
        Me.txtprofitPercentage.TabIndex = 7
        Me.txtprofitPercentage.Text = "00"
        Me.txtprofitPercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtprofitAmount.AutoSize = True
        Me.txtprofitAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtprofitAmount.DisableRightButtonSwap = False
        Me.txtprofitAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprofitAmount.Location = New System.Drawing.Point(283, cGrossValueAfterRateDiscount)
        Me.txtprofitAmount.Name = "txtprofitAmount"
        Me.txtprofitAmount.SecondaryText = Nothing
        Me.txtprofitAmount.Size = New System.Drawing.Size(134, 18)
        Me.txtprofitAmount.TabIndex = 6
        Me.txtprofitAmount.Text = "00"
        Me.txtprofitAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelDCS12.AutoSize = True
        Me.LabelDCS12.DisableRightButtonSwap = False
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS12.Location = New System.Drawing.Point(423, 10)
        Me.LabelDCS12.Name = "LabelDCS12"
        Me.LabelDCS12.SecondaryText = Nothing
        Me.LabelDCS12.Size = New System.Drawing.Size(134, 17)
        Me.LabelDCS12.TabIndex = 3
        Me.LabelDCS12.Text = "Profit Percentage"
        Me.LabelDCS11.AutoSize = True
        Me.LabelDCS11.DisableRightButtonSwap = False
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS11.Location = New System.Drawing.Point(283, 10)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(134, 17)
        Me.LabelDCS11.TabIndex = 2
        Me.LabelDCS11.Text = "Profit Amount"
        Me.LabelDCS10.AutoSize = True
        Me.LabelDCS10.DisableRightButtonSwap = False
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS10.Location = New System.Drawing.Point(143, 0)
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.SecondaryText = Nothing
        Me.LabelDCS10.Size = New System.Drawing.Size(134, cGrossValueAfterRateDiscount)
        Me.LabelDCS10.TabIndex = 1
        Me.LabelDCS10.Text = "Sale Rate (Without  Tax)"
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS4.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(134, cGrossValueAfterRateDiscount)
        Me.LabelDCS4.TabIndex = 0
        Me.LabelDCS4.Text = "Purchase Rate (Without  Tax)"
        Me.txtItemCostValue.AutoSize = True
        Me.txtItemCostValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemCostValue.DisableRightButtonSwap = False
        Me.txtItemCostValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemCostValue.Location = New System.Drawing.Point(3, cGrossValueAfterRateDiscount)
        Me.txtItemCostValue.Name = "txtItemCostValue"
        Me.txtItemCostValue.SecondaryText = Nothing
        Me.txtItemCostValue.Size = New System.Drawing.Size(134, 18)
        Me.txtItemCostValue.TabIndex = 4
        Me.txtItemCostValue.Text = "00"
        Me.txtItemCostValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtItemSaleValue.AutoSize = True
        Me.txtItemSaleValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemSaleValue.DisableRightButtonSwap = False
        Me.txtItemSaleValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemSaleValue.Location = New System.Drawing.Point(143, cGrossValueAfterRateDiscount)
        Me.txtItemSaleValue.Name = "txtItemSaleValue"
        Me.txtItemSaleValue.SecondaryText = Nothing
        Me.txtItemSaleValue.Size = New System.Drawing.Size(134, 18)
        Me.txtItemSaleValue.TabIndex = 5
        Me.txtItemSaleValue.Text = "00"
        Me.txtItemSaleValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Rates.Controls.Add(Me.tplRates)
        Me.Rates.Location = New System.Drawing.Point(4, cPrate)
        Me.Rates.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Rates.Name = "Rates"
        Me.Rates.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Rates.Size = New System.Drawing.Size(566, 171)
        Me.Rates.TabIndex = 1
        Me.Rates.Text = "Rate History [F11]"
        Me.Rates.UseVisualStyleBackColor = True
        Me.tplRates.ColumnCount = 2
        Me.tplRates.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tplRates.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tplRates.Controls.Add(Me.dgvPreviousRates, 0, 1)
        Me.tplRates.Controls.Add(Me.LabelDCS18, 0, 0)
        Me.tplRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tplRates.Location = New System.Drawing.Point(3, 2)
        Me.tplRates.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tplRates.Name = "tplRates"
        Me.tplRates.RowCount = 2
        Me.tplRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.97917!))
        Me.tplRates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 88.02084!))
        Me.tplRates.Size = New System.Drawing.Size(560, 167)
        Me.tplRates.TabIndex = 0
        Me.dgvPreviousRates.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPreviousRates.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvPreviousRates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tplRates.SetColumnSpan(Me.dgvPreviousRates, 2)
        Me.dgvPreviousRates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPreviousRates.Location = New System.Drawing.Point(3, cCGST)
        Me.dgvPreviousRates.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dgvPreviousRates.Name = "dgvPreviousRates"
        Me.dgvPreviousRates.Size = New System.Drawing.Size(554, 143)
        Me.dgvPreviousRates.TabIndex = 11
        Me.LabelDCS18.AutoSize = True
        Me.LabelDCS18.DisableRightButtonSwap = False
        Me.LabelDCS18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS18.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS18.Name = "LabelDCS18"
        Me.LabelDCS18.SecondaryText = Nothing
        Me.LabelDCS18.Size = New System.Drawing.Size(274, cIGST)
        Me.LabelDCS18.TabIndex = 10
        Me.LabelDCS18.Text = "Previous Item Rates"
        Me.BillProfit.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.BillProfit.Location = New System.Drawing.Point(4, cPrate)
        Me.BillProfit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BillProfit.Name = "BillProfit"
        Me.BillProfit.Size = New System.Drawing.Size(566, 171)
        Me.BillProfit.TabIndex = 2
        Me.BillProfit.Text = "Overall Bill Profit [F11]"
        Me.BillProfit.UseVisualStyleBackColor = True
        Me.TableLayoutPanelDCS2.ColumnCount = 2
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.dgvBillProfit, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS17, 0, 0)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 2
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.12121!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 87.87878!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(566, 171)
        Me.TableLayoutPanelDCS2.TabIndex = 0
        Me.dgvBillProfit.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvBillProfit.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvBillProfit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBillProfit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Particulats, Me.Values})
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.dgvBillProfit, 2)
        Me.dgvBillProfit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBillProfit.Location = New System.Drawing.Point(3, cCGST)
        Me.dgvBillProfit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dgvBillProfit.Name = "dgvBillProfit"
        Me.dgvBillProfit.Size = New System.Drawing.Size(560, 147)
        Me.dgvBillProfit.TabIndex = 12
        Me.Particulats.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Particulats.Frozen = True
        Me.Particulats.HeaderText = "Column1"
        Me.Particulats.Name = "Particulats"
        Me.Particulats.ReadOnly = True
        Me.Values.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Values.Frozen = True
        Me.Values.HeaderText = "Values"
        Me.Values.Name = "Values"
        Me.Values.ReadOnly = True
        Me.LabelDCS17.AutoSize = True
        Me.LabelDCS17.DisableRightButtonSwap = False
        Me.LabelDCS17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS17.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS17.Name = "LabelDCS17"
        Me.LabelDCS17.SecondaryText = Nothing
        Me.LabelDCS17.Size = New System.Drawing.Size(277, cIGST)
        Me.LabelDCS17.TabIndex = 13
        Me.LabelDCS17.Text = "Bill Profit"
        Me.lblItemratesCaption.AutoSize = True
        Me.lblItemratesCaption.BackColor = System.Drawing.Color.Black
        Me.lblItemratesCaption.DisableRightButtonSwap = False
        Me.lblItemratesCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemratesCaption.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemratesCaption.ForeColor = System.Drawing.Color.White
        Me.lblItemratesCaption.Location = New System.Drawing.Point(3, 0)
        Me.lblItemratesCaption.Name = "lblItemratesCaption"
        Me.lblItemratesCaption.SecondaryText = Nothing
        Me.lblItemratesCaption.Size = New System.Drawing.Size(574, cNetAmount)
        Me.lblItemratesCaption.TabIndex = 1
        Me.lblItemratesCaption.Text = "Profit Menu "
        Me.PanelExtraDetails.Controls.Add(Me.TableLayoutPanelDCS8)
        Me.PanelExtraDetails.Location = New System.Drawing.Point(150, 140)
        Me.PanelExtraDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelExtraDetails.Name = "PanelExtraDetails"
        Me.PanelExtraDetails.Size = New System.Drawing.Size(541, 408)
        Me.PanelExtraDetails.TabIndex = 10
        Me.TableLayoutPanelDCS8.ColumnCount = 2
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS8.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtpartyAddress, 0, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtDespatchDetail, 0, 4)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS14, 0, 5)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtDeliveryDetail, 0, 6)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS15, 0, 7)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtTermsofDelivery, 0, 8)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS16, 0, 0)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.btnCloseExtraBillDetails, 1, 9)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS13, 0, 3)
        Me.TableLayoutPanelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanelDCS8.Name = "TableLayoutPanelDCS8"
        Me.TableLayoutPanelDCS8.RowCount = 10
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelDCS8.Size = New System.Drawing.Size(541, 408)
        Me.TableLayoutPanelDCS8.TabIndex = 0
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtDespatchDetail, 2)
        Me.txtDespatchDetail.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtDespatchDetail.DecimalPlaces = 0
        Me.txtDespatchDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDespatchDetail.FocusBackColor = System.Drawing.Color.White
        Me.txtDespatchDetail.FocusForeColor = System.Drawing.Color.Black
        Me.txtDespatchDetail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDespatchDetail.ForeColor = System.Drawing.Color.Silver
        Me.txtDespatchDetail.InlineText = Nothing
        Me.txtDespatchDetail.IsNegativeAllowed = False
        Me.txtDespatchDetail.Location = New System.Drawing.Point(3, 124)
        Me.txtDespatchDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtDespatchDetail.MaxLines = 0R
        Me.txtDespatchDetail.MaxValue = 0R
        Me.txtDespatchDetail.MinValue = 0R
        Me.txtDespatchDetail.Multiline = True
        Me.txtDespatchDetail.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDespatchDetail.Name = "txtDespatchDetail"
        Me.txtDespatchDetail.ShowSearchButton = False
        Me.txtDespatchDetail.Size = New System.Drawing.Size(535, 64)
        Me.txtDespatchDetail.SuppressNavigation = False
        Me.txtDespatchDetail.TabIndex = 1
        Me.txtDespatchDetail.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Upper
        Me.LabelDCS14.AutoSize = True
        Me.LabelDCS14.DisableRightButtonSwap = False
        Me.LabelDCS14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS14.Location = New System.Drawing.Point(3, 193)
        Me.LabelDCS14.Name = "LabelDCS14"
        Me.LabelDCS14.SecondaryText = Nothing
        Me.LabelDCS14.Size = New System.Drawing.Size(264, 17)
        Me.LabelDCS14.TabIndex = 0
        Me.LabelDCS14.Text = "Delivery Detail"
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtDeliveryDetail, 2)
        Me.txtDeliveryDetail.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtDeliveryDetail.DecimalPlaces = 0
        Me.txtDeliveryDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDeliveryDetail.FocusBackColor = System.Drawing.Color.White
        Me.txtDeliveryDetail.FocusForeColor = System.Drawing.Color.Black
        Me.txtDeliveryDetail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDeliveryDetail.ForeColor = System.Drawing.Color.Silver
        Me.txtDeliveryDetail.InlineText = Nothing
        Me.txtDeliveryDetail.IsNegativeAllowed = False
        Me.txtDeliveryDetail.Location = New System.Drawing.Point(3, 212)
        Me.txtDeliveryDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtDeliveryDetail.MaxLines = 0R
        Me.txtDeliveryDetail.MaxValue = 0R
        Me.txtDeliveryDetail.MinValue = 0R
        Me.txtDeliveryDetail.Multiline = True
        Me.txtDeliveryDetail.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDeliveryDetail.Name = "txtDeliveryDetail"
        Me.txtDeliveryDetail.ShowSearchButton = False
        Me.txtDeliveryDetail.Size = New System.Drawing.Size(535, 64)
        Me.txtDeliveryDetail.SuppressNavigation = False
        Me.txtDeliveryDetail.TabIndex = 2
        Me.txtDeliveryDetail.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Upper
        Me.LabelDCS15.AutoSize = True
        Me.LabelDCS15.DisableRightButtonSwap = False
        Me.LabelDCS15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS15.Location = New System.Drawing.Point(3, 281)
        Me.LabelDCS15.Name = "LabelDCS15"
        Me.LabelDCS15.SecondaryText = Nothing
        Me.LabelDCS15.Size = New System.Drawing.Size(264, 17)
        Me.LabelDCS15.TabIndex = 3
        Me.LabelDCS15.Text = "Terms Of delivery"
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtTermsofDelivery, 2)
        Me.txtTermsofDelivery.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtTermsofDelivery.DecimalPlaces = 0
        Me.txtTermsofDelivery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTermsofDelivery.FocusBackColor = System.Drawing.Color.White
        Me.txtTermsofDelivery.FocusForeColor = System.Drawing.Color.Black
        Me.txtTermsofDelivery.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtTermsofDelivery.ForeColor = System.Drawing.Color.Silver
        Me.txtTermsofDelivery.InlineText = Nothing
        Me.txtTermsofDelivery.IsNegativeAllowed = False
        Me.txtTermsofDelivery.Location = New System.Drawing.Point(3, 300)
        Me.txtTermsofDelivery.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTermsofDelivery.MaxLines = 0R
        Me.txtTermsofDelivery.MaxValue = 0R
        Me.txtTermsofDelivery.MinValue = 0R
        Me.txtTermsofDelivery.Multiline = True
        Me.txtTermsofDelivery.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtTermsofDelivery.Name = "txtTermsofDelivery"
        Me.txtTermsofDelivery.ShowSearchButton = False
        Me.txtTermsofDelivery.Size = New System.Drawing.Size(535, 64)
        Me.txtTermsofDelivery.SuppressNavigation = False
        Me.txtTermsofDelivery.TabIndex = 4
        Me.txtTermsofDelivery.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Upper
        Me.LabelDCS16.AutoSize = True
        Me.LabelDCS16.BackColor = System.Drawing.Color.Black
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS16, 2)
        Me.LabelDCS16.DisableRightButtonSwap = False
        Me.LabelDCS16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS16.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS16.ForeColor = System.Drawing.Color.White
        Me.LabelDCS16.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS16.Name = "LabelDCS16"
        Me.LabelDCS16.SecondaryText = Nothing
        Me.LabelDCS16.Size = New System.Drawing.Size(535, cIGST)
        Me.LabelDCS16.TabIndex = 5
        Me.LabelDCS16.Text = "Extra Bill Details"
        Me.btnCloseExtraBillDetails.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCloseExtraBillDetails.FlatAppearance.BorderSize = 0
        Me.btnCloseExtraBillDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseExtraBillDetails.Location = New System.Drawing.Point(444, 368)
        Me.btnCloseExtraBillDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCloseExtraBillDetails.Name = "btnCloseExtraBillDetails"
        Me.btnCloseExtraBillDetails.Size = New System.Drawing.Size(94, cCostRate)
        Me.btnCloseExtraBillDetails.TabIndex = 6
        Me.btnCloseExtraBillDetails.Text = "Close"
        Me.btnCloseExtraBillDetails.UseVisualStyleBackColor = True
        Me.LabelDCS13.AutoSize = True
        Me.LabelDCS13.DisableRightButtonSwap = False
        Me.LabelDCS13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS13.Location = New System.Drawing.Point(3, 108)
        Me.LabelDCS13.Name = "LabelDCS13"
        Me.LabelDCS13.SecondaryText = Nothing
        Me.LabelDCS13.Size = New System.Drawing.Size(264, 14)
        Me.LabelDCS13.TabIndex = 0
        Me.LabelDCS13.Text = "Despatch Detail"
        Me.panelExtraCharges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelExtraCharges.Controls.Add(Me.TableLayoutPanelDCS10)
        Me.panelExtraCharges.Location = New System.Drawing.Point(136, 0)
        Me.panelExtraCharges.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelExtraCharges.Name = "panelExtraCharges"
        Me.panelExtraCharges.Size = New System.Drawing.Size(642, 221)
        Me.panelExtraCharges.TabIndex = 11
        Me.panelExtraCharges.Visible = False
        Me.TableLayoutPanelDCS10.ColumnCount = 5
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS20, 0, 2)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS21, 1, 2)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS22, 2, 2)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS23, 3, 2)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.txtCostAllocation, 3, 3)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.lblEcCharges, 0, 0)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.dgvExtraCharges, 0, 1)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.txtECtaxable, 0, 3)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.txtECtax, 1, 3)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.txtECtotal, 2, 3)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.Button1, 4, 2)
        Me.TableLayoutPanelDCS10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS10.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanelDCS10.Name = "TableLayoutPanelDCS10"
        Me.TableLayoutPanelDCS10.RowCount = 5
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.43575!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 81.56425!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelDCS10.Size = New System.Drawing.Size(640, 219)
        Me.TableLayoutPanelDCS10.TabIndex = 0
        Me.LabelDCS20.AutoSize = True
        Me.LabelDCS20.DisableRightButtonSwap = False
        Me.LabelDCS20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS20.Location = New System.Drawing.Point(3, 163)

    End Sub

End Class
