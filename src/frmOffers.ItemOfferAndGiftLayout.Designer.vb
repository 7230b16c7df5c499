Partial Public Class frmOffers
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS6, 2, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.txtNofreeQty, 2, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS8, 3, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.txtratediscount, 3, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS9, 4, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.txtrate, 4, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnaddtoGrid, 5, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS18, 1, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.txtMaxRationing, 1, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.txtnoqtyoffer, 0, 1)
        Me.TableLayoutPanelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS5.Location = New System.Drawing.Point(3, 105)
        Me.TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        Me.TableLayoutPanelDCS5.RowCount = 2
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.96825!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 46.03175!))
        Me.TableLayoutPanelDCS5.Size = New System.Drawing.Size(931, 61)
        Me.TableLayoutPanelDCS5.TabIndex = 1
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelDCS5.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(149, 32)
        Me.LabelDCS5.TabIndex = 26
        Me.LabelDCS5.Text = "Number of Quantity to buy to get Offer"
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelDCS6.Location = New System.Drawing.Point(313, 0)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(149, 32)
        Me.LabelDCS6.TabIndex = 30
        Me.LabelDCS6.Text = "Number of Free Quantity as per Offer"
        '
        'txtNofreeQty
        '
        Me.txtNofreeQty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtNofreeQty.DecimalPlaces = 2
        Me.txtNofreeQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNofreeQty.FocusBackColor = System.Drawing.Color.White
        Me.txtNofreeQty.FocusForeColor = System.Drawing.Color.Black
        Me.txtNofreeQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtNofreeQty.ForeColor = System.Drawing.Color.Silver
        Me.txtNofreeQty.InlineText = "Enter Free Qty"
        Me.txtNofreeQty.IsNegativeAllowed = False
        Me.txtNofreeQty.Location = New System.Drawing.Point(313, 35)
        Me.txtNofreeQty.MaxLines = 0.0R
        Me.txtNofreeQty.MaxValue = 0.0R
        Me.txtNofreeQty.MinValue = 0.0R
        Me.txtNofreeQty.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtNofreeQty.Name = "txtNofreeQty"
        Me.txtNofreeQty.ShowSearchButton = False
        Me.txtNofreeQty.Size = New System.Drawing.Size(149, 25)
        Me.txtNofreeQty.SuppressNavigation = False
        Me.txtNofreeQty.TabIndex = 31
        Me.txtNofreeQty.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelDCS8.Location = New System.Drawing.Point(468, 0)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(149, 17)
        Me.LabelDCS8.TabIndex = 32
        Me.LabelDCS8.Text = "Rate Discount %"
        '
        'txtratediscount
        '
        Me.txtratediscount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtratediscount.DecimalPlaces = 2
        Me.txtratediscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtratediscount.FocusBackColor = System.Drawing.Color.White
        Me.txtratediscount.FocusForeColor = System.Drawing.Color.Black
        Me.txtratediscount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtratediscount.ForeColor = System.Drawing.Color.Silver
        Me.txtratediscount.InlineText = "Rate Discount %"
        Me.txtratediscount.IsNegativeAllowed = False
        Me.txtratediscount.Location = New System.Drawing.Point(468, 35)
        Me.txtratediscount.MaxLines = 0.0R
        Me.txtratediscount.MaxValue = 0.0R
        Me.txtratediscount.MinValue = 0.0R
        Me.txtratediscount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtratediscount.Name = "txtratediscount"
        Me.txtratediscount.ShowSearchButton = False
        Me.txtratediscount.Size = New System.Drawing.Size(149, 25)
        Me.txtratediscount.SuppressNavigation = False
        Me.txtratediscount.TabIndex = 33
        Me.txtratediscount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        '
        'LabelDCS9
        '
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelDCS9.Location = New System.Drawing.Point(623, 0)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(149, 17)
        Me.LabelDCS9.TabIndex = 34
        Me.LabelDCS9.Text = "Rate Fixed"
        '
        'txtrate
        '
        Me.txtrate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtrate.DecimalPlaces = 2
        Me.txtrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrate.FocusBackColor = System.Drawing.Color.White
        Me.txtrate.FocusForeColor = System.Drawing.Color.Black
        Me.txtrate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtrate.ForeColor = System.Drawing.Color.Silver
        Me.txtrate.InlineText = "Rate Amount"
        Me.txtrate.IsNegativeAllowed = False
        Me.txtrate.Location = New System.Drawing.Point(623, 35)
        Me.txtrate.MaxLines = 0.0R
        Me.txtrate.MaxValue = 0.0R
        Me.txtrate.MinValue = 0.0R
        Me.txtrate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.ShowSearchButton = False
        Me.txtrate.Size = New System.Drawing.Size(149, 25)
        Me.txtrate.SuppressNavigation = False
        Me.txtrate.TabIndex = 35
        Me.txtrate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        '
        'btnaddtoGrid
        '
        Me.btnaddtoGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnaddtoGrid.Image = Global.ZensaNo.My.Resources.Resources.add
        Me.btnaddtoGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnaddtoGrid.Location = New System.Drawing.Point(778, 35)
        Me.btnaddtoGrid.Name = "btnaddtoGrid"
        Me.btnaddtoGrid.Size = New System.Drawing.Size(150, 23)
        Me.btnaddtoGrid.TabIndex = 36
        Me.btnaddtoGrid.Text = "Add template To Grid"
        Me.btnaddtoGrid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnaddtoGrid.UseVisualStyleBackColor = True
        '
        'LabelDCS18
        '
        Me.LabelDCS18.AutoSize = True
        Me.LabelDCS18.DisableRightButtonSwap = False
        Me.LabelDCS18.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelDCS18.Location = New System.Drawing.Point(158, 0)
        Me.LabelDCS18.Name = "LabelDCS18"
        Me.LabelDCS18.SecondaryText = Nothing
        Me.LabelDCS18.Size = New System.Drawing.Size(149, 32)
        Me.LabelDCS18.TabIndex = 28
        Me.LabelDCS18.Text = "Max Number of Quantity to buy to get Offer (Rationing)"
        '
        'txtMaxRationing
        '
        Me.txtMaxRationing.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtMaxRationing.DecimalPlaces = 2
        Me.txtMaxRationing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMaxRationing.FocusBackColor = System.Drawing.Color.White
        Me.txtMaxRationing.FocusForeColor = System.Drawing.Color.Black
        Me.txtMaxRationing.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMaxRationing.ForeColor = System.Drawing.Color.Silver
        Me.txtMaxRationing.InlineText = "Enter Number of Qty to buy to get offer "
        Me.txtMaxRationing.IsNegativeAllowed = False
        Me.txtMaxRationing.Location = New System.Drawing.Point(158, 35)
        Me.txtMaxRationing.MaxLines = 0.0R
        Me.txtMaxRationing.MaxValue = 0.0R
        Me.txtMaxRationing.MinValue = 0.0R
        Me.txtMaxRationing.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMaxRationing.Name = "txtMaxRationing"
        Me.txtMaxRationing.ShowSearchButton = False
        Me.txtMaxRationing.Size = New System.Drawing.Size(149, 25)
        Me.txtMaxRationing.SuppressNavigation = False
        Me.txtMaxRationing.TabIndex = 29
        Me.txtMaxRationing.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        '
        'txtnoqtyoffer
        '
        Me.txtnoqtyoffer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtnoqtyoffer.DecimalPlaces = 2
        Me.txtnoqtyoffer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnoqtyoffer.FocusBackColor = System.Drawing.Color.White
        Me.txtnoqtyoffer.FocusForeColor = System.Drawing.Color.Black
        Me.txtnoqtyoffer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtnoqtyoffer.ForeColor = System.Drawing.Color.Silver
        Me.txtnoqtyoffer.InlineText = "Enter Number of Qty to buy to get offer "
        Me.txtnoqtyoffer.IsNegativeAllowed = False
        Me.txtnoqtyoffer.Location = New System.Drawing.Point(3, 35)
        Me.txtnoqtyoffer.MaxLines = 0.0R
        Me.txtnoqtyoffer.MaxValue = 0.0R
        Me.txtnoqtyoffer.MinValue = 0.0R
        Me.txtnoqtyoffer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtnoqtyoffer.Name = "txtnoqtyoffer"
        Me.txtnoqtyoffer.ShowSearchButton = False
        Me.txtnoqtyoffer.Size = New System.Drawing.Size(149, 25)
        Me.txtnoqtyoffer.SuppressNavigation = False
        Me.txtnoqtyoffer.TabIndex = 27
        Me.txtnoqtyoffer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        '
        'dvgData
        '
        Me.dvgData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dvgData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SellingItem, Me.OfferedItem, Me.NoofQtyBuy, Me.Rationing, Me.TypeOfOffer, Me.NoofFree, Me.RateDiscountPer, Me.RateAmount, Me.BillAmt, Me.Delete, Me.SellingItemId, Me.OfferItemId, Me.SellingItemStockId, Me.OfferStockID})
        Me.tlpSearch.SetColumnSpan(Me.dvgData, 6)
        Me.dvgData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dvgData.Location = New System.Drawing.Point(3, 172)
        Me.dvgData.Name = "dvgData"
        Me.dvgData.ReadOnly = True
        Me.dvgData.Size = New System.Drawing.Size(931, 289)
        Me.dvgData.TabIndex = 8
        '
        'SellingItem
        '
        Me.SellingItem.HeaderText = "Offer Applicable Item"
        Me.SellingItem.Name = "SellingItem"
        Me.SellingItem.ReadOnly = True
        '
        'OfferedItem
        '
        Me.OfferedItem.HeaderText = "Offer Item"
        Me.OfferedItem.Name = "OfferedItem"
        Me.OfferedItem.ReadOnly = True
        '
        'NoofQtyBuy
        '
        Me.NoofQtyBuy.HeaderText = "No of Qty Buy to get Offer"
        Me.NoofQtyBuy.Name = "NoofQtyBuy"
        Me.NoofQtyBuy.ReadOnly = True
        '
        'Rationing
        '
        Me.Rationing.HeaderText = "Max No Of Qty to Buy to get Offer "
        Me.Rationing.Name = "Rationing"
        Me.Rationing.ReadOnly = True
        '
        'TypeOfOffer
        '
        Me.TypeOfOffer.HeaderText = "Type of Offer"
        Me.TypeOfOffer.Name = "TypeOfOffer"
        Me.TypeOfOffer.ReadOnly = True
        '
        'NoofFree
        '
        Me.NoofFree.HeaderText = "No of free"
        Me.NoofFree.Name = "NoofFree"
        Me.NoofFree.ReadOnly = True
        '
        'RateDiscountPer
        '
        Me.RateDiscountPer.HeaderText = "Rate Discount Per"
        Me.RateDiscountPer.Name = "RateDiscountPer"
        Me.RateDiscountPer.ReadOnly = True
        '
        'RateAmount
        '
        Me.RateAmount.HeaderText = "Rate Amount"
        Me.RateAmount.Name = "RateAmount"
        Me.RateAmount.ReadOnly = True
        '
        'BillAmt
        '
        Me.BillAmt.HeaderText = "Bill Amount  > "
        Me.BillAmt.Name = "BillAmt"
        Me.BillAmt.ReadOnly = True
        '
        'Delete
        '
        Me.Delete.HeaderText = "Delete"
        Me.Delete.Name = "Delete"
        Me.Delete.ReadOnly = True
        Me.Delete.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Delete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'SellingItemId
        '
        Me.SellingItemId.HeaderText = "SellingItemId"
        Me.SellingItemId.Name = "SellingItemId"
        Me.SellingItemId.ReadOnly = True
        '
        'OfferItemId
        '
        Me.OfferItemId.HeaderText = "OfferItemId"
        Me.OfferItemId.Name = "OfferItemId"
        Me.OfferItemId.ReadOnly = True
        '
        'SellingItemStockId
        '
        Me.SellingItemStockId.HeaderText = "SellingItemStockId"
        Me.SellingItemStockId.Name = "SellingItemStockId"
        Me.SellingItemStockId.ReadOnly = True
        '
        'OfferStockID
        '
        Me.OfferStockID.HeaderText = "OfferStockID"
        Me.OfferStockID.Name = "OfferStockID"
        Me.OfferStockID.ReadOnly = True
        '
        'cboTypeofoffer
        '
        Me.cboTypeofoffer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTypeofoffer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeofoffer.FocusBackColor = System.Drawing.Color.White
        Me.cboTypeofoffer.FocusForeColor = System.Drawing.Color.Black
        Me.cboTypeofoffer.FormattingEnabled = True
        Me.cboTypeofoffer.Items.AddRange(New Object() {"Free Quantity of Same Item", "Rate Discount %", "Fixed Rate", "Free Quantity of Different Item", "Category Wise Point Sellement"})
        Me.cboTypeofoffer.Location = New System.Drawing.Point(197, 23)
        Me.cboTypeofoffer.Name = "cboTypeofoffer"
        Me.cboTypeofoffer.Size = New System.Drawing.Size(224, 25)
        Me.cboTypeofoffer.StrictItemSelect = False
        Me.cboTypeofoffer.SuppressNavigation = False
        Me.cboTypeofoffer.TabIndex = 21
        '
        'lblitemoffer
        '
        Me.lblitemoffer.AutoSize = True
        Me.lblitemoffer.DisableRightButtonSwap = False
        Me.lblitemoffer.Location = New System.Drawing.Point(427, 50)
        Me.lblitemoffer.Name = "lblitemoffer"
        Me.lblitemoffer.SecondaryText = Nothing
        Me.lblitemoffer.Size = New System.Drawing.Size(0, 10)
        Me.lblitemoffer.TabIndex = 10
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS4.Location = New System.Drawing.Point(3, 3)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(188, 17)
        Me.LabelDCS4.TabIndex = 18
        Me.LabelDCS4.Text = "Offer Applicable Items List"
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS7.Location = New System.Drawing.Point(197, 3)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(224, 17)
        Me.LabelDCS7.TabIndex = 20
        Me.LabelDCS7.Text = "Type Of Offer"
        '
        'LabelDCS15
        '
        Me.LabelDCS15.AutoSize = True
        Me.LabelDCS15.DisableRightButtonSwap = False
        Me.LabelDCS15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS15.Location = New System.Drawing.Point(427, 3)
        Me.LabelDCS15.Name = "LabelDCS15"
        Me.LabelDCS15.SecondaryText = Nothing
        Me.LabelDCS15.Size = New System.Drawing.Size(163, 17)
        Me.LabelDCS15.TabIndex = 22
        Me.LabelDCS15.Text = "Offer Items"
        '
        'lblDcsitemOffered
        '
        Me.lblDcsitemOffered.AutoSize = True
        Me.lblDcsitemOffered.DisableRightButtonSwap = False
        Me.lblDcsitemOffered.Location = New System.Drawing.Point(3, 50)
        Me.lblDcsitemOffered.Name = "lblDcsitemOffered"
        Me.lblDcsitemOffered.SecondaryText = Nothing
        Me.lblDcsitemOffered.Size = New System.Drawing.Size(0, 10)
        Me.lblDcsitemOffered.TabIndex = 9
        '
        'Batch
        '
        Me.Batch.AutoSize = True
        Me.Batch.DisableRightButtonSwap = False
        Me.Batch.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Batch.Location = New System.Drawing.Point(596, 0)
        Me.Batch.Name = "Batch"
        Me.Batch.SecondaryText = Nothing
        Me.Batch.Size = New System.Drawing.Size(100, 20)
        Me.Batch.TabIndex = 7
        Me.Batch.Text = "When Bill Amount is Greater than"
        '
        'LabelDCS63
        '
        Me.LabelDCS63.AutoSize = True
        Me.LabelDCS63.DisableRightButtonSwap = False
        Me.LabelDCS63.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS63.Location = New System.Drawing.Point(793, 0)
        Me.LabelDCS63.Name = "LabelDCS63"
        Me.LabelDCS63.SecondaryText = Nothing
        Me.LabelDCS63.Size = New System.Drawing.Size(141, 20)
        Me.LabelDCS63.TabIndex = 46
        Me.LabelDCS63.Text = "Category"
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 4
        Me.tlpSearch.SetColumnSpan(Me.TableLayoutPanelDCS3, 5)
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.btnTimeBoundary, 3, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.LabelDCS20, 2, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.LabelDCS19, 0, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.btnDayBoundary, 1, 0)
        Me.TableLayoutPanelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(3, 63)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 1
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(784, 36)
        Me.TableLayoutPanelDCS3.TabIndex = 48
        '
        'btnTimeBoundary
        '
        Me.btnTimeBoundary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTimeBoundary.Location = New System.Drawing.Point(591, 3)
        Me.btnTimeBoundary.Name = "btnTimeBoundary"
        Me.btnTimeBoundary.Size = New System.Drawing.Size(190, 30)
        Me.btnTimeBoundary.TabIndex = 42
        Me.btnTimeBoundary.Text = "None"
        Me.btnTimeBoundary.UseVisualStyleBackColor = True
        '
        'LabelDCS20
        '
        Me.LabelDCS20.AutoSize = True
        Me.LabelDCS20.DisableRightButtonSwap = False
        Me.LabelDCS20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS20.Location = New System.Drawing.Point(395, 0)
        Me.LabelDCS20.Name = "LabelDCS20"
        Me.LabelDCS20.SecondaryText = Nothing
        Me.LabelDCS20.Size = New System.Drawing.Size(190, 36)
        Me.LabelDCS20.TabIndex = 45
        Me.LabelDCS20.Text = "Time Boundary"
        Me.LabelDCS20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDCS19
        '
        Me.LabelDCS19.AutoSize = True
        Me.LabelDCS19.DisableRightButtonSwap = False
        Me.LabelDCS19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS19.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS19.Name = "LabelDCS19"
        Me.LabelDCS19.SecondaryText = Nothing
        Me.LabelDCS19.Size = New System.Drawing.Size(190, 36)
        Me.LabelDCS19.TabIndex = 44
        Me.LabelDCS19.Text = "Day Boundary"
        Me.LabelDCS19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDayBoundary
        '
        Me.btnDayBoundary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDayBoundary.Location = New System.Drawing.Point(199, 3)
        Me.btnDayBoundary.Name = "btnDayBoundary"
        Me.btnDayBoundary.Size = New System.Drawing.Size(190, 30)
        Me.btnDayBoundary.TabIndex = 46
        Me.btnDayBoundary.Text = "None"
        Me.btnDayBoundary.UseVisualStyleBackColor = True
        '
        'GiftVoucher
        '
        Me.GiftVoucher.Controls.Add(Me.TableLayoutPanelDCS8)
        Me.GiftVoucher.Location = New System.Drawing.Point(4, 26)
        Me.GiftVoucher.Name = "GiftVoucher"
        Me.GiftVoucher.Padding = New System.Windows.Forms.Padding(3)
        Me.GiftVoucher.Size = New System.Drawing.Size(943, 472)
        Me.GiftVoucher.TabIndex = 2
        Me.GiftVoucher.Text = "Gift Voucher"
        Me.GiftVoucher.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS8
        '
        Me.TableLayoutPanelDCS8.ColumnCount = 3
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.47492!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.58164!))
        Me.TableLayoutPanelDCS8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.94344!))
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtGiftVchPer, 1, 5)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS58, 1, 4)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS38, 0, 0)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.DGVGiftVoucher, 2, 4)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtGiftVoucherName, 0, 1)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.chkGiftCategoryWise, 2, 1)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS41, 0, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.TxtGiftWhenBillAmtGreater, 0, 3)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS21, 0, 4)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtGiftVchAmt, 0, 5)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS40, 0, 6)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.TableLayoutPanelDCS11, 2, 2)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtEligibilityBillAmount, 0, 7)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtGiftDescription, 2, 12)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.dtpValidityEndDate, 0, 15)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS43, 0, 14)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.dtpValidityStartDate, 0, 13)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS42, 0, 12)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS57, 0, 8)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS60, 0, 10)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtOfferStartDaysFromInvdate, 0, 9)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtOfferEndDaysFromInvdate, 0, 11)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS61, 2, 0)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.LabelDCS52, 0, 16)
        Me.TableLayoutPanelDCS8.Controls.Add(Me.txtVchNoPrefix, 0, 17)
        Me.TableLayoutPanelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS8.Name = "TableLayoutPanelDCS8"
        Me.TableLayoutPanelDCS8.RowCount = 18
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanelDCS8.Size = New System.Drawing.Size(937, 466)
        Me.TableLayoutPanelDCS8.TabIndex = 0
        '
        'txtGiftVchPer
        '
        Me.txtGiftVchPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Quantity
        Me.txtGiftVchPer.DecimalPlaces = 0
        Me.txtGiftVchPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGiftVchPer.FocusBackColor = System.Drawing.Color.White
        Me.txtGiftVchPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtGiftVchPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGiftVchPer.ForeColor = System.Drawing.Color.Silver
        Me.txtGiftVchPer.InlineText = Nothing
        Me.txtGiftVchPer.IsNegativeAllowed = False
        Me.txtGiftVchPer.Location = New System.Drawing.Point(148, 128)
        Me.txtGiftVchPer.MaxLines = 0.0R
        Me.txtGiftVchPer.MaxValue = 0.0R
        Me.txtGiftVchPer.MinValue = 0.0R
        Me.txtGiftVchPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGiftVchPer.Name = "txtGiftVchPer"
        Me.txtGiftVchPer.ShowSearchButton = False
        Me.txtGiftVchPer.Size = New System.Drawing.Size(139, 25)
        Me.txtGiftVchPer.SuppressNavigation = False
        Me.txtGiftVchPer.TabIndex = 8
        Me.txtGiftVchPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        '
        'LabelDCS58
        '
        Me.LabelDCS58.AutoSize = True
        Me.LabelDCS58.DisableRightButtonSwap = False
        Me.LabelDCS58.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS58.Location = New System.Drawing.Point(148, 110)
        Me.LabelDCS58.Name = "LabelDCS58"
        Me.LabelDCS58.SecondaryText = Nothing
        Me.LabelDCS58.Size = New System.Drawing.Size(139, 15)
        Me.LabelDCS58.TabIndex = 7
        Me.LabelDCS58.Text = "Gift Voucher %"
        '
        'LabelDCS38
        '
        Me.LabelDCS38.AutoSize = True
        Me.LabelDCS38.DisableRightButtonSwap = False
        Me.LabelDCS38.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS38.Location = New System.Drawing.Point(3, 8)
        Me.LabelDCS38.Name = "LabelDCS38"
        Me.LabelDCS38.SecondaryText = Nothing
        Me.LabelDCS38.Size = New System.Drawing.Size(139, 17)
        Me.LabelDCS38.TabIndex = 0
        Me.LabelDCS38.Text = "Gift Voucher Name"
        '
        'DGVGiftVoucher
        '
        Me.DGVGiftVoucher.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVGiftVoucher.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CategoryName, Me.EligibilityBuyAmount, Me.GiftVoucherDiscountAmount, Me.GiftVoucherDiscountPer, Me.OfferGroup, Me.DeleteGift})
        Me.DGVGiftVoucher.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVGiftVoucher.Location = New System.Drawing.Point(293, 113)
        Me.DGVGiftVoucher.Name = "DGVGiftVoucher"
        Me.TableLayoutPanelDCS8.SetRowSpan(Me.DGVGiftVoucher, 8)
        Me.DGVGiftVoucher.Size = New System.Drawing.Size(641, 184)
        Me.DGVGiftVoucher.TabIndex = 7
        Me.DGVGiftVoucher.Visible = False
        '
        'CategoryName
        '
        Me.CategoryName.HeaderText = "CategoryName"
        Me.CategoryName.Name = "CategoryName"
        Me.CategoryName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CategoryName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'EligibilityBuyAmount
        '
        Me.EligibilityBuyAmount.HeaderText = "EligibilityBuyAmount"
        Me.EligibilityBuyAmount.Name = "EligibilityBuyAmount"
        '
        'GiftVoucherDiscountAmount
        '
        Me.GiftVoucherDiscountAmount.HeaderText = "GiftVoucherDiscountAmount"
        Me.GiftVoucherDiscountAmount.Name = "GiftVoucherDiscountAmount"
        '
        'GiftVoucherDiscountPer
        '
        Me.GiftVoucherDiscountPer.HeaderText = "GiftVoucherDiscountPer"
        Me.GiftVoucherDiscountPer.Name = "GiftVoucherDiscountPer"
        Me.GiftVoucherDiscountPer.Visible = False
        '
        'OfferGroup
        '
        Me.OfferGroup.HeaderText = "OfferGroup"
        Me.OfferGroup.Name = "OfferGroup"
        Me.OfferGroup.Visible = False
        '
        'DeleteGift
        '
        Me.DeleteGift.HeaderText = "Delete"
        Me.DeleteGift.Name = "DeleteGift"
        '
        'txtGiftVoucherName
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.txtGiftVoucherName, 2)
        Me.txtGiftVoucherName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Quantity
        Me.txtGiftVoucherName.DecimalPlaces = 0
        Me.txtGiftVoucherName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGiftVoucherName.FocusBackColor = System.Drawing.Color.White
        Me.txtGiftVoucherName.FocusForeColor = System.Drawing.Color.Black
        Me.txtGiftVoucherName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGiftVoucherName.ForeColor = System.Drawing.Color.Silver
        Me.txtGiftVoucherName.InlineText = Nothing
        Me.txtGiftVoucherName.IsNegativeAllowed = False
        Me.txtGiftVoucherName.Location = New System.Drawing.Point(3, 28)
        Me.txtGiftVoucherName.MaxLines = 0.0R
        Me.txtGiftVoucherName.MaxValue = 0.0R
        Me.txtGiftVoucherName.MinValue = 0.0R
        Me.txtGiftVoucherName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGiftVoucherName.Name = "txtGiftVoucherName"
        Me.txtGiftVoucherName.ShowSearchButton = False
        Me.txtGiftVoucherName.Size = New System.Drawing.Size(284, 25)
        Me.txtGiftVoucherName.SuppressNavigation = False
        Me.txtGiftVoucherName.TabIndex = 2
        Me.txtGiftVoucherName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        '
        'chkGiftCategoryWise
        '
        Me.chkGiftCategoryWise.AutoSize = True
        Me.chkGiftCategoryWise.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkGiftCategoryWise.Location = New System.Drawing.Point(293, 28)
        Me.chkGiftCategoryWise.Name = "chkGiftCategoryWise"
        Me.chkGiftCategoryWise.Size = New System.Drawing.Size(641, 25)
        Me.chkGiftCategoryWise.TabIndex = 15
        Me.chkGiftCategoryWise.Text = "Category Wise Gift Voucher Settings"
        Me.chkGiftCategoryWise.UseVisualStyleBackColor = True
        '
        'LabelDCS41
        '
        Me.LabelDCS41.AutoSize = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS41, 2)
        Me.LabelDCS41.DisableRightButtonSwap = False
        Me.LabelDCS41.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS41.Location = New System.Drawing.Point(3, 63)
        Me.LabelDCS41.Name = "LabelDCS41"
        Me.LabelDCS41.SecondaryText = Nothing
        Me.LabelDCS41.Size = New System.Drawing.Size(284, 17)
        Me.LabelDCS41.TabIndex = 3
        Me.LabelDCS41.Text = "When Bill Amount Greater than "
        '
        'TxtGiftWhenBillAmtGreater
        '
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.TxtGiftWhenBillAmtGreater, 2)
        Me.TxtGiftWhenBillAmtGreater.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Quantity
        Me.TxtGiftWhenBillAmtGreater.DecimalPlaces = 0
        Me.TxtGiftWhenBillAmtGreater.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtGiftWhenBillAmtGreater.FocusBackColor = System.Drawing.Color.White
        Me.TxtGiftWhenBillAmtGreater.FocusForeColor = System.Drawing.Color.Black
        Me.TxtGiftWhenBillAmtGreater.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.TxtGiftWhenBillAmtGreater.ForeColor = System.Drawing.Color.Silver
        Me.TxtGiftWhenBillAmtGreater.InlineText = Nothing
        Me.TxtGiftWhenBillAmtGreater.IsNegativeAllowed = False
        Me.TxtGiftWhenBillAmtGreater.Location = New System.Drawing.Point(3, 83)
        Me.TxtGiftWhenBillAmtGreater.MaxLines = 0.0R
        Me.TxtGiftWhenBillAmtGreater.MaxValue = 0.0R
        Me.TxtGiftWhenBillAmtGreater.MinValue = 0.0R
        Me.TxtGiftWhenBillAmtGreater.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TxtGiftWhenBillAmtGreater.Name = "TxtGiftWhenBillAmtGreater"
        Me.TxtGiftWhenBillAmtGreater.ShowSearchButton = False
        Me.TxtGiftWhenBillAmtGreater.Size = New System.Drawing.Size(284, 25)
        Me.TxtGiftWhenBillAmtGreater.SuppressNavigation = False
        Me.TxtGiftWhenBillAmtGreater.TabIndex = 4
        Me.TxtGiftWhenBillAmtGreater.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        '
        'LabelDCS21
        '
        Me.LabelDCS21.AutoSize = True
        Me.LabelDCS21.DisableRightButtonSwap = False
        Me.LabelDCS21.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS21.Location = New System.Drawing.Point(3, 110)
        Me.LabelDCS21.Name = "LabelDCS21"
        Me.LabelDCS21.SecondaryText = Nothing
        Me.LabelDCS21.Size = New System.Drawing.Size(139, 15)
        Me.LabelDCS21.TabIndex = 5
        Me.LabelDCS21.Text = "Gift Voucher Amount"
        '
        'txtGiftVchAmt
        '
        Me.txtGiftVchAmt.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Quantity
        Me.txtGiftVchAmt.DecimalPlaces = 0
        Me.txtGiftVchAmt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGiftVchAmt.FocusBackColor = System.Drawing.Color.White
        Me.txtGiftVchAmt.FocusForeColor = System.Drawing.Color.Black
        Me.txtGiftVchAmt.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGiftVchAmt.ForeColor = System.Drawing.Color.Silver
        Me.txtGiftVchAmt.InlineText = Nothing
        Me.txtGiftVchAmt.IsNegativeAllowed = False
        Me.txtGiftVchAmt.Location = New System.Drawing.Point(3, 128)
        Me.txtGiftVchAmt.MaxLines = 0.0R
        Me.txtGiftVchAmt.MaxValue = 0.0R
        Me.txtGiftVchAmt.MinValue = 0.0R
        Me.txtGiftVchAmt.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGiftVchAmt.Name = "txtGiftVchAmt"
        Me.txtGiftVchAmt.ShowSearchButton = False
        Me.txtGiftVchAmt.Size = New System.Drawing.Size(139, 25)
        Me.txtGiftVchAmt.SuppressNavigation = False
        Me.txtGiftVchAmt.TabIndex = 6
        Me.txtGiftVchAmt.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        '
        'LabelDCS40
        '
        Me.LabelDCS40.AutoSize = True
        Me.TableLayoutPanelDCS8.SetColumnSpan(Me.LabelDCS40, 2)
        Me.LabelDCS40.DisableRightButtonSwap = False
        Me.LabelDCS40.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS40.Location = New System.Drawing.Point(3, 159)
        Me.LabelDCS40.Name = "LabelDCS40"
        Me.LabelDCS40.SecondaryText = Nothing
        Me.LabelDCS40.Size = New System.Drawing.Size(284, 17)
        Me.LabelDCS40.TabIndex = 9
        Me.LabelDCS40.Text = "Eligibility Bill Amount while Redeeming Voucher"
        '
        'TableLayoutPanelDCS11
        '
        Me.TableLayoutPanelDCS11.ColumnCount = 6
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.35616!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.71233!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.20548!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.435407!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.232877!))
        Me.TableLayoutPanelDCS11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.34131!))
        Me.TableLayoutPanelDCS11.Controls.Add(Me.LabelDCS59, 4, 0)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.txtGiftVoucherDiscountPer, 3, 1)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.LabelDCS54, 1, 0)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.LabelDCS55, 2, 0)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.LabelDCS56, 3, 0)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.LabelDCS53, 0, 0)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.cboGiftCate, 0, 1)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.txtGiftEligibilityBuyAmt, 1, 1)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.txtGiftVoucherDiscountAmt, 2, 1)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.btnGift, 5, 1)
        Me.TableLayoutPanelDCS11.Controls.Add(Me.cboOfferGroup, 4, 1)
        Me.TableLayoutPanelDCS11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS11.Location = New System.Drawing.Point(293, 59)
        Me.TableLayoutPanelDCS11.Name = "TableLayoutPanelDCS11"
        Me.TableLayoutPanelDCS11.RowCount = 2
        Me.TableLayoutPanelDCS8.SetRowSpan(Me.TableLayoutPanelDCS11, 2)
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 39.28571!))
        Me.TableLayoutPanelDCS11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.71429!))
        Me.TableLayoutPanelDCS11.Size = New System.Drawing.Size(641, 48)
        Me.TableLayoutPanelDCS11.TabIndex = 15
        '
        'LabelDCS59
        '
        Me.LabelDCS59.AutoSize = True
        Me.LabelDCS59.DisableRightButtonSwap = False
        Me.LabelDCS59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS59.Location = New System.Drawing.Point(519, 0)
        Me.LabelDCS59.Name = "LabelDCS59"
        Me.LabelDCS59.SecondaryText = Nothing
        Me.LabelDCS59.Size = New System.Drawing.Size(1, 18)
        Me.LabelDCS59.TabIndex = 56
        Me.LabelDCS59.Text = "Offer  Group"
        Me.LabelDCS59.Visible = False
        '
        'txtGiftVoucherDiscountPer
        '
        Me.txtGiftVoucherDiscountPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Quantity
        Me.txtGiftVoucherDiscountPer.DecimalPlaces = 0
        Me.txtGiftVoucherDiscountPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGiftVoucherDiscountPer.FocusBackColor = System.Drawing.Color.White
        Me.txtGiftVoucherDiscountPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtGiftVoucherDiscountPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGiftVoucherDiscountPer.ForeColor = System.Drawing.Color.Silver
        Me.txtGiftVoucherDiscountPer.InlineText = Nothing
        Me.txtGiftVoucherDiscountPer.IsNegativeAllowed = False
        Me.txtGiftVoucherDiscountPer.Location = New System.Drawing.Point(510, 21)
        Me.txtGiftVoucherDiscountPer.MaxLines = 0.0R
        Me.txtGiftVoucherDiscountPer.MaxValue = 0.0R
        Me.txtGiftVoucherDiscountPer.MinValue = 0.0R
        Me.txtGiftVoucherDiscountPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGiftVoucherDiscountPer.Name = "txtGiftVoucherDiscountPer"
        Me.txtGiftVoucherDiscountPer.ShowSearchButton = False
        Me.txtGiftVoucherDiscountPer.Size = New System.Drawing.Size(3, 25)
        Me.txtGiftVoucherDiscountPer.SuppressNavigation = False
        Me.txtGiftVoucherDiscountPer.TabIndex = 55
        Me.txtGiftVoucherDiscountPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Formatted
        Me.txtGiftVoucherDiscountPer.Visible = False
        '
        'LabelDCS54
        '
        Me.LabelDCS54.AutoSize = True
        Me.LabelDCS54.DisableRightButtonSwap = False
        Me.LabelDCS54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS54.Location = New System.Drawing.Point(182, 0)
        Me.LabelDCS54.Name = "LabelDCS54"
        Me.LabelDCS54.SecondaryText = Nothing
        Me.LabelDCS54.Size = New System.Drawing.Size(163, 18)
        Me.LabelDCS54.TabIndex = 50
        Me.LabelDCS54.Text = "Eligibility Buy Amt"
        Me.LabelDCS54.Visible = False
        '
        'LabelDCS55
        '
        Me.LabelDCS55.AutoSize = True
        Me.LabelDCS55.DisableRightButtonSwap = False
        Me.LabelDCS55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS55.Location = New System.Drawing.Point(351, 0)
        Me.LabelDCS55.Name = "LabelDCS55"
        Me.LabelDCS55.SecondaryText = Nothing
        Me.LabelDCS55.Size = New System.Drawing.Size(153, 18)
        Me.LabelDCS55.TabIndex = 52
        Me.LabelDCS55.Text = "Discount Amount"
        Me.LabelDCS55.Visible = False
        '
        'LabelDCS56
        '
        Me.LabelDCS56.AutoSize = True
        Me.LabelDCS56.DisableRightButtonSwap = False
        Me.LabelDCS56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS56.Location = New System.Drawing.Point(510, 0)
        Me.LabelDCS56.Name = "LabelDCS56"
        Me.LabelDCS56.SecondaryText = Nothing
        Me.LabelDCS56.Size = New System.Drawing.Size(3, 18)
        Me.LabelDCS56.TabIndex = 54
        Me.LabelDCS56.Text = "Discount Per"
        Me.LabelDCS56.Visible = False
        '
        'LabelDCS53
        '
        Me.LabelDCS53.AutoSize = True
        Me.LabelDCS53.DisableRightButtonSwap = False
        Me.LabelDCS53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS53.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS53.Name = "LabelDCS53"
        Me.LabelDCS53.SecondaryText = Nothing
        Me.LabelDCS53.Size = New System.Drawing.Size(173, 18)
        Me.LabelDCS53.TabIndex = 48
        Me.LabelDCS53.Text = "Category "
        Me.LabelDCS53.Visible = False
        '
        'cboGiftCate
        '
        Me.cboGiftCate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboGiftCate.FocusBackColor = System.Drawing.Color.White
        Me.cboGiftCate.FocusForeColor = System.Drawing.Color.Black
        Me.cboGiftCate.FormattingEnabled = True
        Me.cboGiftCate.Location = New System.Drawing.Point(3, 21)
        Me.cboGiftCate.Name = "cboGiftCate"
        Me.cboGiftCate.Size = New System.Drawing.Size(173, 25)
        Me.cboGiftCate.StrictItemSelect = False
        Me.cboGiftCate.SuppressNavigation = False
        Me.cboGiftCate.TabIndex = 49
        Me.cboGiftCate.Visible = False
    End Sub

End Class
