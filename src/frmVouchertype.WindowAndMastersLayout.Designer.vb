Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVouchertype))
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lstPrimaryCostCentre, 2)
        Me.lstPrimaryCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPrimaryCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.lstPrimaryCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.lstPrimaryCostCentre.FormattingEnabled = True
        Me.lstPrimaryCostCentre.Location = New System.Drawing.Point(3, 221)
        Me.lstPrimaryCostCentre.Name = "lstPrimaryCostCentre"
        Me.lstPrimaryCostCentre.Size = New System.Drawing.Size(469, 144)
        Me.lstPrimaryCostCentre.StrictItemSelect = False
        Me.lstPrimaryCostCentre.TabIndex = 11
        Me.lstSecondaryCostCentre.CheckOnClick = True
        Me.lstSecondaryCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSecondaryCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.lstSecondaryCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.lstSecondaryCostCentre.FormattingEnabled = True
        Me.lstSecondaryCostCentre.Location = New System.Drawing.Point(478, 221)
        Me.lstSecondaryCostCentre.Name = "lstSecondaryCostCentre"
        Me.lstSecondaryCostCentre.Size = New System.Drawing.Size(222, 144)
        Me.lstSecondaryCostCentre.StrictItemSelect = False
        Me.lstSecondaryCostCentre.TabIndex = 12
        Me.lstSecondaryCostCentre.Visible = False
        Me.lblPrimaryCostCentre.AutoSize = true
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblPrimaryCostCentre, 2)
        Me.lblPrimaryCostCentre.DisableRightButtonSwap = false
        Me.lblPrimaryCostCentre.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPrimaryCostCentre.Location = New System.Drawing.Point(3, 201)
        Me.lblPrimaryCostCentre.Name = "lblPrimaryCostCentre"
        Me.lblPrimaryCostCentre.SecondaryText = Nothing
        Me.lblPrimaryCostCentre.Size = New System.Drawing.Size(469, 17)
        Me.lblPrimaryCostCentre.TabIndex = 14
        Me.lblPrimaryCostCentre.Text = "Primary cost centre"
        Me.lblSecondaryCostCentre.AutoSize = true
        Me.lblSecondaryCostCentre.DisableRightButtonSwap = false
        Me.lblSecondaryCostCentre.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSecondaryCostCentre.Location = New System.Drawing.Point(478, 201)
        Me.lblSecondaryCostCentre.Name = "lblSecondaryCostCentre"
        Me.lblSecondaryCostCentre.SecondaryText = Nothing
        Me.lblSecondaryCostCentre.Size = New System.Drawing.Size(222, 17)
        Me.lblSecondaryCostCentre.TabIndex = 16
        Me.lblSecondaryCostCentre.Text = "Secondary cost centre"
        Me.lblSecondaryCostCentre.Visible = False
        Me.cboShortKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboShortKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShortKey.FocusBackColor = System.Drawing.Color.White
        Me.cboShortKey.FocusForeColor = System.Drawing.Color.Black
        Me.cboShortKey.FormattingEnabled = True
        Me.cboShortKey.Location = New System.Drawing.Point(266, 140)
        Me.cboShortKey.Name = "cboShortKey"
        Me.cboShortKey.Size = New System.Drawing.Size(206, 25)
        Me.cboShortKey.StrictItemSelect = False
        Me.cboShortKey.SuppressNavigation = False
        Me.cboShortKey.TabIndex = 7
        Me.lblShortCutKey.AutoSize = true
        Me.lblShortCutKey.DisableRightButtonSwap = false
        Me.lblShortCutKey.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblShortCutKey.Location = New System.Drawing.Point(266, 120)
        Me.lblShortCutKey.Name = "lblShortCutKey"
        Me.lblShortCutKey.SecondaryText = Nothing
        Me.lblShortCutKey.Size = New System.Drawing.Size(206, 17)
        Me.lblShortCutKey.TabIndex = 9
        Me.lblShortCutKey.Text = "Short Cut key"
        Me.btnInherit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInherit.Location = New System.Drawing.Point(266, 90)
        Me.btnInherit.Name = "btnInherit"
        Me.btnInherit.Size = New System.Drawing.Size(118, 25)
        Me.btnInherit.TabIndex = 4
        Me.btnInherit.TabStop = False
        Me.btnInherit.Text = "Inherit"
        Me.btnInherit.UseVisualStyleBackColor = True
        Me.txtEasyKey.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Int
        Me.txtEasyKey.DecimalPlaces = 0
        Me.txtEasyKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEasyKey.FocusBackColor = System.Drawing.Color.White
        Me.txtEasyKey.FocusForeColor = System.Drawing.Color.Black
        Me.txtEasyKey.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Italic)
        Me.txtEasyKey.ForeColor = System.Drawing.Color.Silver
        Me.txtEasyKey.InlineText = "Enter Short Key"
        Me.txtEasyKey.IsNegativeAllowed = false
        Me.txtEasyKey.Location = New System.Drawing.Point(478, 90)
        Me.txtEasyKey.MaxLines = 0R
        Me.txtEasyKey.MaxValue = 0R
        Me.txtEasyKey.MinValue = 0R
        Me.txtEasyKey.MyFont = New System.Drawing.Font("Segoe UI", 10!)
        Me.txtEasyKey.Name = "txtEasyKey"
        Me.txtEasyKey.ShowSearchButton = false
        Me.txtEasyKey.Size = New System.Drawing.Size(222, 25)
        Me.txtEasyKey.SuppressNavigation = False
        Me.txtEasyKey.TabIndex = 5
        Me.txtEasyKey.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._GeneralText
        Me.lblEasyKey.AutoSize = true
        Me.lblEasyKey.DisableRightButtonSwap = false
        Me.lblEasyKey.Location = New System.Drawing.Point(478, 72)
        Me.lblEasyKey.Name = "lblEasyKey"
        Me.lblEasyKey.SecondaryText = Nothing
        Me.lblEasyKey.Size = New System.Drawing.Size(57, 15)
        Me.lblEasyKey.TabIndex = 24
        Me.lblEasyKey.Text = "Easy key"
        Me.chkMobileVoucher.AutoSize = true
        Me.chkMobileVoucher.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkMobileVoucher.Location = New System.Drawing.Point(3, 171)
        Me.chkMobileVoucher.Name = "chkMobileVoucher"
        Me.chkMobileVoucher.Size = New System.Drawing.Size(257, 27)
        Me.chkMobileVoucher.TabIndex = 27
        Me.chkMobileVoucher.Text = "Mobile Voucher"
        Me.chkMobileVoucher.UseVisualStyleBackColor = True
        Me.LabelDCS11.AutoSize = true
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.LabelDCS11, 2)
        Me.LabelDCS11.DisableRightButtonSwap = false
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS11.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(469, 27)
        Me.LabelDCS11.TabIndex = 28
        Me.LabelDCS11.Text = "General Settings of the Voucher"
        Me.chkTouchMode.AutoSize = True
        Me.chkTouchMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkTouchMode.Location = New System.Drawing.Point(266, 171)
        Me.chkTouchMode.Name = "chkTouchMode"
        Me.chkTouchMode.Size = New System.Drawing.Size(206, 27)
        Me.chkTouchMode.TabIndex = 29
        Me.chkTouchMode.Text = "Touch Mode"
        Me.chkTouchMode.UseVisualStyleBackColor = True
        Me.TabPage2.Controls.Add(Me.TableLayoutPanelDCS21)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(709, 374)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Window"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TableLayoutPanelDCS21.ColumnCount = 1
        Me.TableLayoutPanelDCS21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS21.Controls.Add(Me.txtProperty, 0, 1)
        Me.TableLayoutPanelDCS21.Controls.Add(Me.DvgGeneralSetting, 0, 2)
        Me.TableLayoutPanelDCS21.Controls.Add(Me.LabelDCS12, 0, 0)
        Me.TableLayoutPanelDCS21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS21.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS21.Name = "TableLayoutPanelDCS21"
        Me.TableLayoutPanelDCS21.RowCount = 3
        Me.TableLayoutPanelDCS21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelDCS21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelDCS21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS21.Size = New System.Drawing.Size(703, 368)
        Me.TableLayoutPanelDCS21.TabIndex = 0
        Me.txtProperty.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Int
        Me.txtProperty.DecimalPlaces = 0
        Me.txtProperty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProperty.FocusBackColor = System.Drawing.Color.White
        Me.txtProperty.FocusForeColor = System.Drawing.Color.Black
        Me.txtProperty.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Italic)
        Me.txtProperty.ForeColor = System.Drawing.Color.Silver
        Me.txtProperty.InlineText = "Search general Settings"
        Me.txtProperty.IsNegativeAllowed = false
        Me.txtProperty.Location = New System.Drawing.Point(3, 33)
        Me.txtProperty.MaxLines = 0R
        Me.txtProperty.MaxValue = 0R
        Me.txtProperty.MinValue = 0R
        Me.txtProperty.MyFont = New System.Drawing.Font("Segoe UI", 10!)
        Me.txtProperty.Name = "txtProperty"
        Me.txtProperty.ShowSearchButton = True
        Me.txtProperty.Size = New System.Drawing.Size(697, 25)
        Me.txtProperty.SuppressNavigation = False
        Me.txtProperty.TabIndex = 18
        Me.txtProperty.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._GeneralText
        Me.DvgGeneralSetting.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DvgGeneralSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DvgGeneralSetting.Location = New System.Drawing.Point(3, 62)
        Me.DvgGeneralSetting.Name = "DvgGeneralSetting"
        Me.DvgGeneralSetting.Size = New System.Drawing.Size(697, 303)
        Me.DvgGeneralSetting.TabIndex = 28
        Me.LabelDCS12.AutoSize = true
        Me.LabelDCS12.DisableRightButtonSwap = false
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS12.Location = New System.Drawing.Point(3, 13)
        Me.LabelDCS12.Name = "LabelDCS12"
        Me.LabelDCS12.SecondaryText = Nothing
        Me.LabelDCS12.Size = New System.Drawing.Size(697, 17)
        Me.LabelDCS12.TabIndex = 29
        Me.LabelDCS12.Text = "Settings related how the voucher Behaves "
        Me.TabPage3.Controls.Add(Me.TableLayoutPanelDCS5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 49)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(709, 374)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "DefaultMasters"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TableLayoutPanelDCS5.ColumnCount = 5
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.61225!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 42.2569!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.962785!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.721489!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.44658!))
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblModeOfPayment, 0, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.CboMOP, 0, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.TgsBlnMOP, 1, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblTaxMode, 0, 2)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.cboTaxMode, 0, 3)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.TgsBlnTax, 1, 3)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblAgent, 0, 4)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.cboAgent, 0, 5)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.TgsBlnAgent, 1, 5)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblPriceList, 0, 6)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.cboPriceList, 0, 7)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.TgsBlnPricelist, 1, 7)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblSalesMan, 0, 8)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.cboSalesMan, 0, 9)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.TgsBlnSalesMan, 1, 9)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblPrintScheme, 0, 10)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.cboPrintScheme, 0, 11)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.TgsBlnPrintScheme, 1, 11)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lblPrintscheme2, 0, 12)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.cboPrintScheme2, 0, 13)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.tgsPrintScheme2, 1, 13)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnTErminalDevice, 4, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnWeighingMachine, 4, 5)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnPOleDisplay, 4, 9)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.LabelDCS5, 2, 10)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.txtPrintCopies, 2, 11)
        Me.TableLayoutPanelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        Me.TableLayoutPanelDCS5.RowCount = 14
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.848101!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.329114!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS5.Size = New System.Drawing.Size(709, 374)
        Me.TableLayoutPanelDCS5.TabIndex = 0
        Me.lblModeOfPayment.AutoSize = true
        Me.lblModeOfPayment.DisableRightButtonSwap = false
        Me.lblModeOfPayment.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblModeOfPayment.Location = New System.Drawing.Point(3, 9)
        Me.lblModeOfPayment.Name = "lblModeOfPayment"
        Me.lblModeOfPayment.SecondaryText = Nothing
        Me.lblModeOfPayment.Size = New System.Drawing.Size(211, 17)
        Me.lblModeOfPayment.TabIndex = 0
        Me.lblModeOfPayment.Text = "Mode of Payment (Default)"
        Me.CboMOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CboMOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMOP.FocusBackColor = System.Drawing.Color.White
        Me.CboMOP.FocusForeColor = System.Drawing.Color.Black
        Me.CboMOP.FormattingEnabled = True
        Me.CboMOP.Location = New System.Drawing.Point(3, 29)
        Me.CboMOP.Name = "CboMOP"
        Me.CboMOP.Size = New System.Drawing.Size(211, 25)
        Me.CboMOP.StrictItemSelect = False
        Me.CboMOP.SuppressNavigation = False
        Me.CboMOP.TabIndex = 1
        Me.TgsBlnMOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TgsBlnMOP.Location = New System.Drawing.Point(220, 29)
        Me.TgsBlnMOP.Name = "TgsBlnMOP"
        Me.TgsBlnMOP.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnMOP.OffText = "User Selectable"
        Me.TgsBlnMOP.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnMOP.OnText = "Locked With Default"
        Me.TgsBlnMOP.Size = New System.Drawing.Size(293, 23)
        Me.TgsBlnMOP.TabIndex = 2
        Me.lblTaxMode.AutoSize = true
        Me.lblTaxMode.DisableRightButtonSwap = false
        Me.lblTaxMode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTaxMode.Location = New System.Drawing.Point(3, 61)
        Me.lblTaxMode.Name = "lblTaxMode"
        Me.lblTaxMode.SecondaryText = Nothing
        Me.lblTaxMode.Size = New System.Drawing.Size(211, 17)
        Me.lblTaxMode.TabIndex = 3
        Me.lblTaxMode.Text = "Tax Mode (Default)"
        Me.cboTaxMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTaxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxMode.FocusBackColor = System.Drawing.Color.White
        Me.cboTaxMode.FocusForeColor = System.Drawing.Color.Black
        Me.cboTaxMode.FormattingEnabled = True
        Me.cboTaxMode.Items.AddRange(New Object() {"<None>", "GST", "VAT"})
        Me.cboTaxMode.Location = New System.Drawing.Point(3, 81)
        Me.cboTaxMode.Name = "cboTaxMode"
        Me.cboTaxMode.Size = New System.Drawing.Size(211, 25)
        Me.cboTaxMode.StrictItemSelect = False
        Me.cboTaxMode.SuppressNavigation = False
        Me.cboTaxMode.TabIndex = 2
        Me.TgsBlnTax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TgsBlnTax.Location = New System.Drawing.Point(220, 81)
        Me.TgsBlnTax.Name = "TgsBlnTax"
        Me.TgsBlnTax.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnTax.OffText = "User Selectable"
        Me.TgsBlnTax.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnTax.OnText = "Locked With Default"
        Me.TgsBlnTax.Size = New System.Drawing.Size(293, 20)
        Me.TgsBlnTax.TabIndex = 5
        Me.lblAgent.AutoSize = true
        Me.lblAgent.DisableRightButtonSwap = false
        Me.lblAgent.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAgent.Location = New System.Drawing.Point(3, 113)
        Me.lblAgent.Name = "lblAgent"
        Me.lblAgent.SecondaryText = Nothing
        Me.lblAgent.Size = New System.Drawing.Size(211, 17)
        Me.lblAgent.TabIndex = 6
        Me.lblAgent.Text = "Agent(Default)"
        Me.cboAgent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboAgent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAgent.FocusBackColor = System.Drawing.Color.White
        Me.cboAgent.FocusForeColor = System.Drawing.Color.Black
        Me.cboAgent.FormattingEnabled = True
        Me.cboAgent.Location = New System.Drawing.Point(3, 133)
        Me.cboAgent.Name = "cboAgent"
        Me.cboAgent.Size = New System.Drawing.Size(211, 25)
        Me.cboAgent.StrictItemSelect = False
        Me.cboAgent.SuppressNavigation = False
        Me.cboAgent.TabIndex = 3
        Me.TgsBlnAgent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TgsBlnAgent.Location = New System.Drawing.Point(220, 133)
        Me.TgsBlnAgent.Name = "TgsBlnAgent"
        Me.TgsBlnAgent.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnAgent.OffText = "User Selectable"
        Me.TgsBlnAgent.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnAgent.OnText = "Locked With Default"
        Me.TgsBlnAgent.Size = New System.Drawing.Size(293, 20)
        Me.TgsBlnAgent.TabIndex = 8
        Me.lblPriceList.AutoSize = true
        Me.lblPriceList.DisableRightButtonSwap = false
        Me.lblPriceList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPriceList.Location = New System.Drawing.Point(3, 165)
        Me.lblPriceList.Name = "lblPriceList"
        Me.lblPriceList.SecondaryText = Nothing
        Me.lblPriceList.Size = New System.Drawing.Size(211, 17)
        Me.lblPriceList.TabIndex = 9
        Me.lblPriceList.Text = "Price List(Default)"
        Me.cboPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPriceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriceList.FocusBackColor = System.Drawing.Color.White
        Me.cboPriceList.FocusForeColor = System.Drawing.Color.Black
        Me.cboPriceList.FormattingEnabled = True
        Me.cboPriceList.Location = New System.Drawing.Point(3, 185)
        Me.cboPriceList.Name = "cboPriceList"
        Me.cboPriceList.Size = New System.Drawing.Size(211, 25)
        Me.cboPriceList.StrictItemSelect = False
        Me.cboPriceList.SuppressNavigation = False
        Me.cboPriceList.TabIndex = 4
        Me.TgsBlnPricelist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TgsBlnPricelist.Location = New System.Drawing.Point(220, 185)
        Me.TgsBlnPricelist.Name = "TgsBlnPricelist"
        Me.TgsBlnPricelist.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnPricelist.OffText = "User Selectable"
        Me.TgsBlnPricelist.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnPricelist.OnText = "Locked With Default"
        Me.TgsBlnPricelist.Size = New System.Drawing.Size(293, 20)
        Me.TgsBlnPricelist.TabIndex = 11
        Me.lblSalesMan.AutoSize = true
        Me.lblSalesMan.DisableRightButtonSwap = false
        Me.lblSalesMan.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSalesMan.Location = New System.Drawing.Point(3, 217)
        Me.lblSalesMan.Name = "lblSalesMan"
        Me.lblSalesMan.SecondaryText = Nothing
        Me.lblSalesMan.Size = New System.Drawing.Size(211, 17)
        Me.lblSalesMan.TabIndex = 12
        Me.lblSalesMan.Text = "Sales Man(Default)"
        Me.cboSalesMan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSalesMan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSalesMan.FocusBackColor = System.Drawing.Color.White
        Me.cboSalesMan.FocusForeColor = System.Drawing.Color.Black
        Me.cboSalesMan.FormattingEnabled = True
        Me.cboSalesMan.Location = New System.Drawing.Point(3, 237)
        Me.cboSalesMan.Name = "cboSalesMan"
        Me.cboSalesMan.Size = New System.Drawing.Size(211, 25)
        Me.cboSalesMan.StrictItemSelect = False
        Me.cboSalesMan.SuppressNavigation = False
        Me.cboSalesMan.TabIndex = 5
        Me.TgsBlnSalesMan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TgsBlnSalesMan.Location = New System.Drawing.Point(220, 237)
        Me.TgsBlnSalesMan.Name = "TgsBlnSalesMan"
        Me.TgsBlnSalesMan.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnSalesMan.OffText = "User Selectable"
        Me.TgsBlnSalesMan.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnSalesMan.OnText = "Locked With Default"
        Me.TgsBlnSalesMan.Size = New System.Drawing.Size(293, 20)
        Me.TgsBlnSalesMan.TabIndex = 14
        Me.lblPrintScheme.AutoSize = True
        Me.lblPrintScheme.DisableRightButtonSwap = False
        Me.lblPrintScheme.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPrintScheme.Location = New System.Drawing.Point(3, 269)
        Me.lblPrintScheme.Name = "lblPrintScheme"
        Me.lblPrintScheme.SecondaryText = Nothing
        Me.lblPrintScheme.Size = New System.Drawing.Size(211, 17)
        Me.lblPrintScheme.TabIndex = 15
        Me.lblPrintScheme.Text = "Print Scheme1 (Default)"
        Me.cboPrintScheme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPrintScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrintScheme.FocusBackColor = System.Drawing.Color.White
        Me.cboPrintScheme.FocusForeColor = System.Drawing.Color.Black
        Me.cboPrintScheme.FormattingEnabled = True
        Me.cboPrintScheme.Location = New System.Drawing.Point(3, 289)
        Me.cboPrintScheme.Name = "cboPrintScheme"
        Me.cboPrintScheme.Size = New System.Drawing.Size(211, 25)
        Me.cboPrintScheme.StrictItemSelect = False
        Me.cboPrintScheme.SuppressNavigation = False
        Me.cboPrintScheme.TabIndex = 6
        Me.TgsBlnPrintScheme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TgsBlnPrintScheme.Location = New System.Drawing.Point(220, 289)
        Me.TgsBlnPrintScheme.Name = "TgsBlnPrintScheme"
        Me.TgsBlnPrintScheme.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnPrintScheme.OffText = "User Selectable"
        Me.TgsBlnPrintScheme.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsBlnPrintScheme.OnText = "Locked With Default"
        Me.TgsBlnPrintScheme.Size = New System.Drawing.Size(293, 20)
        Me.TgsBlnPrintScheme.TabIndex = 17
        Me.lblPrintscheme2.AutoSize = True
        Me.lblPrintscheme2.DisableRightButtonSwap = False
        Me.lblPrintscheme2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPrintscheme2.Location = New System.Drawing.Point(3, 321)
        Me.lblPrintscheme2.Name = "lblPrintscheme2"
        Me.lblPrintscheme2.SecondaryText = Nothing
        Me.lblPrintscheme2.Size = New System.Drawing.Size(211, 17)
        Me.lblPrintscheme2.TabIndex = 18
        Me.lblPrintscheme2.Text = "Print Scheme 2 (Default)"
        Me.lblPrintscheme2.Visible = False
        Me.cboPrintScheme2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPrintScheme2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrintScheme2.FocusBackColor = System.Drawing.Color.White
        Me.cboPrintScheme2.FocusForeColor = System.Drawing.Color.Black
        Me.cboPrintScheme2.FormattingEnabled = True
        Me.cboPrintScheme2.Location = New System.Drawing.Point(3, 341)
        Me.cboPrintScheme2.Name = "cboPrintScheme2"
        Me.cboPrintScheme2.Size = New System.Drawing.Size(211, 25)
        Me.cboPrintScheme2.StrictItemSelect = False
        Me.cboPrintScheme2.SuppressNavigation = False
        Me.cboPrintScheme2.TabIndex = 19
        Me.cboPrintScheme2.Visible = False
        Me.tgsPrintScheme2.Location = New System.Drawing.Point(220, 341)
        Me.tgsPrintScheme2.Name = "tgsPrintScheme2"
        Me.tgsPrintScheme2.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsPrintScheme2.OffText = "User Selectable"
        Me.tgsPrintScheme2.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsPrintScheme2.OnText = "Locked With Default"
        Me.tgsPrintScheme2.Size = New System.Drawing.Size(197, 22)
        Me.tgsPrintScheme2.TabIndex = 20
        Me.tgsPrintScheme2.Visible = False
        Me.btnTErminalDevice.Dock = DockStyle.Fill
        Me.btnTErminalDevice.Image = CType(resources.GetObject("btnTErminalDevice.Image"), System.Drawing.Image)
        Me.btnTErminalDevice.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTErminalDevice.Location = New System.Drawing.Point(594, 29)
        Me.btnTErminalDevice.Name = "btnTErminalDevice"
        Me.TableLayoutPanelDCS5.SetRowSpan(Me.btnTErminalDevice, 4)
        Me.btnTErminalDevice.Size = New System.Drawing.Size(112, 98)
        Me.btnTErminalDevice.TabIndex = 21
        Me.btnTErminalDevice.Text = "Weighing Machine with Barcode"
        Me.btnTErminalDevice.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTErminalDevice.UseVisualStyleBackColor = True
        Me.btnWeighingMachine.Dock = DockStyle.Fill
        Me.btnWeighingMachine.Image = CType(resources.GetObject("btnWeighingMachine.Image"), System.Drawing.Image)
        Me.btnWeighingMachine.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnWeighingMachine.Location = New System.Drawing.Point(594, 133)
        Me.btnWeighingMachine.Name = "btnWeighingMachine"
        Me.TableLayoutPanelDCS5.SetRowSpan(Me.btnWeighingMachine, 4)
        Me.btnWeighingMachine.Size = New System.Drawing.Size(112, 98)
        Me.btnWeighingMachine.TabIndex = 22
        Me.btnWeighingMachine.Text = "Weighing Machine"
        Me.btnWeighingMachine.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWeighingMachine.UseVisualStyleBackColor = True
        Me.btnPOleDisplay.Dock = DockStyle.Fill
        Me.btnPOleDisplay.Image = CType(resources.GetObject("btnPOleDisplay.Image"), System.Drawing.Image)
        Me.btnPOleDisplay.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPOleDisplay.Location = New System.Drawing.Point(594, 237)
        Me.btnPOleDisplay.Name = "btnPOleDisplay"
        Me.TableLayoutPanelDCS5.SetRowSpan(Me.btnPOleDisplay, 4)
        Me.btnPOleDisplay.Size = New System.Drawing.Size(112, 98)
        Me.btnPOleDisplay.TabIndex = 23
        Me.btnPOleDisplay.Text = "Pole Display"
        Me.btnPOleDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPOleDisplay.UseVisualStyleBackColor = True
        Me.LabelDCS5.AutoSize = True
        Me.TableLayoutPanelDCS5.SetColumnSpan(Me.LabelDCS5, 2)
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS5.Location = New System.Drawing.Point(519, 269)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(69, 17)
        Me.LabelDCS5.TabIndex = 24
        Me.LabelDCS5.Text = "Copies"
        Me.TableLayoutPanelDCS5.SetColumnSpan(Me.txtPrintCopies, 2)
        Me.txtPrintCopies.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Int
        Me.txtPrintCopies.DecimalPlaces = 0
        Me.txtPrintCopies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrintCopies.FocusBackColor = System.Drawing.Color.White
        Me.txtPrintCopies.FocusForeColor = System.Drawing.Color.Black
        Me.txtPrintCopies.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Italic)
        Me.txtPrintCopies.ForeColor = System.Drawing.Color.Silver
        Me.txtPrintCopies.InlineText = Nothing
        Me.txtPrintCopies.IsNegativeAllowed = False
        Me.txtPrintCopies.Location = New System.Drawing.Point(519, 289)
        Me.txtPrintCopies.MaxLines = 0R
        Me.txtPrintCopies.MaxValue = 0R
        Me.txtPrintCopies.MinValue = 0R
        Me.txtPrintCopies.MyFont = New System.Drawing.Font("Segoe UI", 10!)
        Me.txtPrintCopies.Name = "txtPrintCopies"
        Me.txtPrintCopies.ShowSearchButton = False
        Me.txtPrintCopies.Size = New System.Drawing.Size(69, 25)
        Me.txtPrintCopies.SuppressNavigation = False
        Me.txtPrintCopies.TabIndex = 25
        Me.txtPrintCopies.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat._GeneralText
        Me.TabPage4.Controls.Add(Me.panelColorPicker)
        Me.TabPage4.Controls.Add(Me.DcsColurPanel)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(709, 374)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Grid Col Width"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.panelColorPicker.ColumnCount = 1
        Me.panelColorPicker.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelColorPicker.Controls.Add(Me.LabelDCS8, 0, 1)
        Me.panelColorPicker.Controls.Add(Me.CmbColor, 0, 2)
        Me.panelColorPicker.Controls.Add(Me.LabelDCS9, 0, 0)
        Me.panelColorPicker.Location = New System.Drawing.Point(454, 34)
        Me.panelColorPicker.Name = "panelColorPicker"
        Me.panelColorPicker.RowCount = 3
        Me.panelColorPicker.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.panelColorPicker.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.13514!))
        Me.panelColorPicker.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 64.86486!))
        Me.panelColorPicker.Size = New System.Drawing.Size(249, 88)
        Me.panelColorPicker.TabIndex = 1
        Me.panelColorPicker.Visible = False
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS8.Location = New System.Drawing.Point(3, 32)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(243, 17)
        Me.LabelDCS8.TabIndex = 85
        Me.LabelDCS8.Text = "Choose Custom Color"
        Me.CmbColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbColor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbColor.FormattingEnabled = True
        Me.CmbColor.Location = New System.Drawing.Point(3, 52)
        Me.CmbColor.Name = "CmbColor"
        Me.CmbColor.Size = New System.Drawing.Size(243, 25)
        Me.CmbColor.TabIndex = 84
        Me.CmbColor.Visible = False
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.BackColor = System.Drawing.Color.Black
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS9.ForeColor = System.Drawing.Color.White
        Me.LabelDCS9.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(243, 29)
        Me.LabelDCS9.TabIndex = 86
        Me.LabelDCS9.Text = "Select the Color"
        Me.DcsColurPanel.ColumnCount = 4
        Me.DcsColurPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.84994!))
        Me.DcsColurPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.82979!))
        Me.DcsColurPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.24823!))
        Me.DcsColurPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.69028!))
        Me.DcsColurPanel.Controls.Add(Me.LabelDCS7, 2, 0)
        Me.DcsColurPanel.Controls.Add(Me.lblColwidthIten, 0, 0)
        Me.DcsColurPanel.Controls.Add(Me.btnReset, 1, 0)
        Me.DcsColurPanel.Controls.Add(Me.PanelColorSetting, 2, 2)
        Me.DcsColurPanel.Controls.Add(Me.tgsEnableCustColor, 3, 0)
        Me.DcsColurPanel.Controls.Add(Me.LabelDCS10, 2, 1)
        Me.DcsColurPanel.Controls.Add(Me.DgvColWidth, 0, 1)
        Me.DcsColurPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DcsColurPanel.Location = New System.Drawing.Point(0, 0)
        Me.DcsColurPanel.Name = "DcsColurPanel"
        Me.DcsColurPanel.RowCount = 14
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.49733!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 2.406417!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.DcsColurPanel.Size = New System.Drawing.Size(709, 374)
        Me.DcsColurPanel.TabIndex = 0
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS7.Location = New System.Drawing.Point(348, 0)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(173, 43)
        Me.LabelDCS7.TabIndex = 89
        Me.LabelDCS7.Text = "Custom Color:"
        Me.LabelDCS7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblColwidthIten.AutoSize = True
        Me.lblColwidthIten.DisableRightButtonSwap = False
        Me.lblColwidthIten.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblColwidthIten.Location = New System.Drawing.Point(3, 26)
        Me.lblColwidthIten.Name = "lblColwidthIten"
        Me.lblColwidthIten.SecondaryText = Nothing
        Me.lblColwidthIten.Size = New System.Drawing.Size(170, 17)
        Me.lblColwidthIten.TabIndex = 1
        Me.lblColwidthIten.Text = "Colum width of Item Grid:"
        Me.btnReset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Image = CType(resources.GetObject("btnReset.Image"), System.Drawing.Image)
        Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReset.Location = New System.Drawing.Point(179, 3)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(163, 37)
        Me.btnReset.TabIndex = 60
        Me.btnReset.Text = "Reset Width"
        Me.btnReset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnReset.UseVisualStyleBackColor = True
        Me.PanelColorSetting.ColumnCount = 2
        Me.DcsColurPanel.SetColumnSpan(Me.PanelColorSetting, 2)
        Me.PanelColorSetting.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.32041!))
        Me.PanelColorSetting.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.67959!))
        Me.PanelColorSetting.Controls.Add(Me.lblContrastBackColor, 1, 11)
        Me.PanelColorSetting.Controls.Add(Me.lblselectedRowColor, 1, 1)
        Me.PanelColorSetting.Controls.Add(Me.lblselectedRow, 1, 0)
        Me.PanelColorSetting.Controls.Add(Me.LblShowHeaderGrid, 0, 3)
        Me.PanelColorSetting.Controls.Add(Me.LblShowGridColor, 0, 1)
        Me.PanelColorSetting.Controls.Add(Me.lblGridHeaderColor, 0, 2)
        Me.PanelColorSetting.Controls.Add(Me.LabelDCS4, 1, 10)
        Me.PanelColorSetting.Controls.Add(Me.lblFontColor, 1, 7)
        Me.PanelColorSetting.Controls.Add(Me.lblFondColour, 1, 6)
        Me.PanelColorSetting.Controls.Add(Me.LabelDCS3, 0, 10)
        Me.PanelColorSetting.Controls.Add(Me.lblGridCellColor, 0, 7)
        Me.PanelColorSetting.Controls.Add(Me.lblGridCellcolour, 0, 6)
        Me.PanelColorSetting.Controls.Add(Me.lblshowbackcolor, 0, 5)
        Me.PanelColorSetting.Controls.Add(Me.lblBackGroundColor, 0, 4)
        Me.PanelColorSetting.Controls.Add(Me.lblAlternateCellcolor, 1, 5)
        Me.PanelColorSetting.Controls.Add(Me.lblAlternatecolor, 1, 4)
        Me.PanelColorSetting.Controls.Add(Me.lblGridColor, 0, 0)
        Me.PanelColorSetting.Controls.Add(Me.lblHeaderFont, 1, 2)
        Me.PanelColorSetting.Controls.Add(Me.lblHeaderfontColor, 1, 3)
    End Sub
End Class
