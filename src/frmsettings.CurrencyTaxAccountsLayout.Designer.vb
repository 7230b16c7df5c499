Partial Class frmsettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.lblQTYDecimalFormat.Text = "Qty Decimal Format ( 0  for Branded Items , 3 for Items which is sold as per weight in grams) "
        Me.lblCommaSeperation.AutoSize = True
        Me.lblCommaSeperation.DisableRightButtonSwap = False
        Me.lblCommaSeperation.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCommaSeperation.Location = New System.Drawing.Point(375, 65)
        Me.lblCommaSeperation.Name = "lblCommaSeperation"
        Me.lblCommaSeperation.SecondaryText = Nothing
        Me.lblCommaSeperation.Size = New System.Drawing.Size(367, 17)
        Me.lblCommaSeperation.TabIndex = 5
        Me.lblCommaSeperation.Text = "Comma Seperation Format in Accounting Statements"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.cmbInWords, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblCurrencySettings, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblCurrencyDecimals, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.cmbCurrencyDecimals, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblInwords, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblMajorCurrency, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblMinorCurrency, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtMajorCurrency, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtMinorCurrency, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.tgsMultiCurrency, 0, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.tgsMiddleEastCurrency, 1, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.txtMajorCurrencySymbol, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.txtMinorCurrencySymbol, 1, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.lblMajorCurrencySymbol, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.lblMinorCurrencySymbol, 1, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.lblMultiCurrency, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.lblMiddleEastCurrency, 1, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.LabelDCS9, 0, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.txtDenominations, 0, 10)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 11
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.490566!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.433962!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.37736!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.748427!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.805032!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.748427!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.03704!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.55556!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(745, 316)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'cmbInWords
        '
        Me.cmbInWords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbInWords.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInWords.FocusBackColor = System.Drawing.Color.White
        Me.cmbInWords.FocusForeColor = System.Drawing.Color.Black
        Me.cmbInWords.FormattingEnabled = True
        Me.cmbInWords.Items.AddRange(New Object() {"Lakhs & Crores", "Millions & Billions"})
        Me.cmbInWords.Location = New System.Drawing.Point(375, 56)
        Me.cmbInWords.Name = "cmbInWords"
        Me.cmbInWords.Size = New System.Drawing.Size(367, 25)
        Me.cmbInWords.StrictItemSelect = False
        Me.cmbInWords.SuppressNavigation = False
        Me.cmbInWords.TabIndex = 5
        '
        'lblCurrencySettings
        '
        Me.lblCurrencySettings.AutoSize = True
        Me.lblCurrencySettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.TableLayoutPanel10.SetColumnSpan(Me.lblCurrencySettings, 2)
        Me.lblCurrencySettings.DisableRightButtonSwap = False
        Me.lblCurrencySettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCurrencySettings.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrencySettings.Location = New System.Drawing.Point(3, 0)
        Me.lblCurrencySettings.Name = "lblCurrencySettings"
        Me.lblCurrencySettings.SecondaryText = Nothing
        Me.lblCurrencySettings.Size = New System.Drawing.Size(739, 30)
        Me.lblCurrencySettings.TabIndex = 3
        Me.lblCurrencySettings.Text = "Currency Settings"
        '
        'lblCurrencyDecimals
        '
        Me.lblCurrencyDecimals.AutoSize = True
        Me.lblCurrencyDecimals.DisableRightButtonSwap = False
        Me.lblCurrencyDecimals.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCurrencyDecimals.Location = New System.Drawing.Point(3, 36)
        Me.lblCurrencyDecimals.Name = "lblCurrencyDecimals"
        Me.lblCurrencyDecimals.SecondaryText = Nothing
        Me.lblCurrencyDecimals.Size = New System.Drawing.Size(366, 17)
        Me.lblCurrencyDecimals.TabIndex = 0
        Me.lblCurrencyDecimals.Text = "Currency Decimals"
        Me.lblCurrencyDecimals.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cmbCurrencyDecimals
        '
        Me.cmbCurrencyDecimals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCurrencyDecimals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrencyDecimals.FocusBackColor = System.Drawing.Color.White
        Me.cmbCurrencyDecimals.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCurrencyDecimals.FormattingEnabled = True
        Me.cmbCurrencyDecimals.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.cmbCurrencyDecimals.Location = New System.Drawing.Point(3, 56)
        Me.cmbCurrencyDecimals.Name = "cmbCurrencyDecimals"
        Me.cmbCurrencyDecimals.Size = New System.Drawing.Size(366, 25)
        Me.cmbCurrencyDecimals.StrictItemSelect = False
        Me.cmbCurrencyDecimals.SuppressNavigation = False
        Me.cmbCurrencyDecimals.TabIndex = 1
        '
        'lblInwords
        '
        Me.lblInwords.AutoSize = True
        Me.lblInwords.DisableRightButtonSwap = False
        Me.lblInwords.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblInwords.Location = New System.Drawing.Point(375, 36)
        Me.lblInwords.Name = "lblInwords"
        Me.lblInwords.SecondaryText = Nothing
        Me.lblInwords.Size = New System.Drawing.Size(367, 17)
        Me.lblInwords.TabIndex = 5
        Me.lblInwords.Text = "InWords"
        '
        'lblMajorCurrency
        '
        Me.lblMajorCurrency.AutoSize = True
        Me.lblMajorCurrency.DisableRightButtonSwap = False
        Me.lblMajorCurrency.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMajorCurrency.Location = New System.Drawing.Point(3, 89)
        Me.lblMajorCurrency.Name = "lblMajorCurrency"
        Me.lblMajorCurrency.SecondaryText = Nothing
        Me.lblMajorCurrency.Size = New System.Drawing.Size(366, 17)
        Me.lblMajorCurrency.TabIndex = 7
        Me.lblMajorCurrency.Text = "Major Currency"
        '
        'lblMinorCurrency
        '
        Me.lblMinorCurrency.AutoSize = True
        Me.lblMinorCurrency.DisableRightButtonSwap = False
        Me.lblMinorCurrency.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMinorCurrency.Location = New System.Drawing.Point(375, 89)
        Me.lblMinorCurrency.Name = "lblMinorCurrency"
        Me.lblMinorCurrency.SecondaryText = Nothing
        Me.lblMinorCurrency.Size = New System.Drawing.Size(367, 17)
        Me.lblMinorCurrency.TabIndex = 8
        Me.lblMinorCurrency.Text = "MInor Currency"
        '
        'txtMajorCurrency
        '
        Me.txtMajorCurrency.BackColor = System.Drawing.SystemColors.Window
        Me.txtMajorCurrency.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.mEmpty
        Me.txtMajorCurrency.DecimalPlaces = 0
        Me.txtMajorCurrency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMajorCurrency.FocusBackColor = System.Drawing.Color.White
        Me.txtMajorCurrency.FocusForeColor = System.Drawing.Color.Black
        Me.txtMajorCurrency.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMajorCurrency.ForeColor = System.Drawing.Color.Silver
        Me.txtMajorCurrency.InlineText = Nothing
        Me.txtMajorCurrency.IsNegativeAllowed = False
        Me.txtMajorCurrency.Location = New System.Drawing.Point(3, 109)
        Me.txtMajorCurrency.MaxLength = 20
        Me.txtMajorCurrency.MaxLines = 0R
        Me.txtMajorCurrency.MaxValue = 0R
        Me.txtMajorCurrency.MinValue = 0R
        Me.txtMajorCurrency.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMajorCurrency.Name = "txtMajorCurrency"
        Me.txtMajorCurrency.ShowSearchButton = False
        Me.txtMajorCurrency.Size = New System.Drawing.Size(366, 25)
        Me.txtMajorCurrency.SuppressNavigation = False
        Me.txtMajorCurrency.TabIndex = 2
        Me.txtMajorCurrency.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.mTypeOnly
        '
        'txtMinorCurrency
        '
        Me.txtMinorCurrency.BackColor = System.Drawing.SystemColors.Window
        Me.txtMinorCurrency.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.mEmpty
        Me.txtMinorCurrency.DecimalPlaces = 0
        Me.txtMinorCurrency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMinorCurrency.FocusBackColor = System.Drawing.Color.White
        Me.txtMinorCurrency.FocusForeColor = System.Drawing.Color.Black
        Me.txtMinorCurrency.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMinorCurrency.ForeColor = System.Drawing.Color.Silver
        Me.txtMinorCurrency.InlineText = Nothing
        Me.txtMinorCurrency.IsNegativeAllowed = False
        Me.txtMinorCurrency.Location = New System.Drawing.Point(375, 109)
        Me.txtMinorCurrency.MaxLength = 20
        Me.txtMinorCurrency.MaxLines = 0R
        Me.txtMinorCurrency.MaxValue = 0R
        Me.txtMinorCurrency.MinValue = 0R
        Me.txtMinorCurrency.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMinorCurrency.Name = "txtMinorCurrency"
        Me.txtMinorCurrency.ShowSearchButton = False
        Me.txtMinorCurrency.Size = New System.Drawing.Size(367, 25)
        Me.txtMinorCurrency.SuppressNavigation = False
        Me.txtMinorCurrency.TabIndex = 6
        Me.txtMinorCurrency.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.mTypeOnly
        '
        'tgsMultiCurrency
        '
        Me.tgsMultiCurrency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsMultiCurrency.Location = New System.Drawing.Point(3, 231)
        Me.tgsMultiCurrency.Name = "tgsMultiCurrency"
        Me.tgsMultiCurrency.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsMultiCurrency.OffText = "Multi Currency Disabled"
        Me.tgsMultiCurrency.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsMultiCurrency.OnText = "Multi Currency Enabled"
        Me.tgsMultiCurrency.Size = New System.Drawing.Size(366, 36)
        Me.tgsMultiCurrency.TabIndex = 9
        Me.tgsMultiCurrency.Visible = False
        '
        'tgsMiddleEastCurrency
        '
        Me.tgsMiddleEastCurrency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsMiddleEastCurrency.Location = New System.Drawing.Point(375, 231)
        Me.tgsMiddleEastCurrency.Name = "tgsMiddleEastCurrency"
        Me.tgsMiddleEastCurrency.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsMiddleEastCurrency.OffText = "Middle East Currency Disabled"
        Me.tgsMiddleEastCurrency.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsMiddleEastCurrency.OnText = "Middle East Currency Enabled"
        Me.tgsMiddleEastCurrency.Size = New System.Drawing.Size(367, 36)
        Me.tgsMiddleEastCurrency.TabIndex = 10
        '
        'txtMajorCurrencySymbol
        '
        Me.txtMajorCurrencySymbol.BackColor = System.Drawing.SystemColors.Window
        Me.txtMajorCurrencySymbol.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.mEmpty
        Me.txtMajorCurrencySymbol.DecimalPlaces = 0
        Me.txtMajorCurrencySymbol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMajorCurrencySymbol.FocusBackColor = System.Drawing.Color.White
        Me.txtMajorCurrencySymbol.FocusForeColor = System.Drawing.Color.Black
        Me.txtMajorCurrencySymbol.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMajorCurrencySymbol.ForeColor = System.Drawing.Color.Silver
        Me.txtMajorCurrencySymbol.InlineText = Nothing
        Me.txtMajorCurrencySymbol.IsNegativeAllowed = False
        Me.txtMajorCurrencySymbol.Location = New System.Drawing.Point(3, 159)
        Me.txtMajorCurrencySymbol.MaxLength = 50
        Me.txtMajorCurrencySymbol.MaxLines = 0R
        Me.txtMajorCurrencySymbol.MaxValue = 0R
        Me.txtMajorCurrencySymbol.MinValue = 0R
        Me.txtMajorCurrencySymbol.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMajorCurrencySymbol.Name = "txtMajorCurrencySymbol"
        Me.txtMajorCurrencySymbol.ShowSearchButton = False
        Me.txtMajorCurrencySymbol.Size = New System.Drawing.Size(366, 25)
        Me.txtMajorCurrencySymbol.SuppressNavigation = False
        Me.txtMajorCurrencySymbol.TabIndex = 3
        Me.txtMajorCurrencySymbol.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.mTypeOnly
        '
        'txtMinorCurrencySymbol
        '
        Me.txtMinorCurrencySymbol.BackColor = System.Drawing.SystemColors.Window
        Me.txtMinorCurrencySymbol.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.mEmpty
        Me.txtMinorCurrencySymbol.DecimalPlaces = 0
        Me.txtMinorCurrencySymbol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMinorCurrencySymbol.FocusBackColor = System.Drawing.Color.White
        Me.txtMinorCurrencySymbol.FocusForeColor = System.Drawing.Color.Black
        Me.txtMinorCurrencySymbol.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMinorCurrencySymbol.ForeColor = System.Drawing.Color.Silver
        Me.txtMinorCurrencySymbol.InlineText = Nothing
        Me.txtMinorCurrencySymbol.IsNegativeAllowed = False
        Me.txtMinorCurrencySymbol.Location = New System.Drawing.Point(375, 159)
        Me.txtMinorCurrencySymbol.MaxLength = 50
        Me.txtMinorCurrencySymbol.MaxLines = 0R
        Me.txtMinorCurrencySymbol.MaxValue = 0R
        Me.txtMinorCurrencySymbol.MinValue = 0R
        Me.txtMinorCurrencySymbol.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMinorCurrencySymbol.Name = "txtMinorCurrencySymbol"
        Me.txtMinorCurrencySymbol.ShowSearchButton = False
        Me.txtMinorCurrencySymbol.Size = New System.Drawing.Size(367, 25)
        Me.txtMinorCurrencySymbol.SuppressNavigation = False
        Me.txtMinorCurrencySymbol.TabIndex = 7
        Me.txtMinorCurrencySymbol.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.mTypeOnly
        '
        'lblMajorCurrencySymbol
        '
        Me.lblMajorCurrencySymbol.AutoSize = True
        Me.lblMajorCurrencySymbol.DisableRightButtonSwap = False
        Me.lblMajorCurrencySymbol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMajorCurrencySymbol.Location = New System.Drawing.Point(3, 139)
        Me.lblMajorCurrencySymbol.Name = "lblMajorCurrencySymbol"
        Me.lblMajorCurrencySymbol.SecondaryText = Nothing
        Me.lblMajorCurrencySymbol.Size = New System.Drawing.Size(366, 17)
        Me.lblMajorCurrencySymbol.TabIndex = 15
        Me.lblMajorCurrencySymbol.Text = "Major Currency Symbol"
        '
        'lblMinorCurrencySymbol
        '
        Me.lblMinorCurrencySymbol.AutoSize = True
        Me.lblMinorCurrencySymbol.DisableRightButtonSwap = False
        Me.lblMinorCurrencySymbol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMinorCurrencySymbol.Location = New System.Drawing.Point(375, 139)
        Me.lblMinorCurrencySymbol.Name = "lblMinorCurrencySymbol"
        Me.lblMinorCurrencySymbol.SecondaryText = Nothing
        Me.lblMinorCurrencySymbol.Size = New System.Drawing.Size(367, 17)
        Me.lblMinorCurrencySymbol.TabIndex = 16
        Me.lblMinorCurrencySymbol.Text = "MInor Currency Symbol"
        '
        'lblMultiCurrency
        '
        Me.lblMultiCurrency.AutoSize = True
        Me.lblMultiCurrency.DisableRightButtonSwap = False
        Me.lblMultiCurrency.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMultiCurrency.Location = New System.Drawing.Point(3, 194)
        Me.lblMultiCurrency.Name = "lblMultiCurrency"
        Me.lblMultiCurrency.SecondaryText = Nothing
        Me.lblMultiCurrency.Size = New System.Drawing.Size(366, 34)
        Me.lblMultiCurrency.TabIndex = 17
        Me.lblMultiCurrency.Text = "Option for Multi Currency ( To  Receive Sales tender  in different Currencies)"
        Me.lblMultiCurrency.Visible = False
        '
        'lblMiddleEastCurrency
        '
        Me.lblMiddleEastCurrency.AutoSize = True
        Me.lblMiddleEastCurrency.DisableRightButtonSwap = False
        Me.lblMiddleEastCurrency.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMiddleEastCurrency.Location = New System.Drawing.Point(375, 194)
        Me.lblMiddleEastCurrency.Name = "lblMiddleEastCurrency"
        Me.lblMiddleEastCurrency.SecondaryText = Nothing
        Me.lblMiddleEastCurrency.Size = New System.Drawing.Size(367, 34)
        Me.lblMiddleEastCurrency.TabIndex = 18
        Me.lblMiddleEastCurrency.Text = "Middle East Currency Format ( 3 decimal places in words is required for Middle ea" & _
            "st)"
        '
        'LabelDCS9
        '
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Location = New System.Drawing.Point(3, 270)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(177, 17)
        Me.LabelDCS9.TabIndex = 19
        Me.LabelDCS9.Text = "Deniminations For Cash Desk"
        '
        'txtDenominations
        '
        Me.txtDenominations.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.mEmpty
        Me.txtDenominations.DecimalPlaces = 0
        Me.txtDenominations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDenominations.FocusBackColor = System.Drawing.Color.White
        Me.txtDenominations.FocusForeColor = System.Drawing.Color.Black
        Me.txtDenominations.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDenominations.InlineText = Nothing
        Me.txtDenominations.IsNegativeAllowed = False
        Me.txtDenominations.Location = New System.Drawing.Point(3, 293)
        Me.txtDenominations.MaxLines = 0R
        Me.txtDenominations.MaxValue = 0R
        Me.txtDenominations.MinValue = 0R
        Me.txtDenominations.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDenominations.Name = "txtDenominations"
        Me.txtDenominations.ShowSearchButton = False
        Me.txtDenominations.Size = New System.Drawing.Size(366, 25)
        Me.txtDenominations.SuppressNavigation = False
        Me.txtDenominations.TabIndex = 20
        Me.txtDenominations.Text = "5,10,20,50,100,200,500,2000"
        Me.txtDenominations.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.mTypeOnly
        '
        'tbTaxRate
        '
        Me.tbTaxRate.Controls.Add(Me.TableLayoutPanel5)
        Me.tbTaxRate.Location = New System.Drawing.Point(4, 26)
        Me.tbTaxRate.Name = "tbTaxRate"
        Me.tbTaxRate.Size = New System.Drawing.Size(753, 456)
        Me.tbTaxRate.TabIndex = 4
        Me.tbTaxRate.Text = "Advanced"
        Me.tbTaxRate.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 753.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanelDCS1, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(753, 456)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.84605!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.15395!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dgvVouchertype, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tplBatch, 1, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tgsBarCode, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblBarcodeEnable, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblVoucherType, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS4, 1, 3)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 4
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.352144!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.900677!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 41.11111!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.88889!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(747, 450)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'dgvVouchertype
        '
        Me.dgvVouchertype.AllowUserToAddRows = False
        Me.dgvVouchertype.AllowUserToDeleteRows = False
        Me.dgvVouchertype.AllowUserToResizeColumns = False
        Me.dgvVouchertype.AllowUserToResizeRows = False
        Me.dgvVouchertype.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVouchertype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvVouchertype.Location = New System.Drawing.Point(3, 40)
        Me.dgvVouchertype.Name = "dgvVouchertype"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.dgvVouchertype, 3)
        Me.dgvVouchertype.RowTemplate.Height = 30
        Me.dgvVouchertype.Size = New System.Drawing.Size(328, 407)
        Me.dgvVouchertype.TabIndex = 2
        '
        'tplBatch
        '
        Me.tplBatch.ColumnCount = 2
        Me.tplBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tplBatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tplBatch.Controls.Add(Me.lblbarcodeprefix, 0, 0)
        Me.tplBatch.Controls.Add(Me.txtBarcodeprefix, 0, 1)
        Me.tplBatch.Controls.Add(Me.lblExpiry, 0, 2)
        Me.tplBatch.Controls.Add(Me.tgsExpiry, 0, 3)
        Me.tplBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tplBatch.Location = New System.Drawing.Point(337, 75)
        Me.tplBatch.Name = "tplBatch"
        Me.tplBatch.RowCount = 4
        Me.tplBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.267!))
        Me.tplBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 26.69983!))
        Me.tplBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tplBatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 26.69983!))
        Me.tplBatch.Size = New System.Drawing.Size(407, 178)
        Me.tplBatch.TabIndex = 5
        Me.tplBatch.Visible = False
        '
        'lblbarcodeprefix
        '
        Me.lblbarcodeprefix.AutoSize = True
        Me.lblbarcodeprefix.DisableRightButtonSwap = False
        Me.lblbarcodeprefix.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblbarcodeprefix.Location = New System.Drawing.Point(3, 6)
        Me.lblbarcodeprefix.Name = "lblbarcodeprefix"
        Me.lblbarcodeprefix.SecondaryText = Nothing
        Me.lblbarcodeprefix.Size = New System.Drawing.Size(197, 17)
        Me.lblbarcodeprefix.TabIndex = 5
        Me.lblbarcodeprefix.Text = "BatchCode Prefix"
        '
        'txtBarcodeprefix
        '
        Me.tplBatch.SetColumnSpan(Me.txtBarcodeprefix, 2)
        Me.txtBarcodeprefix.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.mEmpty
        Me.txtBarcodeprefix.DecimalPlaces = 0
        Me.txtBarcodeprefix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBarcodeprefix.FocusBackColor = System.Drawing.Color.White
        Me.txtBarcodeprefix.FocusForeColor = System.Drawing.Color.Black
        Me.txtBarcodeprefix.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBarcodeprefix.InlineText = "is the default value <YEARMONTH>"
        Me.txtBarcodeprefix.IsNegativeAllowed = False
        Me.txtBarcodeprefix.Location = New System.Drawing.Point(3, 26)
        Me.txtBarcodeprefix.MaxLength = 50
        Me.txtBarcodeprefix.MaxLines = 0R
        Me.txtBarcodeprefix.MaxValue = 0R
        Me.txtBarcodeprefix.MinValue = 0R
        Me.txtBarcodeprefix.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBarcodeprefix.Name = "txtBarcodeprefix"
        Me.txtBarcodeprefix.ShowSearchButton = False
        Me.txtBarcodeprefix.Size = New System.Drawing.Size(401, 25)
        Me.txtBarcodeprefix.SuppressNavigation = False
        Me.txtBarcodeprefix.TabIndex = 2
        Me.txtBarcodeprefix.Text = "<YEARMONTH>"
        Me.txtBarcodeprefix.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.mTypeOnly
        '
        'lblExpiry
        '
        Me.lblExpiry.AutoSize = True
        Me.tplBatch.SetColumnSpan(Me.lblExpiry, 2)
        Me.lblExpiry.DisableRightButtonSwap = False
        Me.lblExpiry.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblExpiry.Location = New System.Drawing.Point(3, 70)
        Me.lblExpiry.Name = "lblExpiry"
        Me.lblExpiry.SecondaryText = Nothing
        Me.lblExpiry.Size = New System.Drawing.Size(401, 34)
        Me.lblExpiry.TabIndex = 7
        Me.lblExpiry.Text = "Expiry Date Enabled (Enables Software to provide the Expiry Date of Item)"
        '
        'tgsExpiry
        '
        Me.tplBatch.SetColumnSpan(Me.tgsExpiry, 2)
        Me.tgsExpiry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsExpiry.Location = New System.Drawing.Point(3, 132)
        Me.tgsExpiry.Name = "tgsExpiry"
        Me.tgsExpiry.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsExpiry.OffText = "Disabled"
        Me.tgsExpiry.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsExpiry.OnText = "Enabled"
        Me.tgsExpiry.Size = New System.Drawing.Size(401, 43)
        Me.tgsExpiry.TabIndex = 3
        '
        'tgsBarCode
        '
        Me.tgsBarCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsBarCode.Location = New System.Drawing.Point(337, 40)
        Me.tgsBarCode.Name = "tgsBarCode"
        Me.tgsBarCode.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsBarCode.OffText = "Barcode Disabled"
        Me.tgsBarCode.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsBarCode.OnText = "Barcode Enabled"
        Me.tgsBarCode.Size = New System.Drawing.Size(407, 29)
        Me.tgsBarCode.TabIndex = 1
        '
        'lblBarcodeEnable
        '
        Me.lblBarcodeEnable.AutoSize = True
        Me.lblBarcodeEnable.DisableRightButtonSwap = False
        Me.lblBarcodeEnable.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBarcodeEnable.Location = New System.Drawing.Point(337, 0)
        Me.lblBarcodeEnable.Name = "lblBarcodeEnable"
        Me.lblBarcodeEnable.SecondaryText = Nothing
        Me.lblBarcodeEnable.Size = New System.Drawing.Size(407, 34)
        Me.lblBarcodeEnable.TabIndex = 0
        Me.lblBarcodeEnable.Text = "Bar Code Enabled ( Enables Software to provide different rates for Items . Differ" & _
            "ent Stock quantities)"
        '
        'lblVoucherType
        '
        Me.lblVoucherType.AutoSize = True
        Me.lblVoucherType.DisableRightButtonSwap = False
        Me.lblVoucherType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblVoucherType.Location = New System.Drawing.Point(3, 3)
        Me.lblVoucherType.Name = "lblVoucherType"
        Me.lblVoucherType.SecondaryText = Nothing
        Me.lblVoucherType.Size = New System.Drawing.Size(328, 34)
        Me.lblVoucherType.TabIndex = 3
        Me.lblVoucherType.Text = "Voucher type Settings ( you can enable or disable voucher types from here)"
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 2
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS6, 1, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS5, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.tgsOrderprocessingMode, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.QuotationProcessingMode, 1, 1)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(337, 259)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 4
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(407, 188)
        Me.TableLayoutPanelDCS4.TabIndex = 6
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS6.Location = New System.Drawing.Point(206, 30)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(198, 17)
        Me.LabelDCS6.TabIndex = 3
        Me.LabelDCS6.Text = "Quotation Processing Mode:"
        Me.LabelDCS6.Visible = False
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS5.Location = New System.Drawing.Point(3, 30)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(197, 17)
        Me.LabelDCS5.TabIndex = 0
        Me.LabelDCS5.Text = "Order Processing Mode:"
        Me.LabelDCS5.Visible = False
        '
        'tgsOrderprocessingMode
        '
        Me.tgsOrderprocessingMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsOrderprocessingMode.Location = New System.Drawing.Point(3, 50)
        Me.tgsOrderprocessingMode.Name = "tgsOrderprocessingMode"
        Me.tgsOrderprocessingMode.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsOrderprocessingMode.OffText = "Single at a time"
        Me.tgsOrderprocessingMode.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsOrderprocessingMode.OnText = "Multiple"
        Me.tgsOrderprocessingMode.Size = New System.Drawing.Size(197, 41)
        Me.tgsOrderprocessingMode.TabIndex = 1
        Me.tgsOrderprocessingMode.Visible = False
        '
        'QuotationProcessingMode
        '
        Me.QuotationProcessingMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuotationProcessingMode.Location = New System.Drawing.Point(206, 50)
        Me.QuotationProcessingMode.Name = "QuotationProcessingMode"
        Me.QuotationProcessingMode.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuotationProcessingMode.OffText = "Single at a time"
        Me.QuotationProcessingMode.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuotationProcessingMode.OnText = "Multiple"
        Me.QuotationProcessingMode.Size = New System.Drawing.Size(198, 41)
        Me.QuotationProcessingMode.TabIndex = 2
        Me.QuotationProcessingMode.Visible = False
        '
        'tbAccounts
        '
        Me.tbAccounts.Controls.Add(Me.panelAccounts)
        Me.tbAccounts.Location = New System.Drawing.Point(4, 26)
        Me.tbAccounts.Name = "tbAccounts"
        Me.tbAccounts.Size = New System.Drawing.Size(753, 456)
        Me.tbAccounts.TabIndex = 5
        Me.tbAccounts.Text = "Accounts"
        Me.tbAccounts.UseVisualStyleBackColor = True
        '
        'panelAccounts
        '
        Me.panelAccounts.ColumnCount = 2
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelAccounts.Controls.Add(Me.tgsVerticalStatements, 0, 3)
        Me.panelAccounts.Controls.Add(Me.lblCustomerAccountGroup, 1, 0)
        Me.panelAccounts.Controls.Add(Me.lblDayBookPrefix, 0, 0)
        Me.panelAccounts.Controls.Add(Me.tgsDayBookPrefix, 0, 1)
        Me.panelAccounts.Controls.Add(Me.lblVerticalstatements, 0, 2)
        Me.panelAccounts.Controls.Add(Me.lblSupplierAccountGroups, 1, 5)
        Me.panelAccounts.Controls.Add(Me.ToolStripContainer1, 0, 6)
        Me.panelAccounts.Controls.Add(Me.chkLCustomerAccGrps, 1, 1)
        Me.panelAccounts.Controls.Add(Me.chkLSupplierAccgrps, 1, 6)
        Me.panelAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelAccounts.Location = New System.Drawing.Point(0, 0)
        Me.panelAccounts.Name = "panelAccounts"
        Me.panelAccounts.RowCount = 7
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.790646!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.017817!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.681514!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.240535!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 23.16258!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.345212!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 44.098!))
        Me.panelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelAccounts.Size = New System.Drawing.Size(753, 456)
        Me.panelAccounts.TabIndex = 0
        '
        'tgsVerticalStatements
        '
        Me.tgsVerticalStatements.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsVerticalStatements.Location = New System.Drawing.Point(3, 95)
        Me.tgsVerticalStatements.Name = "tgsVerticalStatements"
        Me.tgsVerticalStatements.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsVerticalStatements.OffText = "Vertical Statements of Accounts Disabled"
        Me.tgsVerticalStatements.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsVerticalStatements.OnText = "Vertical Statements of Accounts Enabled"
        Me.tgsVerticalStatements.Size = New System.Drawing.Size(370, 31)
        Me.tgsVerticalStatements.TabIndex = 2
        '
        'lblCustomerAccountGroup
        '
        Me.lblCustomerAccountGroup.AutoSize = True
        Me.lblCustomerAccountGroup.DisableRightButtonSwap = False
        Me.lblCustomerAccountGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCustomerAccountGroup.Location = New System.Drawing.Point(379, 9)
        Me.lblCustomerAccountGroup.Name = "lblCustomerAccountGroup"
        Me.lblCustomerAccountGroup.SecondaryText = Nothing
        Me.lblCustomerAccountGroup.Size = New System.Drawing.Size(371, 17)
        Me.lblCustomerAccountGroup.TabIndex = 1
        Me.lblCustomerAccountGroup.Text = "Customer Account groups"
        '
        'lblDayBookPrefix
        '
        Me.lblDayBookPrefix.AutoSize = True
        Me.lblDayBookPrefix.DisableRightButtonSwap = False
        Me.lblDayBookPrefix.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDayBookPrefix.Location = New System.Drawing.Point(3, 9)
        Me.lblDayBookPrefix.Name = "lblDayBookPrefix"
        Me.lblDayBookPrefix.SecondaryText = Nothing
        Me.lblDayBookPrefix.Size = New System.Drawing.Size(370, 17)
        Me.lblDayBookPrefix.TabIndex = 2
        Me.lblDayBookPrefix.Text = "Day Book Prefix To && By or Dr CR "
        '
        'tgsDayBookPrefix
        '
        Me.tgsDayBookPrefix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsDayBookPrefix.Location = New System.Drawing.Point(3, 29)
        Me.tgsDayBookPrefix.Name = "tgsDayBookPrefix"
        Me.tgsDayBookPrefix.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsDayBookPrefix.OffText = "To & By Prefix In DayBook"
        Me.tgsDayBookPrefix.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsDayBookPrefix.OnText = "Dr Cr Prefix In DayBook"
        Me.tgsDayBookPrefix.Size = New System.Drawing.Size(370, 30)
        Me.tgsDayBookPrefix.TabIndex = 1
        '
        'lblVerticalstatements
        '
        Me.lblVerticalstatements.AutoSize = True
        Me.lblVerticalstatements.DisableRightButtonSwap = False
        Me.lblVerticalstatements.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblVerticalstatements.Location = New System.Drawing.Point(3, 75)
        Me.lblVerticalstatements.Name = "lblVerticalstatements"
        Me.lblVerticalstatements.SecondaryText = Nothing
        Me.lblVerticalstatements.Size = New System.Drawing.Size(370, 17)
        Me.lblVerticalstatements.TabIndex = 4
        Me.lblVerticalstatements.Text = "Vertical Statements of Accounts"
        '
        'lblSupplierAccountGroups
        '
        Me.lblSupplierAccountGroups.AutoSize = True
        Me.lblSupplierAccountGroups.DisableRightButtonSwap = False
        Me.lblSupplierAccountGroups.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSupplierAccountGroups.Location = New System.Drawing.Point(379, 240)
        Me.lblSupplierAccountGroups.Name = "lblSupplierAccountGroups"
        Me.lblSupplierAccountGroups.SecondaryText = Nothing
        Me.lblSupplierAccountGroups.Size = New System.Drawing.Size(371, 17)
        Me.lblSupplierAccountGroups.TabIndex = 7
        Me.lblSupplierAccountGroups.Text = "Supplier Account groups"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(8, 0)
        Me.ToolStripContainer1.Location = New System.Drawing.Point(3, 260)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(8, 8)
        Me.ToolStripContainer1.TabIndex = 9
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'chkLCustomerAccGrps
        '
        Me.chkLCustomerAccGrps.CheckOnClick = True
        Me.chkLCustomerAccGrps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkLCustomerAccGrps.FocusBackColor = System.Drawing.Color.White
        Me.chkLCustomerAccGrps.FocusForeColor = System.Drawing.Color.Black
        Me.chkLCustomerAccGrps.FormattingEnabled = True
        Me.chkLCustomerAccGrps.Location = New System.Drawing.Point(379, 29)
        Me.chkLCustomerAccGrps.Name = "chkLCustomerAccGrps"
        Me.panelAccounts.SetRowSpan(Me.chkLCustomerAccGrps, 4)
        Me.chkLCustomerAccGrps.Size = New System.Drawing.Size(371, 201)
        Me.chkLCustomerAccGrps.StrictItemSelect = False
        Me.chkLCustomerAccGrps.TabIndex = 10
        '
        'chkLSupplierAccgrps
        '
        Me.chkLSupplierAccgrps.CheckOnClick = True
        Me.chkLSupplierAccgrps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkLSupplierAccgrps.FocusBackColor = System.Drawing.Color.White
        Me.chkLSupplierAccgrps.FocusForeColor = System.Drawing.Color.Black
        Me.chkLSupplierAccgrps.FormattingEnabled = True
        Me.chkLSupplierAccgrps.Location = New System.Drawing.Point(379, 260)
        Me.chkLSupplierAccgrps.Name = "chkLSupplierAccgrps"
        Me.chkLSupplierAccgrps.Size = New System.Drawing.Size(371, 193)
        Me.chkLSupplierAccgrps.StrictItemSelect = False
        Me.chkLSupplierAccgrps.TabIndex = 11
    End Sub

End Class
