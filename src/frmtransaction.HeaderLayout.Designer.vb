Partial Class frmtransaction
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtransaction))
        Me.txtItemDiscPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemDiscPer.FocusBackColor = System.Drawing.Color.White
        Me.txtItemDiscPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtItemDiscPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtItemDiscPer.ForeColor = System.Drawing.Color.Silver
        Me.txtItemDiscPer.InlineText = "Discount %"
        Me.txtItemDiscPer.IsNegativeAllowed = False
        Me.txtItemDiscPer.Location = New System.Drawing.Point(3, cCGST)
        Me.txtItemDiscPer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtItemDiscPer.MaxLength = 15
        Me.txtItemDiscPer.MaxLines = 0R
        Me.txtItemDiscPer.MaxValue = 100R
        Me.txtItemDiscPer.MinValue = 0R
        Me.txtItemDiscPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtItemDiscPer.Name = "txtItemDiscPer"
        Me.txtItemDiscPer.ShowSearchButton = False
        Me.txtItemDiscPer.Size = New System.Drawing.Size(80, cRateinclusive)
        Me.txtItemDiscPer.SuppressNavigation = False
        Me.txtItemDiscPer.TabIndex = 30
        Me.txtItemDiscPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtItemDiscPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TwoDecimals
        '
        'tlpItemDiscAmt
        '
        Me.tlpItemDiscAmt.ColumnCount = 1
        Me.tlpItemDiscAmt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemDiscAmt.Controls.Add(Me.lblItemDiscAmount, 0, 0)
        Me.tlpItemDiscAmt.Controls.Add(Me.txtItemDiscAmount, 0, 1)
        Me.tlpItemDiscAmt.Location = New System.Drawing.Point(774, 0)
        Me.tlpItemDiscAmt.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpItemDiscAmt.Name = "tlpItemDiscAmt"
        Me.tlpItemDiscAmt.RowCount = 2
        Me.tlpItemDiscAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpItemDiscAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpItemDiscAmt.Size = New System.Drawing.Size(68, 50)
        Me.tlpItemDiscAmt.TabIndex = 6
        '
        'lblItemDiscAmount
        '
        Me.lblItemDiscAmount.AutoSize = True
        Me.lblItemDiscAmount.DisableRightButtonSwap = False
        Me.lblItemDiscAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemDiscAmount.Location = New System.Drawing.Point(3, 0)
        Me.lblItemDiscAmount.Name = "lblItemDiscAmount"
        Me.lblItemDiscAmount.SecondaryText = Nothing
        Me.lblItemDiscAmount.Size = New System.Drawing.Size(62, cIGST)
        Me.lblItemDiscAmount.TabIndex = 77
        Me.lblItemDiscAmount.Text = "Discount Amount"
        '
        'txtItemDiscAmount
        '
        Me.txtItemDiscAmount.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtItemDiscAmount.DecimalPlaces = 4
        Me.txtItemDiscAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemDiscAmount.FocusBackColor = System.Drawing.Color.White
        Me.txtItemDiscAmount.FocusForeColor = System.Drawing.Color.Black
        Me.txtItemDiscAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtItemDiscAmount.ForeColor = System.Drawing.Color.Silver
        Me.txtItemDiscAmount.InlineText = "Item Discount Amount"
        Me.txtItemDiscAmount.IsNegativeAllowed = False
        Me.txtItemDiscAmount.Location = New System.Drawing.Point(3, cCGST)
        Me.txtItemDiscAmount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtItemDiscAmount.MaxLength = 15
        Me.txtItemDiscAmount.MaxLines = 0R
        Me.txtItemDiscAmount.MaxValue = 0R
        Me.txtItemDiscAmount.MinValue = 0R
        Me.txtItemDiscAmount.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtItemDiscAmount.Name = "txtItemDiscAmount"
        Me.txtItemDiscAmount.ShowSearchButton = False
        Me.txtItemDiscAmount.Size = New System.Drawing.Size(62, cRateinclusive)
        Me.txtItemDiscAmount.SuppressNavigation = False
        Me.txtItemDiscAmount.TabIndex = 32
        Me.txtItemDiscAmount.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TwoDecimals
        '
        'tlpNetAmt
        '
        Me.tlpNetAmt.ColumnCount = 1
        Me.tlpNetAmt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpNetAmt.Controls.Add(Me.LabelDCS8, 0, 0)
        Me.tlpNetAmt.Controls.Add(Me.txtNetAmount, 0, 1)
        Me.tlpNetAmt.Location = New System.Drawing.Point(842, 0)
        Me.tlpNetAmt.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpNetAmt.Name = "tlpNetAmt"
        Me.tlpNetAmt.RowCount = 2
        Me.tlpNetAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpNetAmt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpNetAmt.Size = New System.Drawing.Size(98, 50)
        Me.tlpNetAmt.TabIndex = 7
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS8.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(92, cIGST)
        Me.LabelDCS8.TabIndex = 69
        Me.LabelDCS8.Text = "Net Amount"
        Me.LabelDCS8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtNetAmount
        '
        Me.txtNetAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetAmount.DisableRightButtonSwap = False
        Me.txtNetAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNetAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtNetAmount.Location = New System.Drawing.Point(3, cNetAmount)
        Me.txtNetAmount.Margin = New System.Windows.Forms.Padding(3)
        Me.txtNetAmount.Name = "txtNetAmount"
        Me.txtNetAmount.SecondaryText = Nothing
        Me.txtNetAmount.Size = New System.Drawing.Size(92, cItemID)
        Me.txtNetAmount.TabIndex = 30
        Me.txtNetAmount.Text = "NetAmount"
        '
        'tlpBtnFill
        '
        Me.tlpBtnFill.ColumnCount = 1
        Me.tlpBtnFill.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBtnFill.Controls.Add(Me.btnFill, 0, 0)
        Me.tlpBtnFill.Location = New System.Drawing.Point(0, 50)
        Me.tlpBtnFill.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpBtnFill.Name = "tlpBtnFill"
        Me.tlpBtnFill.RowCount = 2
        Me.tlpBtnFill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBtnFill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBtnFill.Size = New System.Drawing.Size(83, 50)
        Me.tlpBtnFill.TabIndex = 8
        '
        'btnFill
        '
        Me.btnFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFill.FlatAppearance.BorderSize = 0
        Me.btnFill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFill.Image = My.Resources.Resources.addition
        Me.btnFill.Location = New System.Drawing.Point(3, 2)
        Me.btnFill.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnFill.Name = "btnFill"
        Me.tlpBtnFill.SetRowSpan(Me.btnFill, 2)
        Me.btnFill.Size = New System.Drawing.Size(77, 46)
        Me.btnFill.TabIndex = 34
        Me.btnFill.UseVisualStyleBackColor = True
        '
        'flpItem2
        '
        Me.flpItem2.BackColor = System.Drawing.Color.Transparent
        Me.flpItem2.Controls.Add(Me.tlpItemName)
        Me.flpItem2.Controls.Add(Me.tlpTaxPer)
        Me.flpItem2.Controls.Add(Me.tlpSerialNo)
        Me.flpItem2.Controls.Add(Me.tlpTaxInclusive)
        Me.flpItem2.Location = New System.Drawing.Point(86, 53)
        Me.flpItem2.Name = "flpItem2"
        Me.flpItem2.Size = New System.Drawing.Size(915, cAgentCommPer)
        Me.flpItem2.TabIndex = 16
        '
        'tlpItemName
        '
        Me.tlpItemName.ColumnCount = 1
        Me.tlpItemName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpItemName.Controls.Add(Me.txtItemName, 0, 0)
        Me.tlpItemName.Location = New System.Drawing.Point(0, 0)
        Me.tlpItemName.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpItemName.Name = "tlpItemName"
        Me.tlpItemName.RowCount = 1
        Me.tlpItemName.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpItemName.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpItemName.Size = New System.Drawing.Size(545, cFloodCessPer)
        Me.tlpItemName.TabIndex = 9
        '
        'txtItemName
        '
        Me.txtItemName.AutoSize = True
        Me.txtItemName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemName.DisableRightButtonSwap = False
        Me.txtItemName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtItemName.Location = New System.Drawing.Point(3, 3)
        Me.txtItemName.Margin = New System.Windows.Forms.Padding(3)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.SecondaryText = Nothing
        Me.txtItemName.Size = New System.Drawing.Size(539, cRateinclusive)
        Me.txtItemName.TabIndex = 20
        Me.txtItemName.Text = "000"
        '
        'tlpTaxPer
        '
        Me.tlpTaxPer.ColumnCount = 1
        Me.tlpTaxPer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxPer.Controls.Add(Me.txtTaxPer, 0, 0)
        Me.tlpTaxPer.Location = New System.Drawing.Point(545, 0)
        Me.tlpTaxPer.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpTaxPer.Name = "tlpTaxPer"
        Me.tlpTaxPer.RowCount = 1
        Me.tlpTaxPer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpTaxPer.Size = New System.Drawing.Size(68, cFloodCessPer)
        Me.tlpTaxPer.TabIndex = 13
        '
        'txtTaxPer
        '
        Me.txtTaxPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtTaxPer.DecimalPlaces = 0
        Me.txtTaxPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTaxPer.FocusBackColor = System.Drawing.Color.White
        Me.txtTaxPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtTaxPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtTaxPer.ForeColor = System.Drawing.Color.Silver
        Me.txtTaxPer.InlineText = "Tax Per"
        Me.txtTaxPer.IsNegativeAllowed = False
        Me.txtTaxPer.Location = New System.Drawing.Point(3, 2)
        Me.txtTaxPer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTaxPer.MaxLines = 0R
        Me.txtTaxPer.MaxValue = 0R
        Me.txtTaxPer.MinValue = 0R
        Me.txtTaxPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtTaxPer.Name = "txtTaxPer"
        Me.txtTaxPer.ShowSearchButton = False
        Me.txtTaxPer.Size = New System.Drawing.Size(62, cRateinclusive)
        Me.txtTaxPer.SuppressNavigation = False
        Me.txtTaxPer.TabIndex = 31
        Me.txtTaxPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TwoDecimals
        '
        'tlpSerialNo
        '
        Me.tlpSerialNo.ColumnCount = 1
        Me.tlpSerialNo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSerialNo.Controls.Add(Me.txtSerialNo, 0, 0)
        Me.tlpSerialNo.Location = New System.Drawing.Point(613, 0)
        Me.tlpSerialNo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpSerialNo.Name = "tlpSerialNo"
        Me.tlpSerialNo.RowCount = 1
        Me.tlpSerialNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpSerialNo.Size = New System.Drawing.Size(68, cFloodCessPer)
        Me.tlpSerialNo.TabIndex = 14
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Integer
        Me.txtSerialNo.DecimalPlaces = 3
        Me.txtSerialNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSerialNo.FocusBackColor = System.Drawing.Color.White
        Me.txtSerialNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtSerialNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSerialNo.ForeColor = System.Drawing.Color.Silver
        Me.txtSerialNo.InlineText = "Serial Number"
        Me.txtSerialNo.IsNegativeAllowed = False
        Me.txtSerialNo.Location = New System.Drawing.Point(3, 2)
        Me.txtSerialNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSerialNo.MaxLines = 0R
        Me.txtSerialNo.MaxValue = 0R
        Me.txtSerialNo.MinValue = 0R
        Me.txtSerialNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.ShowSearchButton = False
        Me.txtSerialNo.Size = New System.Drawing.Size(62, cRateinclusive)
        Me.txtSerialNo.SuppressNavigation = False
        Me.txtSerialNo.TabIndex = 33
        Me.txtSerialNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TwoDecimals
        '
        'tlpTaxInclusive
        '
        Me.tlpTaxInclusive.ColumnCount = 1
        Me.tlpTaxInclusive.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxInclusive.Controls.Add(Me.cboTaxInclusive, 0, 0)
        Me.tlpTaxInclusive.Location = New System.Drawing.Point(681, 0)
        Me.tlpTaxInclusive.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpTaxInclusive.Name = "tlpTaxInclusive"
        Me.tlpTaxInclusive.RowCount = 1
        Me.tlpTaxInclusive.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpTaxInclusive.Size = New System.Drawing.Size(68, cFloodCessPer)
        Me.tlpTaxInclusive.TabIndex = 15
        '
        'cboTaxInclusive
        '
        Me.cboTaxInclusive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTaxInclusive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxInclusive.FocusBackColor = System.Drawing.Color.White
        Me.cboTaxInclusive.FocusForeColor = System.Drawing.Color.Black
        Me.cboTaxInclusive.FormattingEnabled = True
        Me.cboTaxInclusive.Items.AddRange(New Object() {"Inclusive", "Exclusive"})
        Me.cboTaxInclusive.Location = New System.Drawing.Point(3, 2)
        Me.cboTaxInclusive.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboTaxInclusive.Name = "cboTaxInclusive"
        Me.cboTaxInclusive.Size = New System.Drawing.Size(62, cRateinclusive)
        Me.cboTaxInclusive.StrictItemSelect = False
        Me.cboTaxInclusive.SuppressNavigation = False
        Me.cboTaxInclusive.TabIndex = 29
        '
        'FlowLayoutPanel1
        '
        Me.tlpmaintable.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel4)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel5)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpPaymentMode)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpTaxMode)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpPricelist)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpCostCentre)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpAgent)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpParty)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpMobileNo)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlptaxNo)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpBillTYpe)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpStaff)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpEffectiveDate)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpRefNo)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpTime)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpStateCode)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpEmail)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpDestCostCentre)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpCustomerPoints)
        Me.FlowLayoutPanel1.Controls.Add(Me.tlpPartyname)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1014, 51)
        Me.FlowLayoutPanel1.TabIndex = 3
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Invoiceno, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtvchnoPrefix, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtVchNo, 1, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(143, 49)
        Me.TableLayoutPanel4.TabIndex = 0
        Me.TableLayoutPanel4.TabStop = True
        '
        'Invoiceno
        '
        Me.Invoiceno.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Invoiceno, 2)
        Me.Invoiceno.DisableRightButtonSwap = False
        Me.Invoiceno.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Invoiceno.Location = New System.Drawing.Point(0, 3)
        Me.Invoiceno.Margin = New System.Windows.Forms.Padding(0)
        Me.Invoiceno.Name = "Invoiceno"
        Me.Invoiceno.SecondaryText = Nothing
        Me.Invoiceno.Size = New System.Drawing.Size(143, 17)
        Me.Invoiceno.TabIndex = 13
        Me.Invoiceno.Text = "Invoice Number"
        '
        'txtvchnoPrefix
        '
        Me.txtvchnoPrefix.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Integer
        Me.txtvchnoPrefix.DecimalPlaces = 0
        Me.txtvchnoPrefix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvchnoPrefix.FocusBackColor = System.Drawing.Color.White
        Me.txtvchnoPrefix.FocusForeColor = System.Drawing.Color.Black
        Me.txtvchnoPrefix.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtvchnoPrefix.ForeColor = System.Drawing.Color.Silver
        Me.txtvchnoPrefix.InlineText = Nothing
        Me.txtvchnoPrefix.IsNegativeAllowed = False
        Me.txtvchnoPrefix.Location = New System.Drawing.Point(0, cIGST)
        Me.txtvchnoPrefix.Margin = New System.Windows.Forms.Padding(0)
        Me.txtvchnoPrefix.MaxLength = cIGST
        Me.txtvchnoPrefix.MaxLines = 0R
        Me.txtvchnoPrefix.MaxValue = 0R
        Me.txtvchnoPrefix.MinValue = 0R
        Me.txtvchnoPrefix.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtvchnoPrefix.Name = "txtvchnoPrefix"
        Me.txtvchnoPrefix.ShowSearchButton = False
        Me.txtvchnoPrefix.Size = New System.Drawing.Size(50, cRateinclusive)
        Me.txtvchnoPrefix.SuppressNavigation = False
        Me.txtvchnoPrefix.TabIndex = 14
        Me.txtvchnoPrefix.Text = "1"
        Me.txtvchnoPrefix.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TwoDecimals
        '
        'txtVchNo
        '
        Me.txtVchNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Decimal
        Me.txtVchNo.DecimalPlaces = 0
        Me.txtVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVchNo.FocusBackColor = System.Drawing.Color.White
        Me.txtVchNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtVchNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtVchNo.ForeColor = System.Drawing.Color.Silver
        Me.txtVchNo.InlineText = Nothing
        Me.txtVchNo.IsNegativeAllowed = False
        Me.txtVchNo.Location = New System.Drawing.Point(50, cIGST)
        Me.txtVchNo.Margin = New System.Windows.Forms.Padding(0)
        Me.txtVchNo.MaxLength = cIGST
        Me.txtVchNo.MaxLines = 0R
        Me.txtVchNo.MaxValue = 0R
        Me.txtVchNo.MinValue = 0R
        Me.txtVchNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtVchNo.Name = "txtVchNo"
        Me.txtVchNo.ShowSearchButton = False
        Me.txtVchNo.Size = New System.Drawing.Size(93, cRateinclusive)
        Me.txtVchNo.SuppressNavigation = False
        Me.txtVchNo.TabIndex = 2
        Me.txtVchNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TwoDecimals
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.dtpVchDate, 0, 1)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(149, 2)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(112, 48)
        Me.TableLayoutPanel5.TabIndex = 2
        Me.TableLayoutPanel5.TabStop = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.DisableRightButtonSwap = False
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label10.Location = New System.Drawing.Point(0, 3)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.SecondaryText = Nothing
        Me.Label10.Size = New System.Drawing.Size(112, 17)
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
        Me.dtpVchDate.Location = New System.Drawing.Point(0, cIGST)
        Me.dtpVchDate.Margin = New System.Windows.Forms.Padding(0)
        Me.dtpVchDate.Name = "dtpVchDate"
        Me.dtpVchDate.Size = New System.Drawing.Size(112, cRateinclusive)
        Me.dtpVchDate.TabIndex = 3
        Me.dtpVchDate.Value = New Date(2017, 2, 2, 0, 0, 0, 0)
        Me.dtpVchDate.ValueFormatted = New Date(2017, 2, 2, 0, 0, 0, 0)
        '
        'tlpPaymentMode
        '
        Me.tlpPaymentMode.ColumnCount = 1
        Me.tlpPaymentMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPaymentMode.Controls.Add(Me.Label14, 0, 0)
        Me.tlpPaymentMode.Controls.Add(Me.cmbMOP, 0, 1)
        Me.tlpPaymentMode.Location = New System.Drawing.Point(265, 2)
        Me.tlpPaymentMode.Margin = New System.Windows.Forms.Padding(2)
        Me.tlpPaymentMode.Name = "tlpPaymentMode"
        Me.tlpPaymentMode.RowCount = 2
        Me.tlpPaymentMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPaymentMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPaymentMode.Size = New System.Drawing.Size(117, 48)
        Me.tlpPaymentMode.TabIndex = 2
        Me.tlpPaymentMode.TabStop = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.DisableRightButtonSwap = False
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label14.Location = New System.Drawing.Point(0, 3)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.SecondaryText = Nothing
        Me.Label14.Size = New System.Drawing.Size(117, 17)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Payment Mode"
        '
        'cmbMOP
        '
        Me.cmbMOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMOP.FocusBackColor = System.Drawing.Color.White
        Me.cmbMOP.FocusForeColor = System.Drawing.Color.Black
        Me.cmbMOP.FormattingEnabled = True
        Me.cmbMOP.Items.AddRange(New Object() {"Cash", "Credit", "Mixed", "Counter"})
        Me.cmbMOP.Location = New System.Drawing.Point(0, cIGST)
        Me.cmbMOP.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbMOP.Name = "cmbMOP"
        Me.cmbMOP.Size = New System.Drawing.Size(117, cRateinclusive)
        Me.cmbMOP.StrictItemSelect = False
        Me.cmbMOP.SuppressNavigation = False
        Me.cmbMOP.TabIndex = 4
        '
        'tlpTaxMode
        '
        Me.tlpTaxMode.ColumnCount = 1
        Me.tlpTaxMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTaxMode.Controls.Add(Me.lblTaxmode, 0, 0)
        Me.tlpTaxMode.Controls.Add(Me.cmbTaxMode, 0, 1)
        Me.tlpTaxMode.Location = New System.Drawing.Point(386, 2)
        Me.tlpTaxMode.Margin = New System.Windows.Forms.Padding(2)
        Me.tlpTaxMode.Name = "tlpTaxMode"
        Me.tlpTaxMode.RowCount = 2
        Me.tlpTaxMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTaxMode.Size = New System.Drawing.Size(117, 47)
        Me.tlpTaxMode.TabIndex = 3
        Me.tlpTaxMode.TabStop = True
        '
        'lblTaxmode
        '
        Me.lblTaxmode.AutoSize = True
        Me.lblTaxmode.DisableRightButtonSwap = False
        Me.lblTaxmode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTaxmode.Location = New System.Drawing.Point(0, 3)
        Me.lblTaxmode.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTaxmode.Name = "lblTaxmode"
        Me.lblTaxmode.SecondaryText = Nothing
        Me.lblTaxmode.Size = New System.Drawing.Size(117, 17)
        Me.lblTaxmode.TabIndex = 29
        Me.lblTaxmode.Text = "TaxMode"
        '
        'cmbTaxMode
        '
        Me.cmbTaxMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTaxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxMode.FocusBackColor = System.Drawing.Color.White
        Me.cmbTaxMode.FocusForeColor = System.Drawing.Color.Black
        Me.cmbTaxMode.FormattingEnabled = True
        Me.cmbTaxMode.Items.AddRange(New Object() {"<None>", "GST", "VAT"})
        Me.cmbTaxMode.Location = New System.Drawing.Point(0, cIGST)
        Me.cmbTaxMode.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbTaxMode.Name = "cmbTaxMode"
        Me.cmbTaxMode.Size = New System.Drawing.Size(117, cRateinclusive)
        Me.cmbTaxMode.StrictItemSelect = False
        Me.cmbTaxMode.SuppressNavigation = False
        Me.cmbTaxMode.TabIndex = 5
        '
        'tlpPricelist
        '
        Me.tlpPricelist.ColumnCount = 1
        Me.tlpPricelist.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPricelist.Controls.Add(Me.lblPriceList, 0, 0)
        Me.tlpPricelist.Controls.Add(Me.cmbPriceList, 0, 1)
        Me.tlpPricelist.Location = New System.Drawing.Point(507, 2)
        Me.tlpPricelist.Margin = New System.Windows.Forms.Padding(2)
        Me.tlpPricelist.Name = "tlpPricelist"
        Me.tlpPricelist.RowCount = 2
        Me.tlpPricelist.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPricelist.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPricelist.Size = New System.Drawing.Size(117, 47)
        Me.tlpPricelist.TabIndex = 4
        Me.tlpPricelist.TabStop = True
        '
        'lblPriceList
        '
        Me.lblPriceList.AutoSize = True
        Me.lblPriceList.DisableRightButtonSwap = False
        Me.lblPriceList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPriceList.Location = New System.Drawing.Point(0, 3)
        Me.lblPriceList.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPriceList.Name = "lblPriceList"
        Me.lblPriceList.SecondaryText = Nothing
        Me.lblPriceList.Size = New System.Drawing.Size(117, 17)
        Me.lblPriceList.TabIndex = 13
        Me.lblPriceList.Text = "Price List"
        '
        'cmbPriceList
        '
        Me.cmbPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPriceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceList.FocusBackColor = System.Drawing.Color.White
        Me.cmbPriceList.FocusForeColor = System.Drawing.Color.Black
        Me.cmbPriceList.FormattingEnabled = True
        Me.cmbPriceList.Location = New System.Drawing.Point(0, cIGST)
        Me.cmbPriceList.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbPriceList.Name = "cmbPriceList"
        Me.cmbPriceList.Size = New System.Drawing.Size(117, cRateinclusive)
        Me.cmbPriceList.StrictItemSelect = False
        Me.cmbPriceList.SuppressNavigation = False
        Me.cmbPriceList.TabIndex = 6
        '
        'tlpCostCentre
        '
        Me.tlpCostCentre.ColumnCount = 1
        Me.tlpCostCentre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCostCentre.Controls.Add(Me.lblCostcentre, 0, 0)
        Me.tlpCostCentre.Controls.Add(Me.cmbCostCentre, 0, 1)
        Me.tlpCostCentre.Location = New System.Drawing.Point(628, 2)
        Me.tlpCostCentre.Margin = New System.Windows.Forms.Padding(2)
        Me.tlpCostCentre.Name = "tlpCostCentre"
        Me.tlpCostCentre.RowCount = 2
        Me.tlpCostCentre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCostCentre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCostCentre.Size = New System.Drawing.Size(117, 47)
        Me.tlpCostCentre.TabIndex = 5
        Me.tlpCostCentre.TabStop = True
        '
        'lblCostcentre
        '
        Me.lblCostcentre.AutoSize = True
        Me.lblCostcentre.DisableRightButtonSwap = False
        Me.lblCostcentre.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCostcentre.Location = New System.Drawing.Point(0, 3)
        Me.lblCostcentre.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCostcentre.Name = "lblCostcentre"
        Me.lblCostcentre.SecondaryText = Nothing
        Me.lblCostcentre.Size = New System.Drawing.Size(117, 17)
        Me.lblCostcentre.TabIndex = 17
        Me.lblCostcentre.Text = "Cost Centre"
        '
        'cmbCostCentre
        '
        Me.cmbCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCostCentre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.cmbCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCostCentre.FormattingEnabled = True
        Me.cmbCostCentre.Location = New System.Drawing.Point(0, cIGST)
        Me.cmbCostCentre.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbCostCentre.Name = "cmbCostCentre"
        Me.cmbCostCentre.Size = New System.Drawing.Size(117, cRateinclusive)
        Me.cmbCostCentre.StrictItemSelect = False
        Me.cmbCostCentre.SuppressNavigation = False
        Me.cmbCostCentre.TabIndex = 7
        '
        'tlpAgent
        '
        Me.tlpAgent.ColumnCount = 1
        Me.tlpAgent.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAgent.Controls.Add(Me.lblagent, 0, 0)
        Me.tlpAgent.Controls.Add(Me.cmbagent, 0, 1)
        Me.tlpAgent.Location = New System.Drawing.Point(749, 2)
        Me.tlpAgent.Margin = New System.Windows.Forms.Padding(2)
        Me.tlpAgent.Name = "tlpAgent"
        Me.tlpAgent.RowCount = 2
        Me.tlpAgent.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAgent.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAgent.Size = New System.Drawing.Size(117, 47)
        Me.tlpAgent.TabIndex = 6
        '
        'lblagent
        '
        Me.lblagent.AutoSize = True
        Me.lblagent.DisableRightButtonSwap = False
        Me.lblagent.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblagent.Location = New System.Drawing.Point(0, 3)
        Me.lblagent.Margin = New System.Windows.Forms.Padding(0)
        Me.lblagent.Name = "lblagent"
        Me.lblagent.SecondaryText = Nothing
        Me.lblagent.Size = New System.Drawing.Size(117, 17)
        Me.lblagent.TabIndex = 15
        Me.lblagent.Text = "Agent"
        '
        'cmbagent
        '
        Me.cmbagent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbagent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbagent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbagent.FocusBackColor = System.Drawing.Color.White
        Me.cmbagent.FocusForeColor = System.Drawing.Color.Black
        Me.cmbagent.FormattingEnabled = True
        Me.cmbagent.ItemHeight = 17
        Me.cmbagent.Location = New System.Drawing.Point(0, cIGST)
        Me.cmbagent.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbagent.Name = "cmbagent"
        Me.cmbagent.Size = New System.Drawing.Size(117, cRateinclusive)
        Me.cmbagent.StrictItemSelect = True
        Me.cmbagent.SuppressNavigation = False
        Me.cmbagent.TabIndex = 8
        '
        'tlpParty
        '
        Me.tlpParty.ColumnCount = 4
        Me.tlpParty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpParty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.tlpParty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tlpParty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tlpParty.Controls.Add(Me.Label1, 0, 0)
        Me.tlpParty.Controls.Add(Me.txtpartySearch, 0, 1)
        Me.tlpParty.Controls.Add(Me.Button3, 2, 1)
        Me.tlpParty.Controls.Add(Me.btnPartyNew, 1, 1)
        Me.tlpParty.Controls.Add(Me.btnPartyEdit, 3, 1)
        Me.tlpParty.Controls.Add(Me.lblLedgerBalance, 1, 0)
        Me.tlpParty.Location = New System.Drawing.Point(0, 53)
        Me.tlpParty.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpParty.Name = "tlpParty"
        Me.tlpParty.RowCount = 2
        Me.tlpParty.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpParty.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpParty.Size = New System.Drawing.Size(335, 47)
        Me.tlpParty.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.DisableRightButtonSwap = False
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.SecondaryText = Nothing
        Me.Label1.Size = New System.Drawing.Size(246, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Party (Customer/Supplier) [F12]"
        '
        'txtpartySearch
        '
        Me.txtpartySearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpartySearch.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpartySearch.Location = New System.Drawing.Point(3, cCGST)
        Me.txtpartySearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtpartySearch.MaxLength = 120
        Me.txtpartySearch.Name = "txtpartySearch"
        Me.txtpartySearch.Size = New System.Drawing.Size(246, cCGST)
        Me.txtpartySearch.TabIndex = 9
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(284, cCGST)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(cSGST, cNetAmount)
        Me.Button3.TabIndex = 62
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnPartyNew
        '
        Me.btnPartyNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPartyNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPartyNew.Image = My.Resources.Resources.new1
        Me.btnPartyNew.Location = New System.Drawing.Point(255, cCGST)
        Me.btnPartyNew.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnPartyNew.Name = "btnPartyNew"
        Me.btnPartyNew.Size = New System.Drawing.Size(cNetAmount, cNetAmount)
        Me.btnPartyNew.TabIndex = 60
        Me.btnPartyNew.TabStop = False
        Me.btnPartyNew.UseVisualStyleBackColor = True
        '
        'btnPartyEdit
        '
        Me.btnPartyEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPartyEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPartyEdit.Image = My.Resources.Resources.edit_NW
        Me.btnPartyEdit.Location = New System.Drawing.Point(311, cCGST)
        Me.btnPartyEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnPartyEdit.Name = "btnPartyEdit"
        Me.btnPartyEdit.Size = New System.Drawing.Size(cSGST, cNetAmount)
        Me.btnPartyEdit.TabIndex = 61
        Me.btnPartyEdit.TabStop = False
        Me.btnPartyEdit.UseVisualStyleBackColor = True
        '
        'lblLedgerBalance
        '
        Me.lblLedgerBalance.AutoSize = True
        Me.lblLedgerBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlpParty.SetColumnSpan(Me.lblLedgerBalance, 3)
        Me.lblLedgerBalance.DisableRightButtonSwap = False
        Me.lblLedgerBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLedgerBalance.Location = New System.Drawing.Point(255, 0)
        Me.lblLedgerBalance.Name = "lblLedgerBalance"
        Me.lblLedgerBalance.SecondaryText = Nothing
        Me.lblLedgerBalance.Size = New System.Drawing.Size(77, cIGST)
        Me.lblLedgerBalance.TabIndex = 63
        Me.lblLedgerBalance.Text = "000"
        Me.lblLedgerBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpMobileNo
        '
        Me.tlpMobileNo.ColumnCount = 1
        Me.tlpMobileNo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMobileNo.Controls.Add(Me.lblMobile, 0, 0)
        Me.tlpMobileNo.Controls.Add(Me.txtMobileNo, 0, 1)
        Me.tlpMobileNo.Location = New System.Drawing.Point(335, 53)
        Me.tlpMobileNo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMobileNo.Name = "tlpMobileNo"
        Me.tlpMobileNo.RowCount = 2
        Me.tlpMobileNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMobileNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMobileNo.Size = New System.Drawing.Size(117, 47)
        Me.tlpMobileNo.TabIndex = 8
        '
        'lblMobile
        '
        Me.lblMobile.AutoSize = True
        Me.lblMobile.DisableRightButtonSwap = False
        Me.lblMobile.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMobile.Location = New System.Drawing.Point(3, 3)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.SecondaryText = Nothing
        Me.lblMobile.Size = New System.Drawing.Size(111, 17)
        Me.lblMobile.TabIndex = 9
        Me.lblMobile.Text = "Mobile No"
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMobileNo.Location = New System.Drawing.Point(3, cCGST)
        Me.txtMobileNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMobileNo.MaxLength = cIGST
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(111, cRateinclusive)
        Me.txtMobileNo.TabIndex = 10
        '
        'tlptaxNo
        '
        Me.tlptaxNo.ColumnCount = 1
        Me.tlptaxNo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlptaxNo.Controls.Add(Me.lblGSTNo, 0, 0)
        Me.tlptaxNo.Controls.Add(Me.txtGSTNo, 0, 1)
        Me.tlptaxNo.Location = New System.Drawing.Point(452, 53)
        Me.tlptaxNo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlptaxNo.Name = "tlptaxNo"
        Me.tlptaxNo.RowCount = 2
        Me.tlptaxNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlptaxNo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlptaxNo.Size = New System.Drawing.Size(117, 47)
        Me.tlptaxNo.TabIndex = 10
        Me.tlptaxNo.TabStop = True
        '
        'lblGSTNo
        '
        Me.lblGSTNo.AutoSize = True
        Me.lblGSTNo.DisableRightButtonSwap = False
        Me.lblGSTNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGSTNo.Location = New System.Drawing.Point(3, 3)
        Me.lblGSTNo.Name = "lblGSTNo"
        Me.lblGSTNo.SecondaryText = Nothing
        Me.lblGSTNo.Size = New System.Drawing.Size(111, 17)
        Me.lblGSTNo.TabIndex = 64
        Me.lblGSTNo.Text = "Tax Number"
        '
        'txtGSTNo
        '
        Me.txtGSTNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Integer
        Me.txtGSTNo.DecimalPlaces = 0
        Me.txtGSTNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGSTNo.FocusBackColor = System.Drawing.Color.White
        Me.txtGSTNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtGSTNo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txtGSTNo.ForeColor = System.Drawing.Color.Silver
        Me.txtGSTNo.InlineText = "Enter VAT/GST/ TAX ID number here"
        Me.txtGSTNo.IsNegativeAllowed = False
        Me.txtGSTNo.Location = New System.Drawing.Point(3, cNetAmount)
        Me.txtGSTNo.MaxLength = cCCompCessQty
        Me.txtGSTNo.MaxLines = 0R
        Me.txtGSTNo.MaxValue = 0R
        Me.txtGSTNo.MinValue = 0R
        Me.txtGSTNo.MyFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGSTNo.Name = "txtGSTNo"
        Me.txtGSTNo.ShowSearchButton = False
        Me.txtGSTNo.Size = New System.Drawing.Size(111, cNetAmount)
        Me.txtGSTNo.SuppressNavigation = False
        Me.txtGSTNo.TabIndex = 6
        Me.txtGSTNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TwoDecimals
        '
        'tlpBillTYpe
        '
        Me.tlpBillTYpe.ColumnCount = 1
        Me.tlpBillTYpe.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBillTYpe.Controls.Add(Me.lblBillType, 0, 0)
        Me.tlpBillTYpe.Controls.Add(Me.cmbBillType, 0, 1)
        Me.tlpBillTYpe.Location = New System.Drawing.Point(569, 53)
        Me.tlpBillTYpe.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpBillTYpe.Name = "tlpBillTYpe"
        Me.tlpBillTYpe.RowCount = 2
        Me.tlpBillTYpe.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBillTYpe.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBillTYpe.Size = New System.Drawing.Size(117, 47)
        Me.tlpBillTYpe.TabIndex = 11
        Me.tlpBillTYpe.TabStop = True
        '
        'lblBillType
        '
        Me.lblBillType.AutoSize = True
        Me.lblBillType.DisableRightButtonSwap = False
        Me.lblBillType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblBillType.Location = New System.Drawing.Point(3, 3)
        Me.lblBillType.Name = "lblBillType"
        Me.lblBillType.SecondaryText = Nothing
        Me.lblBillType.Size = New System.Drawing.Size(111, 17)
        Me.lblBillType.TabIndex = 11
        Me.lblBillType.Text = "Bill Type:"
        '
        'cmbBillType
        '
        Me.cmbBillType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBillType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBillType.FocusBackColor = System.Drawing.Color.White
        Me.cmbBillType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbBillType.FormattingEnabled = True
        Me.cmbBillType.Items.AddRange(New Object() {"Regular Sales", "E-Commerce", "Export", "Deemed Export", "special economic zone"})
        Me.cmbBillType.Location = New System.Drawing.Point(3, cCGST)
        Me.cmbBillType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbBillType.Name = "cmbBillType"
    End Sub
End Class
