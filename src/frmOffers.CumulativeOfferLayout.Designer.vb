Partial Class frmOffers
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.31742!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.31743!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.31743!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.65039!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.8879023!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.192!))
        Me.TableLayoutPanelDCS7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.31743!))
        Me.TableLayoutPanelDCS7.Controls.Add(Me.btnAddCum, 6, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.LabelDCS47, 5, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.LabelDCS46, 4, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.LabelDCS45, 3, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.LabelDCS44, 2, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.LabelDCS39, 1, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.DGVItemWiseLaw, 0, 2)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.LabelDCS36, 0, 0)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtItem, 0, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtPrate, 1, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.TxtMrp, 2, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtsales, 3, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtsaleQty, 4, 1)
        Me.TableLayoutPanelDCS7.Controls.Add(Me.txtPointSales, 5, 1)
        Me.TableLayoutPanelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS7.Name = "TableLayoutPanelDCS7"
        Me.TableLayoutPanelDCS7.RowCount = 3
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanelDCS7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS7.Size = New System.Drawing.Size(903, 331)
        Me.TableLayoutPanelDCS7.TabIndex = 1
        '
        'btnAddCum
        '
        Me.btnAddCum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddCum.Image = Global.ZensaNo.My.Resources.Resources.add
        Me.btnAddCum.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddCum.Location = New System.Drawing.Point(775, 23)
        Me.btnAddCum.Name = "btnAddCum"
        Me.btnAddCum.Size = New System.Drawing.Size(125, 25)
        Me.btnAddCum.TabIndex = 31
        Me.btnAddCum.Text = "Add"
        Me.btnAddCum.UseVisualStyleBackColor = True
        '
        'LabelDCS47
        '
        Me.LabelDCS47.AutoSize = True
        Me.LabelDCS47.DisableRightButtonSwap = False
        Me.LabelDCS47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS47.Location = New System.Drawing.Point(530, 0)
        Me.LabelDCS47.Name = "LabelDCS47"
        Me.LabelDCS47.SecondaryText = Nothing
        Me.LabelDCS47.Size = New System.Drawing.Size(239, 20)
        Me.LabelDCS47.TabIndex = 29
        Me.LabelDCS47.Text = "Points Per SaleValue/Qty"
        '
        'LabelDCS46
        '
        Me.LabelDCS46.AutoSize = True
        Me.LabelDCS46.DisableRightButtonSwap = False
        Me.LabelDCS46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS46.Location = New System.Drawing.Point(522, 0)
        Me.LabelDCS46.Name = "LabelDCS46"
        Me.LabelDCS46.SecondaryText = Nothing
        Me.LabelDCS46.Size = New System.Drawing.Size(2, 20)
        Me.LabelDCS46.TabIndex = 27
        Me.LabelDCS46.Text = "Sales Qty"
        Me.LabelDCS46.Visible = False
        '
        'LabelDCS45
        '
        Me.LabelDCS45.AutoSize = True
        Me.LabelDCS45.DisableRightButtonSwap = False
        Me.LabelDCS45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS45.Location = New System.Drawing.Point(390, 0)
        Me.LabelDCS45.Name = "LabelDCS45"
        Me.LabelDCS45.SecondaryText = Nothing
        Me.LabelDCS45.Size = New System.Drawing.Size(126, 20)
        Me.LabelDCS45.TabIndex = 25
        Me.LabelDCS45.Text = "Sales Value"
        '
        'LabelDCS44
        '
        Me.LabelDCS44.AutoSize = True
        Me.LabelDCS44.DisableRightButtonSwap = False
        Me.LabelDCS44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS44.Location = New System.Drawing.Point(261, 0)
        Me.LabelDCS44.Name = "LabelDCS44"
        Me.LabelDCS44.SecondaryText = Nothing
        Me.LabelDCS44.Size = New System.Drawing.Size(123, 20)
        Me.LabelDCS44.TabIndex = 23
        Me.LabelDCS44.Text = "MRP"
        '
        'LabelDCS39
        '
        Me.LabelDCS39.AutoSize = True
        Me.LabelDCS39.DisableRightButtonSwap = False
        Me.LabelDCS39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS39.Location = New System.Drawing.Point(132, 0)
        Me.LabelDCS39.Name = "LabelDCS39"
        Me.LabelDCS39.SecondaryText = Nothing
        Me.LabelDCS39.Size = New System.Drawing.Size(123, 20)
        Me.LabelDCS39.TabIndex = 21
        Me.LabelDCS39.Text = "Prate"
        '
        'DGVItemWiseLaw
        '
        Me.DGVItemWiseLaw.AllowUserToOrderColumns = True
        Me.DGVItemWiseLaw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVItemWiseLaw.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemName, Me.Prate, Me.MRP, Me.OnSalesValue, Me.OnQty, Me.Points, Me.DeleteRow})
        Me.TableLayoutPanelDCS7.SetColumnSpan(Me.DGVItemWiseLaw, 7)
        Me.DGVItemWiseLaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVItemWiseLaw.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGVItemWiseLaw.Location = New System.Drawing.Point(3, 54)
        Me.DGVItemWiseLaw.Name = "DGVItemWiseLaw"
        Me.DGVItemWiseLaw.Size = New System.Drawing.Size(897, 274)
        Me.DGVItemWiseLaw.TabIndex = 1
        '
        'ItemName
        '
        Me.ItemName.HeaderText = "ItemName"
        Me.ItemName.Name = "ItemName"
        Me.ItemName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Prate
        '
        Me.Prate.HeaderText = "PRate"
        Me.Prate.Name = "Prate"
        '
        'MRP
        '
        Me.MRP.HeaderText = "MRP"
        Me.MRP.Name = "MRP"
        '
        'OnSalesValue
        '
        Me.OnSalesValue.HeaderText = "SalesValue"
        Me.OnSalesValue.Name = "OnSalesValue"
        '
        'OnQty
        '
        Me.OnQty.HeaderText = "Sale Qty"
        Me.OnQty.Name = "OnQty"
        '
        'Points
        '
        Me.Points.HeaderText = "Points Per SaleValue/Qty"
        Me.Points.Name = "Points"
        '
        'DeleteRow
        '
        Me.DeleteRow.HeaderText = "Delete"
        Me.DeleteRow.Name = "DeleteRow"
        '
        'LabelDCS36
        '
        Me.LabelDCS36.AutoSize = True
        Me.LabelDCS36.DisableRightButtonSwap = False
        Me.LabelDCS36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS36.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS36.Name = "LabelDCS36"
        Me.LabelDCS36.SecondaryText = Nothing
        Me.LabelDCS36.Size = New System.Drawing.Size(123, 20)
        Me.LabelDCS36.TabIndex = 19
        Me.LabelDCS36.Text = "Item Name [F3 Search]"
        '
        'txtItem
        '
        Me.txtItem.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtItem.DecimalPlaces = 0
        Me.txtItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItem.FocusBackColor = System.Drawing.Color.White
        Me.txtItem.FocusForeColor = System.Drawing.Color.Black
        Me.txtItem.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtItem.ForeColor = System.Drawing.Color.Silver
        Me.txtItem.InlineText = Nothing
        Me.txtItem.IsNegativeAllowed = False
        Me.txtItem.Location = New System.Drawing.Point(3, 23)
        Me.txtItem.MaxLines = 0R
        Me.txtItem.MaxValue = 0R
        Me.txtItem.MinValue = 0R
        Me.txtItem.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtItem.Name = "txtItem"
        Me.txtItem.ShowSearchButton = False
        Me.txtItem.Size = New System.Drawing.Size(123, 25)
        Me.txtItem.SuppressNavigation = False
        Me.txtItem.TabIndex = 20
        Me.txtItem.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'txtPrate
        '
        Me.txtPrate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtPrate.DecimalPlaces = 0
        Me.txtPrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrate.Enabled = False
        Me.txtPrate.FocusBackColor = System.Drawing.Color.White
        Me.txtPrate.FocusForeColor = System.Drawing.Color.Black
        Me.txtPrate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPrate.ForeColor = System.Drawing.Color.Silver
        Me.txtPrate.InlineText = Nothing
        Me.txtPrate.IsNegativeAllowed = False
        Me.txtPrate.Location = New System.Drawing.Point(132, 23)
        Me.txtPrate.MaxLines = 0R
        Me.txtPrate.MaxValue = 0R
        Me.txtPrate.MinValue = 0R
        Me.txtPrate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPrate.Name = "txtPrate"
        Me.txtPrate.ShowSearchButton = False
        Me.txtPrate.Size = New System.Drawing.Size(123, 25)
        Me.txtPrate.SuppressNavigation = False
        Me.txtPrate.TabIndex = 22
        Me.txtPrate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'TxtMrp
        '
        Me.TxtMrp.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.TxtMrp.DecimalPlaces = 0
        Me.TxtMrp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtMrp.Enabled = False
        Me.TxtMrp.FocusBackColor = System.Drawing.Color.White
        Me.TxtMrp.FocusForeColor = System.Drawing.Color.Black
        Me.TxtMrp.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.TxtMrp.ForeColor = System.Drawing.Color.Silver
        Me.TxtMrp.InlineText = Nothing
        Me.TxtMrp.IsNegativeAllowed = False
        Me.TxtMrp.Location = New System.Drawing.Point(261, 23)
        Me.TxtMrp.MaxLines = 0R
        Me.TxtMrp.MaxValue = 0R
        Me.TxtMrp.MinValue = 0R
        Me.TxtMrp.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TxtMrp.Name = "TxtMrp"
        Me.TxtMrp.ShowSearchButton = False
        Me.TxtMrp.Size = New System.Drawing.Size(123, 25)
        Me.TxtMrp.SuppressNavigation = False
        Me.TxtMrp.TabIndex = 24
        Me.TxtMrp.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'txtsales
        '
        Me.txtsales.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtsales.DecimalPlaces = 0
        Me.txtsales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsales.FocusBackColor = System.Drawing.Color.White
        Me.txtsales.FocusForeColor = System.Drawing.Color.Black
        Me.txtsales.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtsales.ForeColor = System.Drawing.Color.Silver
        Me.txtsales.InlineText = Nothing
        Me.txtsales.IsNegativeAllowed = False
        Me.txtsales.Location = New System.Drawing.Point(390, 23)
        Me.txtsales.MaxLines = 0R
        Me.txtsales.MaxValue = 0R
        Me.txtsales.MinValue = 0R
        Me.txtsales.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtsales.Name = "txtsales"
        Me.txtsales.ShowSearchButton = False
        Me.txtsales.Size = New System.Drawing.Size(126, 25)
        Me.txtsales.SuppressNavigation = False
        Me.txtsales.TabIndex = 26
        Me.txtsales.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'txtsaleQty
        '
        Me.txtsaleQty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtsaleQty.DecimalPlaces = 0
        Me.txtsaleQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsaleQty.FocusBackColor = System.Drawing.Color.White
        Me.txtsaleQty.FocusForeColor = System.Drawing.Color.Black
        Me.txtsaleQty.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtsaleQty.ForeColor = System.Drawing.Color.Silver
        Me.txtsaleQty.InlineText = Nothing
        Me.txtsaleQty.IsNegativeAllowed = False
        Me.txtsaleQty.Location = New System.Drawing.Point(522, 23)
        Me.txtsaleQty.MaxLines = 0R
        Me.txtsaleQty.MaxValue = 0R
        Me.txtsaleQty.MinValue = 0R
        Me.txtsaleQty.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtsaleQty.Name = "txtsaleQty"
        Me.txtsaleQty.ShowSearchButton = False
        Me.txtsaleQty.Size = New System.Drawing.Size(2, 25)
        Me.txtsaleQty.SuppressNavigation = False
        Me.txtsaleQty.TabIndex = 28
        Me.txtsaleQty.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        Me.txtsaleQty.Visible = False
        '
        'txtPointSales
        '
        Me.txtPointSales.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtPointSales.DecimalPlaces = 0
        Me.txtPointSales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPointSales.FocusBackColor = System.Drawing.Color.White
        Me.txtPointSales.FocusForeColor = System.Drawing.Color.Black
        Me.txtPointSales.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPointSales.ForeColor = System.Drawing.Color.Silver
        Me.txtPointSales.InlineText = Nothing
        Me.txtPointSales.IsNegativeAllowed = False
        Me.txtPointSales.Location = New System.Drawing.Point(530, 23)
        Me.txtPointSales.MaxLines = 0R
        Me.txtPointSales.MaxValue = 0R
        Me.txtPointSales.MinValue = 0R
        Me.txtPointSales.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPointSales.Name = "txtPointSales"
        Me.txtPointSales.ShowSearchButton = False
        Me.txtPointSales.Size = New System.Drawing.Size(239, 25)
        Me.txtPointSales.SuppressNavigation = False
        Me.txtPointSales.TabIndex = 30
        Me.txtPointSales.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'CategoryWise
        '
        Me.CategoryWise.Controls.Add(Me.TableLayoutPanel1)
        Me.CategoryWise.Location = New System.Drawing.Point(4, 26)
        Me.CategoryWise.Name = "CategoryWise"
        Me.CategoryWise.Padding = New System.Windows.Forms.Padding(3)
        Me.CategoryWise.Size = New System.Drawing.Size(909, 341)
        Me.CategoryWise.TabIndex = 1
        Me.CategoryWise.Text = "CategoryWise"
        Me.CategoryWise.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.00786!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.70808!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.132431!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 42.15162!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 174.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BtnAddCate, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPointsCate, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSaleQtyCate, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSalesValueCate, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DGVCategoryWiseLaw, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelDCS48, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelDCS49, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelDCS50, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelDCS51, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboCategory, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(903, 335)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'BtnAddCate
        '
        Me.BtnAddCate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnAddCate.Image = Global.ZensaNo.My.Resources.Resources.add
        Me.BtnAddCate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAddCate.Location = New System.Drawing.Point(731, 23)
        Me.BtnAddCate.Name = "BtnAddCate"
        Me.BtnAddCate.Size = New System.Drawing.Size(169, 25)
        Me.BtnAddCate.TabIndex = 48
        Me.BtnAddCate.Text = "Add"
        Me.BtnAddCate.UseVisualStyleBackColor = True
        '
        'txtPointsCate
        '
        Me.txtPointsCate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtPointsCate.DecimalPlaces = 0
        Me.txtPointsCate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPointsCate.FocusBackColor = System.Drawing.Color.White
        Me.txtPointsCate.FocusForeColor = System.Drawing.Color.Black
        Me.txtPointsCate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPointsCate.ForeColor = System.Drawing.Color.Silver
        Me.txtPointsCate.InlineText = Nothing
        Me.txtPointsCate.IsNegativeAllowed = False
        Me.txtPointsCate.Location = New System.Drawing.Point(424, 23)
        Me.txtPointsCate.MaxLines = 0R
        Me.txtPointsCate.MaxValue = 0R
        Me.txtPointsCate.MinValue = 0R
        Me.txtPointsCate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPointsCate.Name = "txtPointsCate"
        Me.txtPointsCate.ShowSearchButton = False
        Me.txtPointsCate.Size = New System.Drawing.Size(301, 25)
        Me.txtPointsCate.SuppressNavigation = False
        Me.txtPointsCate.TabIndex = 47
        Me.txtPointsCate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'txtSaleQtyCate
        '
        Me.txtSaleQtyCate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtSaleQtyCate.DecimalPlaces = 0
        Me.txtSaleQtyCate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSaleQtyCate.FocusBackColor = System.Drawing.Color.White
        Me.txtSaleQtyCate.FocusForeColor = System.Drawing.Color.Black
        Me.txtSaleQtyCate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSaleQtyCate.ForeColor = System.Drawing.Color.Silver
        Me.txtSaleQtyCate.InlineText = Nothing
        Me.txtSaleQtyCate.IsNegativeAllowed = False
        Me.txtSaleQtyCate.Location = New System.Drawing.Point(416, 23)
        Me.txtSaleQtyCate.MaxLines = 0R
        Me.txtSaleQtyCate.MaxValue = 0R
        Me.txtSaleQtyCate.MinValue = 0R
        Me.txtSaleQtyCate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSaleQtyCate.Name = "txtSaleQtyCate"
        Me.txtSaleQtyCate.ShowSearchButton = False
        Me.txtSaleQtyCate.Size = New System.Drawing.Size(2, 25)
        Me.txtSaleQtyCate.SuppressNavigation = False
        Me.txtSaleQtyCate.TabIndex = 45
        Me.txtSaleQtyCate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        Me.txtSaleQtyCate.Visible = False
        '
        'txtSalesValueCate
        '
        Me.txtSalesValueCate.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtSalesValueCate.DecimalPlaces = 0
        Me.txtSalesValueCate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSalesValueCate.FocusBackColor = System.Drawing.Color.White
        Me.txtSalesValueCate.FocusForeColor = System.Drawing.Color.Black
        Me.txtSalesValueCate.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSalesValueCate.ForeColor = System.Drawing.Color.Silver
        Me.txtSalesValueCate.InlineText = Nothing
        Me.txtSalesValueCate.IsNegativeAllowed = False
        Me.txtSalesValueCate.Location = New System.Drawing.Point(185, 23)
        Me.txtSalesValueCate.MaxLines = 0R
        Me.txtSalesValueCate.MaxValue = 0R
        Me.txtSalesValueCate.MinValue = 0R
        Me.txtSalesValueCate.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSalesValueCate.Name = "txtSalesValueCate"
        Me.txtSalesValueCate.ShowSearchButton = False
        Me.txtSalesValueCate.Size = New System.Drawing.Size(225, 25)
        Me.txtSalesValueCate.SuppressNavigation = False
        Me.txtSalesValueCate.TabIndex = 43
        Me.txtSalesValueCate.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'DGVCategoryWiseLaw
        '
        Me.DGVCategoryWiseLaw.AllowUserToOrderColumns = True
        Me.DGVCategoryWiseLaw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVCategoryWiseLaw.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CateName, Me.CateSaleValue, Me.CateQty, Me.CatePoint, Me.DeleteCate})
        Me.TableLayoutPanel1.SetColumnSpan(Me.DGVCategoryWiseLaw, 4)
        Me.DGVCategoryWiseLaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVCategoryWiseLaw.Location = New System.Drawing.Point(3, 54)
        Me.DGVCategoryWiseLaw.Name = "DGVCategoryWiseLaw"
        Me.DGVCategoryWiseLaw.Size = New System.Drawing.Size(722, 278)
        Me.DGVCategoryWiseLaw.TabIndex = 2
        '
        'CateName
        '
        Me.CateName.HeaderText = "CategoryName"
        Me.CateName.Name = "CateName"
        Me.CateName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CateName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CateSaleValue
        '
        Me.CateSaleValue.HeaderText = "SalesValue"
        Me.CateSaleValue.Name = "CateSaleValue"
        '
        'CateQty
        '
        Me.CateQty.HeaderText = "Sale Qty"
        Me.CateQty.Name = "CateQty"
        '
        'CatePoint
        '
        Me.CatePoint.HeaderText = "Points Per SaleValue/Qty"
        Me.CatePoint.Name = "CatePoint"
        '
        'DeleteCate
        '
        Me.DeleteCate.HeaderText = "Delete"
        Me.DeleteCate.Name = "DeleteCate"
        '
        'LabelDCS48
        '
        Me.LabelDCS48.AutoSize = True
        Me.LabelDCS48.DisableRightButtonSwap = False
        Me.LabelDCS48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS48.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS48.Name = "LabelDCS48"
        Me.LabelDCS48.SecondaryText = Nothing
        Me.LabelDCS48.Size = New System.Drawing.Size(176, 20)
        Me.LabelDCS48.TabIndex = 40
        Me.LabelDCS48.Text = "Category "
        '
        'LabelDCS49
        '
        Me.LabelDCS49.AutoSize = True
        Me.LabelDCS49.DisableRightButtonSwap = False
        Me.LabelDCS49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS49.Location = New System.Drawing.Point(185, 0)
        Me.LabelDCS49.Name = "LabelDCS49"
        Me.LabelDCS49.SecondaryText = Nothing
        Me.LabelDCS49.Size = New System.Drawing.Size(225, 20)
        Me.LabelDCS49.TabIndex = 42
        Me.LabelDCS49.Text = "Sales Value"
        '
        'LabelDCS50
        '
        Me.LabelDCS50.AutoSize = True
        Me.LabelDCS50.DisableRightButtonSwap = False
        Me.LabelDCS50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS50.Location = New System.Drawing.Point(416, 0)
        Me.LabelDCS50.Name = "LabelDCS50"
        Me.LabelDCS50.SecondaryText = Nothing
        Me.LabelDCS50.Size = New System.Drawing.Size(2, 20)
        Me.LabelDCS50.TabIndex = 44
        Me.LabelDCS50.Text = "Sale Qty"
        Me.LabelDCS50.Visible = False
        '
        'LabelDCS51
        '
        Me.LabelDCS51.AutoSize = True
        Me.LabelDCS51.DisableRightButtonSwap = False
        Me.LabelDCS51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS51.Location = New System.Drawing.Point(424, 0)
        Me.LabelDCS51.Name = "LabelDCS51"
        Me.LabelDCS51.SecondaryText = Nothing
        Me.LabelDCS51.Size = New System.Drawing.Size(301, 20)
        Me.LabelDCS51.TabIndex = 46
        Me.LabelDCS51.Text = "Point Per Sales/Qty"
        '
        'cboCategory
        '
        Me.cboCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCategory.FocusBackColor = System.Drawing.Color.White
        Me.cboCategory.FocusForeColor = System.Drawing.Color.Black
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(3, 23)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(176, 25)
        Me.cboCategory.StrictItemSelect = False
        Me.cboCategory.SuppressNavigation = False
        Me.cboCategory.TabIndex = 41
        '
        'TableLayoutPanelDCS9
        '
        Me.TableLayoutPanelDCS9.ColumnCount = 3
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanelDCS9.Controls.Add(Me.RbtnCategory, 1, 0)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.RbtnItemCate, 2, 0)
        Me.TableLayoutPanelDCS9.Controls.Add(Me.RbtnSalesValue, 0, 0)
        Me.TableLayoutPanelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS9.Name = "TableLayoutPanelDCS9"
        Me.TableLayoutPanelDCS9.RowCount = 1
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanelDCS9.Size = New System.Drawing.Size(303, 119)
        Me.TableLayoutPanelDCS9.TabIndex = 5
        '
        'RbtnCategory
        '
        Me.RbtnCategory.AutoSize = True
        Me.RbtnCategory.Location = New System.Drawing.Point(118, 3)
        Me.RbtnCategory.Name = "RbtnCategory"
        Me.RbtnCategory.Size = New System.Drawing.Size(109, 21)
        Me.RbtnCategory.TabIndex = 2
        Me.RbtnCategory.TabStop = True
        Me.RbtnCategory.Text = "Category Wise"
        Me.RbtnCategory.UseVisualStyleBackColor = True
        '
        'RbtnItemCate
        '
        Me.RbtnItemCate.AutoSize = True
        Me.RbtnItemCate.Location = New System.Drawing.Point(233, 3)
        Me.RbtnItemCate.Name = "RbtnItemCate"
        Me.RbtnItemCate.Size = New System.Drawing.Size(51, 21)
        Me.RbtnItemCate.TabIndex = 1
        Me.RbtnItemCate.TabStop = True
        Me.RbtnItemCate.Text = "Item"
        Me.RbtnItemCate.UseVisualStyleBackColor = True
        '
        'RbtnSalesValue
        '
        Me.RbtnSalesValue.AutoSize = True
        Me.RbtnSalesValue.Location = New System.Drawing.Point(3, 3)
        Me.RbtnSalesValue.Name = "RbtnSalesValue"
        Me.RbtnSalesValue.Size = New System.Drawing.Size(109, 21)
        Me.RbtnSalesValue.TabIndex = 0
        Me.RbtnSalesValue.TabStop = True
        Me.RbtnSalesValue.Text = "Sales Value Wise"
        Me.RbtnSalesValue.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS10
        '
        Me.TableLayoutPanelDCS10.ColumnCount = 4
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS10.Controls.Add(Me.txtPointsValue, 1, 2)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS65, 0, 2)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS12, 0, 0)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS13, 1, 0)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS14, 2, 0)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.txttargetpoint, 0, 1)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.txtDiscount, 2, 1)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.cboreachingTarget, 1, 1)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.LabelDCS62, 3, 0)
        Me.TableLayoutPanelDCS10.Controls.Add(Me.txtDiscountPer, 3, 1)
        Me.TableLayoutPanelDCS10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS10.Location = New System.Drawing.Point(312, 3)
        Me.TableLayoutPanelDCS10.Name = "TableLayoutPanelDCS10"
        Me.TableLayoutPanelDCS10.RowCount = 3
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS10.Size = New System.Drawing.Size(622, 119)
        Me.TableLayoutPanelDCS10.TabIndex = 6
        '
        'LabelDCS12
        '
        Me.LabelDCS12.AutoSize = True
        Me.LabelDCS12.DisableRightButtonSwap = False
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS12.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS12.Name = "LabelDCS12"
        Me.LabelDCS12.SecondaryText = Nothing
        Me.LabelDCS12.Size = New System.Drawing.Size(149, 39)
        Me.LabelDCS12.TabIndex = 12
        Me.LabelDCS12.Text = "Target Points Slab To Get Discount"
        '
        'LabelDCS13
        '
        Me.LabelDCS13.AutoSize = True
        Me.LabelDCS13.DisableRightButtonSwap = False
        Me.LabelDCS13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS13.Location = New System.Drawing.Point(158, 0)
        Me.LabelDCS13.Name = "LabelDCS13"
        Me.LabelDCS13.SecondaryText = Nothing
        Me.LabelDCS13.Size = New System.Drawing.Size(149, 39)
        Me.LabelDCS13.TabIndex = 14
        Me.LabelDCS13.Text = "What to do after reaching Target"
        '
        'LabelDCS14
        '
        Me.LabelDCS14.AutoSize = True
        Me.LabelDCS14.DisableRightButtonSwap = False
        Me.LabelDCS14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS14.Location = New System.Drawing.Point(313, 0)
        Me.LabelDCS14.Name = "LabelDCS14"
        Me.LabelDCS14.SecondaryText = Nothing
        Me.LabelDCS14.Size = New System.Drawing.Size(149, 39)
        Me.LabelDCS14.TabIndex = 16
        Me.LabelDCS14.Text = "Discount Amount "
        '
        'txttargetpoint
        '
        Me.txttargetpoint.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric_Only
        Me.txttargetpoint.DecimalPlaces = 2
        Me.txttargetpoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttargetpoint.FocusBackColor = System.Drawing.Color.White
        Me.txttargetpoint.FocusForeColor = System.Drawing.Color.Black
        Me.txttargetpoint.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txttargetpoint.ForeColor = System.Drawing.Color.Silver
        Me.txttargetpoint.InlineText = "Total Point to get Discount"
        Me.txttargetpoint.IsNegativeAllowed = False
        Me.txttargetpoint.Location = New System.Drawing.Point(3, 42)
        Me.txttargetpoint.MaxLines = 0R
        Me.txttargetpoint.MaxValue = 0R
        Me.txttargetpoint.MinValue = 0R
        Me.txttargetpoint.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txttargetpoint.Name = "txttargetpoint"
        Me.txttargetpoint.ShowSearchButton = False
        Me.txttargetpoint.Size = New System.Drawing.Size(149, 25)
        Me.txttargetpoint.SuppressNavigation = False
        Me.txttargetpoint.TabIndex = 13
        Me.txttargetpoint.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'txtDiscount
        '
        Me.txtDiscount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric_Only
        Me.txtDiscount.DecimalPlaces = 2
        Me.txtDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscount.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscount.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscount.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscount.InlineText = "Discount Amount"
        Me.txtDiscount.IsNegativeAllowed = False
        Me.txtDiscount.Location = New System.Drawing.Point(313, 42)
        Me.txtDiscount.MaxLines = 0R
        Me.txtDiscount.MaxValue = 0R
        Me.txtDiscount.MinValue = 0R
        Me.txtDiscount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.ShowSearchButton = False
        Me.txtDiscount.Size = New System.Drawing.Size(149, 25)
        Me.txtDiscount.SuppressNavigation = False
        Me.txtDiscount.TabIndex = 17
        Me.txtDiscount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'cboreachingTarget
        '
        Me.cboreachingTarget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboreachingTarget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboreachingTarget.FocusBackColor = System.Drawing.Color.White
        Me.cboreachingTarget.FocusForeColor = System.Drawing.Color.Black
        Me.cboreachingTarget.FormattingEnabled = True
        Me.cboreachingTarget.Items.AddRange(New Object() {"Give An Alert", "Give a Discount Amount and Settle"})
        Me.cboreachingTarget.Location = New System.Drawing.Point(158, 42)
        Me.cboreachingTarget.Name = "cboreachingTarget"
        Me.cboreachingTarget.Size = New System.Drawing.Size(149, 25)
        Me.cboreachingTarget.StrictItemSelect = False
        Me.cboreachingTarget.SuppressNavigation = False
        Me.cboreachingTarget.TabIndex = 15
        '
        'LabelDCS62
        '
        Me.LabelDCS62.AutoSize = True
        Me.LabelDCS62.DisableRightButtonSwap = False
        Me.LabelDCS62.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS62.Location = New System.Drawing.Point(468, 0)
        Me.LabelDCS62.Name = "LabelDCS62"
        Me.LabelDCS62.SecondaryText = Nothing
        Me.LabelDCS62.Size = New System.Drawing.Size(151, 39)
        Me.LabelDCS62.TabIndex = 19
        Me.LabelDCS62.Text = "Discount %"
        '
        'txtDiscountPer
        '
        Me.txtDiscountPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtDiscountPer.DecimalPlaces = 2
        Me.txtDiscountPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscountPer.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscountPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscountPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscountPer.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscountPer.InlineText = Nothing
        Me.txtDiscountPer.IsNegativeAllowed = False
        Me.txtDiscountPer.Location = New System.Drawing.Point(468, 42)
        Me.txtDiscountPer.MaxLines = 0R
        Me.txtDiscountPer.MaxValue = 0R
        Me.txtDiscountPer.MinValue = 0R
        Me.txtDiscountPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDiscountPer.Name = "txtDiscountPer"
        Me.txtDiscountPer.ShowSearchButton = False
        Me.txtDiscountPer.Size = New System.Drawing.Size(151, 25)
        Me.txtDiscountPer.SuppressNavigation = False
        Me.txtDiscountPer.TabIndex = 20
        Me.txtDiscountPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'SingleBill
        '
        Me.SingleBill.Controls.Add(Me.tlpSearch)
        Me.SingleBill.Location = New System.Drawing.Point(4, 26)
        Me.SingleBill.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SingleBill.Name = "SingleBill"
        Me.SingleBill.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SingleBill.Size = New System.Drawing.Size(943, 472)
        Me.SingleBill.TabIndex = 1
        Me.SingleBill.Text = "Single Bill Offers"
        Me.SingleBill.UseVisualStyleBackColor = True
        '
        'tlpSearch
        '
        Me.tlpSearch.ColumnCount = 6
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.26436!))
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.05912!))
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.67652!))
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.tlpSearch.Controls.Add(Me.chkCategory, 5, 1)
        Me.tlpSearch.Controls.Add(Me.txtMaxRedeemablePoints, 4, 1)
        Me.tlpSearch.Controls.Add(Me.LabelDCS64, 4, 0)
        Me.tlpSearch.Controls.Add(Me.txtWhenBillAmtGreaterThan, 3, 1)
        Me.tlpSearch.Controls.Add(Me.txtofferitem, 2, 1)
        Me.tlpSearch.Controls.Add(Me.txtSellingitem, 0, 1)
        Me.tlpSearch.Controls.Add(Me.TableLayoutPanelDCS5, 0, 4)
        Me.tlpSearch.Controls.Add(Me.dvgData, 0, 5)
        Me.tlpSearch.Controls.Add(Me.cboTypeofoffer, 1, 1)
        Me.tlpSearch.Controls.Add(Me.lblitemoffer, 2, 2)
        Me.tlpSearch.Controls.Add(Me.LabelDCS4, 0, 0)
        Me.tlpSearch.Controls.Add(Me.LabelDCS7, 1, 0)
        Me.tlpSearch.Controls.Add(Me.LabelDCS15, 2, 0)
        Me.tlpSearch.Controls.Add(Me.lblDcsitemOffered, 0, 2)
        Me.tlpSearch.Controls.Add(Me.Batch, 3, 0)
        Me.tlpSearch.Controls.Add(Me.LabelDCS63, 5, 0)
        Me.tlpSearch.Controls.Add(Me.TableLayoutPanelDCS3, 0, 3)
        Me.tlpSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSearch.Location = New System.Drawing.Point(3, 4)
        Me.tlpSearch.Name = "tlpSearch"
        Me.tlpSearch.RowCount = 6
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSearch.Size = New System.Drawing.Size(937, 464)
        Me.tlpSearch.TabIndex = 1
        '
        'chkCategory
        '
        Me.chkCategory.CheckOnClick = True
        Me.chkCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCategory.FocusBackColor = System.Drawing.Color.White
        Me.chkCategory.FocusForeColor = System.Drawing.Color.Black
        Me.chkCategory.FormattingEnabled = True
        Me.chkCategory.Location = New System.Drawing.Point(793, 23)
        Me.chkCategory.Name = "chkCategory"
        Me.tlpSearch.SetRowSpan(Me.chkCategory, 3)
        Me.chkCategory.Size = New System.Drawing.Size(141, 76)
        Me.chkCategory.StrictItemSelect = False
        Me.chkCategory.TabIndex = 51
        '
        'txtMaxRedeemablePoints
        '
        Me.txtMaxRedeemablePoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMaxRedeemablePoints.Location = New System.Drawing.Point(702, 23)
        Me.txtMaxRedeemablePoints.Name = "txtMaxRedeemablePoints"
        Me.txtMaxRedeemablePoints.Size = New System.Drawing.Size(85, 25)
        Me.txtMaxRedeemablePoints.TabIndex = 50
        '
        'LabelDCS64
        '
        Me.LabelDCS64.AutoSize = True
        Me.LabelDCS64.DisableRightButtonSwap = False
        Me.LabelDCS64.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS64.Location = New System.Drawing.Point(702, 0)
        Me.LabelDCS64.Name = "LabelDCS64"
        Me.LabelDCS64.SecondaryText = Nothing
        Me.LabelDCS64.Size = New System.Drawing.Size(85, 20)
        Me.LabelDCS64.TabIndex = 49
        Me.LabelDCS64.Text = "Maximum Points That Can Be Redeemed"
        '
        'txtWhenBillAmtGreaterThan
        '
        Me.txtWhenBillAmtGreaterThan.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Words_Only
        Me.txtWhenBillAmtGreaterThan.DecimalPlaces = 0
        Me.txtWhenBillAmtGreaterThan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWhenBillAmtGreaterThan.FocusBackColor = System.Drawing.Color.White
        Me.txtWhenBillAmtGreaterThan.FocusForeColor = System.Drawing.Color.Black
        Me.txtWhenBillAmtGreaterThan.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtWhenBillAmtGreaterThan.ForeColor = System.Drawing.Color.Silver
        Me.txtWhenBillAmtGreaterThan.InlineText = "Specify the Eligibility Bill amount if Applicable"
        Me.txtWhenBillAmtGreaterThan.IsNegativeAllowed = False
        Me.txtWhenBillAmtGreaterThan.Location = New System.Drawing.Point(596, 23)
        Me.txtWhenBillAmtGreaterThan.MaxLines = 0R
        Me.txtWhenBillAmtGreaterThan.MaxValue = 0R
        Me.txtWhenBillAmtGreaterThan.MinValue = 0R
        Me.txtWhenBillAmtGreaterThan.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtWhenBillAmtGreaterThan.Name = "txtWhenBillAmtGreaterThan"
        Me.txtWhenBillAmtGreaterThan.ShowSearchButton = False
        Me.txtWhenBillAmtGreaterThan.Size = New System.Drawing.Size(100, 25)
        Me.txtWhenBillAmtGreaterThan.SuppressNavigation = False
        Me.txtWhenBillAmtGreaterThan.TabIndex = 25
        Me.txtWhenBillAmtGreaterThan.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Default
        '
        'txtofferitem
        '
        Me.txtofferitem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtofferitem.Location = New System.Drawing.Point(427, 23)
        Me.txtofferitem.Name = "txtofferitem"
        Me.txtofferitem.Size = New System.Drawing.Size(163, 25)
        Me.txtofferitem.TabIndex = 23
        '
        'txtSellingitem
        '
        Me.txtSellingitem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSellingitem.Location = New System.Drawing.Point(3, 23)
        Me.txtSellingitem.Name = "txtSellingitem"
        Me.txtSellingitem.Size = New System.Drawing.Size(188, 25)
        Me.txtSellingitem.TabIndex = 19
        '
        'TableLayoutPanelDCS5
        '
        Me.TableLayoutPanelDCS5.ColumnCount = 6
        Me.tlpSearch.SetColumnSpan(Me.TableLayoutPanelDCS5, 6)
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS5, 0, 0)

    End Sub
End Class
