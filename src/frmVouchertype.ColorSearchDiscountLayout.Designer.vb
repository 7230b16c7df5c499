Partial Class frmVouchertype
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.PanelColorSetting.Controls.Add(Me.lblGridWindowAreaCaption, 0, 9)
        Me.PanelColorSetting.Controls.Add(Me.lblWindowBackColor, 0, 11)
        Me.PanelColorSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelColorSetting.Location = New System.Drawing.Point(348, 55)
        Me.PanelColorSetting.Name = "PanelColorSetting"
        Me.PanelColorSetting.RowCount = 12
        Me.DcsColurPanel.SetRowSpan(Me.PanelColorSetting, 12)
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.PanelColorSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.PanelColorSetting.Size = New System.Drawing.Size(358, 316)
        Me.PanelColorSetting.TabIndex = 88
        Me.PanelColorSetting.Visible = False
        '
        'lblContrastBackColor
        '
        Me.lblContrastBackColor.AutoSize = True
        Me.lblContrastBackColor.BackColor = System.Drawing.Color.Transparent
        Me.lblContrastBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblContrastBackColor.DisableRightButtonSwap = False
        Me.lblContrastBackColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblContrastBackColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblContrastBackColor.Location = New System.Drawing.Point(175, 289)
        Me.lblContrastBackColor.Name = "lblContrastBackColor"
        Me.lblContrastBackColor.SecondaryText = Nothing
        Me.lblContrastBackColor.Size = New System.Drawing.Size(180, 27)
        Me.lblContrastBackColor.TabIndex = 87
        Me.lblContrastBackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblselectedRowColor
        '
        Me.lblselectedRowColor.AutoSize = True
        Me.lblselectedRowColor.BackColor = System.Drawing.Color.Transparent
        Me.lblselectedRowColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblselectedRowColor.DisableRightButtonSwap = False
        Me.lblselectedRowColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblselectedRowColor.Location = New System.Drawing.Point(175, 28)
        Me.lblselectedRowColor.Name = "lblselectedRowColor"
        Me.lblselectedRowColor.SecondaryText = Nothing
        Me.lblselectedRowColor.Size = New System.Drawing.Size(180, 28)
        Me.lblselectedRowColor.TabIndex = 77
        Me.lblselectedRowColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblselectedRow
        '
        Me.lblselectedRow.AutoSize = True
        Me.lblselectedRow.DisableRightButtonSwap = False
        Me.lblselectedRow.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblselectedRow.Location = New System.Drawing.Point(175, 11)
        Me.lblselectedRow.Name = "lblselectedRow"
        Me.lblselectedRow.SecondaryText = Nothing
        Me.lblselectedRow.Size = New System.Drawing.Size(180, 17)
        Me.lblselectedRow.TabIndex = 76
        Me.lblselectedRow.Text = "Selected row color"
        '
        'LblShowHeaderGrid
        '
        Me.LblShowHeaderGrid.AutoSize = True
        Me.LblShowHeaderGrid.BackColor = System.Drawing.Color.Transparent
        Me.LblShowHeaderGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblShowHeaderGrid.DisableRightButtonSwap = False
        Me.LblShowHeaderGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblShowHeaderGrid.Location = New System.Drawing.Point(3, 84)
        Me.LblShowHeaderGrid.Name = "LblShowHeaderGrid"
        Me.LblShowHeaderGrid.SecondaryText = Nothing
        Me.LblShowHeaderGrid.Size = New System.Drawing.Size(166, 28)
        Me.LblShowHeaderGrid.TabIndex = 65
        Me.LblShowHeaderGrid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblShowGridColor
        '
        Me.LblShowGridColor.AutoSize = True
        Me.LblShowGridColor.BackColor = System.Drawing.Color.Transparent
        Me.LblShowGridColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblShowGridColor.DisableRightButtonSwap = False
        Me.LblShowGridColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblShowGridColor.Location = New System.Drawing.Point(3, 28)
        Me.LblShowGridColor.Name = "LblShowGridColor"
        Me.LblShowGridColor.SecondaryText = Nothing
        Me.LblShowGridColor.Size = New System.Drawing.Size(166, 28)
        Me.LblShowGridColor.TabIndex = 64
        Me.LblShowGridColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGridHeaderColor
        '
        Me.lblGridHeaderColor.AutoSize = True
        Me.lblGridHeaderColor.DisableRightButtonSwap = False
        Me.lblGridHeaderColor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGridHeaderColor.Location = New System.Drawing.Point(3, 67)
        Me.lblGridHeaderColor.Name = "lblGridHeaderColor"
        Me.lblGridHeaderColor.SecondaryText = Nothing
        Me.lblGridHeaderColor.Size = New System.Drawing.Size(166, 17)
        Me.lblGridHeaderColor.TabIndex = 63
        Me.lblGridHeaderColor.Text = "Grid Header Color:"
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS4.Location = New System.Drawing.Point(175, 272)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(180, 17)
        Me.LabelDCS4.TabIndex = 85
        Me.LabelDCS4.Text = "Contrast Color for Panel"
        '
        'lblFontColor
        '
        Me.lblFontColor.AutoSize = True
        Me.lblFontColor.BackColor = System.Drawing.Color.Transparent
        Me.lblFontColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFontColor.DisableRightButtonSwap = False
        Me.lblFontColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFontColor.Location = New System.Drawing.Point(175, 196)
        Me.lblFontColor.Name = "lblFontColor"
        Me.lblFontColor.SecondaryText = Nothing
        Me.lblFontColor.Size = New System.Drawing.Size(180, 28)
        Me.lblFontColor.TabIndex = 80
        Me.lblFontColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFondColour
        '
        Me.lblFondColour.AutoSize = True
        Me.lblFondColour.DisableRightButtonSwap = False
        Me.lblFondColour.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFondColour.Location = New System.Drawing.Point(175, 179)
        Me.lblFondColour.Name = "lblFondColour"
        Me.lblFondColour.SecondaryText = Nothing
        Me.lblFondColour.Size = New System.Drawing.Size(180, 17)
        Me.lblFondColour.TabIndex = 81
        Me.lblFondColour.Text = "Grid Font Color"
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 272)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(166, 17)
        Me.LabelDCS3.TabIndex = 84
        Me.LabelDCS3.Text = "Window Back Color"
        '
        'lblGridCellColor
        '
        Me.lblGridCellColor.AutoSize = True
        Me.lblGridCellColor.BackColor = System.Drawing.Color.Transparent
        Me.lblGridCellColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGridCellColor.DisableRightButtonSwap = False
        Me.lblGridCellColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGridCellColor.Location = New System.Drawing.Point(3, 196)
        Me.lblGridCellColor.Name = "lblGridCellColor"
        Me.lblGridCellColor.SecondaryText = Nothing
        Me.lblGridCellColor.Size = New System.Drawing.Size(166, 28)
        Me.lblGridCellColor.TabIndex = 73
        Me.lblGridCellColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGridCellcolour
        '
        Me.lblGridCellcolour.AutoSize = True
        Me.lblGridCellcolour.DisableRightButtonSwap = False
        Me.lblGridCellcolour.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGridCellcolour.Location = New System.Drawing.Point(3, 179)
        Me.lblGridCellcolour.Name = "lblGridCellcolour"
        Me.lblGridCellcolour.SecondaryText = Nothing
        Me.lblGridCellcolour.Size = New System.Drawing.Size(166, 17)
        Me.lblGridCellcolour.TabIndex = 72
        Me.lblGridCellcolour.Text = "Grid Line Color"
        '
        'lblshowbackcolor
        '
        Me.lblshowbackcolor.AutoSize = True
        Me.lblshowbackcolor.BackColor = System.Drawing.Color.Transparent
        Me.lblshowbackcolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblshowbackcolor.DisableRightButtonSwap = False
        Me.lblshowbackcolor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblshowbackcolor.Location = New System.Drawing.Point(3, 140)
        Me.lblshowbackcolor.Name = "lblshowbackcolor"
        Me.lblshowbackcolor.SecondaryText = Nothing
        Me.lblshowbackcolor.Size = New System.Drawing.Size(166, 28)
        Me.lblshowbackcolor.TabIndex = 71
        Me.lblshowbackcolor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBackGroundColor
        '
        Me.lblBackGroundColor.AutoSize = True
        Me.lblBackGroundColor.DisableRightButtonSwap = False
        Me.lblBackGroundColor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblBackGroundColor.Location = New System.Drawing.Point(3, 123)
        Me.lblBackGroundColor.Name = "lblBackGroundColor"
        Me.lblBackGroundColor.SecondaryText = Nothing
        Me.lblBackGroundColor.Size = New System.Drawing.Size(166, 17)
        Me.lblBackGroundColor.TabIndex = 70
        Me.lblBackGroundColor.Text = "Background Color"
        '
        'lblAlternateCellcolor
        '
        Me.lblAlternateCellcolor.AutoSize = True
        Me.lblAlternateCellcolor.BackColor = System.Drawing.Color.Transparent
        Me.lblAlternateCellcolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlternateCellcolor.DisableRightButtonSwap = False
        Me.lblAlternateCellcolor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlternateCellcolor.Location = New System.Drawing.Point(175, 140)
        Me.lblAlternateCellcolor.Name = "lblAlternateCellcolor"
        Me.lblAlternateCellcolor.SecondaryText = Nothing
        Me.lblAlternateCellcolor.Size = New System.Drawing.Size(180, 28)
        Me.lblAlternateCellcolor.TabIndex = 75
        Me.lblAlternateCellcolor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAlternatecolor
        '
        Me.lblAlternatecolor.AutoSize = True
        Me.lblAlternatecolor.DisableRightButtonSwap = False
        Me.lblAlternatecolor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAlternatecolor.Location = New System.Drawing.Point(175, 123)
        Me.lblAlternatecolor.Name = "lblAlternatecolor"
        Me.lblAlternatecolor.SecondaryText = Nothing
        Me.lblAlternatecolor.Size = New System.Drawing.Size(180, 17)
        Me.lblAlternatecolor.TabIndex = 74
        Me.lblAlternatecolor.Text = "Alternate Cell Color"
        '
        'lblGridColor
        '
        Me.lblGridColor.AutoSize = True
        Me.lblGridColor.DisableRightButtonSwap = False
        Me.lblGridColor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGridColor.Location = New System.Drawing.Point(3, 11)
        Me.lblGridColor.Name = "lblGridColor"
        Me.lblGridColor.SecondaryText = Nothing
        Me.lblGridColor.Size = New System.Drawing.Size(166, 17)
        Me.lblGridColor.TabIndex = 62
        Me.lblGridColor.Text = "Default Row Color:"
        Me.lblGridColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHeaderFont
        '
        Me.lblHeaderFont.AutoSize = True
        Me.lblHeaderFont.DisableRightButtonSwap = False
        Me.lblHeaderFont.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHeaderFont.Location = New System.Drawing.Point(175, 67)
        Me.lblHeaderFont.Name = "lblHeaderFont"
        Me.lblHeaderFont.SecondaryText = Nothing
        Me.lblHeaderFont.Size = New System.Drawing.Size(180, 17)
        Me.lblHeaderFont.TabIndex = 78
        Me.lblHeaderFont.Text = "Header Font Color"
        '
        'lblHeaderfontColor
        '
        Me.lblHeaderfontColor.AutoSize = True
        Me.lblHeaderfontColor.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderfontColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderfontColor.DisableRightButtonSwap = False
        Me.lblHeaderfontColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeaderfontColor.Location = New System.Drawing.Point(175, 84)
        Me.lblHeaderfontColor.Name = "lblHeaderfontColor"
        Me.lblHeaderfontColor.SecondaryText = Nothing
        Me.lblHeaderfontColor.Size = New System.Drawing.Size(180, 28)
        Me.lblHeaderfontColor.TabIndex = 79
        Me.lblHeaderfontColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGridWindowAreaCaption
        '
        Me.lblGridWindowAreaCaption.AutoSize = True
        Me.lblGridWindowAreaCaption.BackColor = System.Drawing.Color.Black
        Me.PanelColorSetting.SetColumnSpan(Me.lblGridWindowAreaCaption, 2)
        Me.lblGridWindowAreaCaption.DisableRightButtonSwap = False
        Me.lblGridWindowAreaCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGridWindowAreaCaption.ForeColor = System.Drawing.Color.White
        Me.lblGridWindowAreaCaption.Location = New System.Drawing.Point(3, 233)
        Me.lblGridWindowAreaCaption.Name = "lblGridWindowAreaCaption"
        Me.lblGridWindowAreaCaption.SecondaryText = Nothing
        Me.lblGridWindowAreaCaption.Size = New System.Drawing.Size(352, 28)
        Me.lblGridWindowAreaCaption.TabIndex = 88
        Me.lblGridWindowAreaCaption.Text = "Window Color Setting Section"
        '
        'lblWindowBackColor
        '
        Me.lblWindowBackColor.AutoSize = True
        Me.lblWindowBackColor.BackColor = System.Drawing.Color.Transparent
        Me.lblWindowBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWindowBackColor.DisableRightButtonSwap = False
        Me.lblWindowBackColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWindowBackColor.Location = New System.Drawing.Point(3, 289)
        Me.lblWindowBackColor.Name = "lblWindowBackColor"
        Me.lblWindowBackColor.SecondaryText = Nothing
        Me.lblWindowBackColor.Size = New System.Drawing.Size(166, 27)
        Me.lblWindowBackColor.TabIndex = 86
        Me.lblWindowBackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tgsEnableCustColor
        '
        Me.tgsEnableCustColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsEnableCustColor.Location = New System.Drawing.Point(527, 3)
        Me.tgsEnableCustColor.Name = "tgsEnableCustColor"
        Me.tgsEnableCustColor.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsEnableCustColor.OffText = "Disable Custom Color"
        Me.tgsEnableCustColor.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsEnableCustColor.OnText = "Enable Custom Color"
        Me.tgsEnableCustColor.Size = New System.Drawing.Size(179, 37)
        Me.tgsEnableCustColor.TabIndex = 90
        '
        'LabelDCS10
        '
        Me.LabelDCS10.AutoSize = True
        Me.LabelDCS10.BackColor = System.Drawing.Color.Black
        Me.DcsColurPanel.SetColumnSpan(Me.LabelDCS10, 2)
        Me.LabelDCS10.DisableRightButtonSwap = False
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS10.ForeColor = System.Drawing.Color.White
        Me.LabelDCS10.Location = New System.Drawing.Point(348, 43)
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.SecondaryText = Nothing
        Me.LabelDCS10.Size = New System.Drawing.Size(358, 9)
        Me.LabelDCS10.TabIndex = 91
        Me.LabelDCS10.Text = "Grid Color Setting Section"
        '
        'DgvColWidth
        '
        Me.DgvColWidth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvColWidth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemFields, Me.myWidth})
        Me.DcsColurPanel.SetColumnSpan(Me.DgvColWidth, 2)
        Me.DgvColWidth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvColWidth.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DgvColWidth.Location = New System.Drawing.Point(3, 46)
        Me.DgvColWidth.Name = "DgvColWidth"
        Me.DcsColurPanel.SetRowSpan(Me.DgvColWidth, 13)
        Me.DgvColWidth.Size = New System.Drawing.Size(339, 325)
        Me.DgvColWidth.TabIndex = 92
        '
        'ItemFields
        '
        Me.ItemFields.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemFields.HeaderText = "ItemFields"
        Me.ItemFields.Name = "ItemFields"
        Me.ItemFields.ReadOnly = True
        '
        'myWidth
        '
        Me.myWidth.HeaderText = "Width"
        Me.myWidth.Name = "myWidth"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanelDCS12)
        Me.TabPage5.Location = New System.Drawing.Point(4, 49)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(709, 374)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Virtua Search"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS12
        '
        Me.TableLayoutPanelDCS12.ColumnCount = 3
        Me.TableLayoutPanelDCS12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.81553!))
        Me.TableLayoutPanelDCS12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.95167!))
        Me.TableLayoutPanelDCS12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.2328!))
        Me.TableLayoutPanelDCS12.Controls.Add(Me.DGVConfig, 0, 2)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.lblItemSearch, 0, 0)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.Label1, 2, 2)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.cbobehavourMode, 2, 3)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.cboDefaultCriteria, 2, 1)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.chkAdvanceSmart, 0, 8)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.txtSmartSql, 1, 8)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.cboenterbehavour, 2, 5)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.LabelDCS1, 2, 4)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.lblCursorFocus, 2, 6)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.cboCursorFocus, 2, 7)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.LabelDCS13, 0, 1)
        Me.TableLayoutPanelDCS12.Controls.Add(Me.chkHideZeroQtyFromVirtuaSearch, 2, 8)
        Me.TableLayoutPanelDCS12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS12.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS12.Name = "TableLayoutPanelDCS12"
        Me.TableLayoutPanelDCS12.RowCount = 10
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.297794!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.323232!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.86869!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.59559!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.297794!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.59559!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.297794!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.59446!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.87657!))
        Me.TableLayoutPanelDCS12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS12.Size = New System.Drawing.Size(709, 374)
        Me.TableLayoutPanelDCS12.TabIndex = 0
        '
        'DGVConfig
        '
        Me.DGVConfig.AllowDrop = True
        Me.DGVConfig.AllowUserToAddRows = False
        Me.DGVConfig.AllowUserToOrderColumns = True
        Me.DGVConfig.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DGVConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVConfig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column2})
        Me.TableLayoutPanelDCS12.SetColumnSpan(Me.DGVConfig, 2)
        Me.DGVConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVConfig.Location = New System.Drawing.Point(3, 53)
        Me.DGVConfig.Name = "DGVConfig"
        Me.TableLayoutPanelDCS12.SetRowSpan(Me.DGVConfig, 6)
        Me.DGVConfig.Size = New System.Drawing.Size(311, 232)
        Me.DGVConfig.TabIndex = 2
        '
        'Column3
        '
        Me.Column3.Frozen = True
        Me.Column3.HeaderText = "Criteria"
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 200
        '
        'Column2
        '
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "Visibility"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'lblItemSearch
        '
        Me.lblItemSearch.AutoSize = True
        Me.TableLayoutPanelDCS12.SetColumnSpan(Me.lblItemSearch, 2)
        Me.lblItemSearch.DisableRightButtonSwap = False
        Me.lblItemSearch.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblItemSearch.Location = New System.Drawing.Point(3, 8)
        Me.lblItemSearch.Name = "lblItemSearch"
        Me.lblItemSearch.SecondaryText = Nothing
        Me.lblItemSearch.Size = New System.Drawing.Size(311, 17)
        Me.lblItemSearch.TabIndex = 1
        Me.lblItemSearch.Text = "Item Search Configuration"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.DisableRightButtonSwap = False
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(320, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.SecondaryText = Nothing
        Me.Label1.Size = New System.Drawing.Size(386, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Virtua Search behaviour Mode"
        '
        'cbobehavourMode
        '
        Me.cbobehavourMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbobehavourMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbobehavourMode.FocusBackColor = System.Drawing.Color.White
        Me.cbobehavourMode.FocusForeColor = System.Drawing.Color.Black
        Me.cbobehavourMode.FormattingEnabled = True
        Me.cbobehavourMode.Location = New System.Drawing.Point(320, 95)
        Me.cbobehavourMode.Name = "cbobehavourMode"
        Me.cbobehavourMode.Size = New System.Drawing.Size(386, 25)
        Me.cbobehavourMode.StrictItemSelect = False
        Me.cbobehavourMode.SuppressNavigation = False
        Me.cbobehavourMode.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.DisableRightButtonSwap = False
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Location = New System.Drawing.Point(320, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.SecondaryText = Nothing
        Me.Label2.Size = New System.Drawing.Size(386, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Default Search Criteria in virtua search"
        '
        'cboDefaultCriteria
        '
        Me.cboDefaultCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboDefaultCriteria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultCriteria.FocusBackColor = System.Drawing.Color.White
        Me.cboDefaultCriteria.FocusForeColor = System.Drawing.Color.Black
        Me.cboDefaultCriteria.FormattingEnabled = True
        Me.cboDefaultCriteria.Location = New System.Drawing.Point(320, 28)
        Me.cboDefaultCriteria.Name = "cboDefaultCriteria"
        Me.cboDefaultCriteria.Size = New System.Drawing.Size(386, 25)
        Me.cboDefaultCriteria.StrictItemSelect = False
        Me.cboDefaultCriteria.SuppressNavigation = False
        Me.cboDefaultCriteria.TabIndex = 4
        '
        'chkAdvanceSmart
        '
        Me.chkAdvanceSmart.AutoSize = True
        Me.chkAdvanceSmart.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAdvanceSmart.Location = New System.Drawing.Point(3, 291)
        Me.chkAdvanceSmart.Name = "chkAdvanceSmart"
        Me.chkAdvanceSmart.Size = New System.Drawing.Size(120, 21)
        Me.chkAdvanceSmart.TabIndex = 7
        Me.chkAdvanceSmart.Text = "Advanced"
        Me.chkAdvanceSmart.UseVisualStyleBackColor = True
        '
        'txtSmartSql
        '
        Me.txtSmartSql.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.DcsTextbox
        Me.txtSmartSql.DecimalPlaces = 0
        Me.txtSmartSql.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSmartSql.Enabled = False
        Me.txtSmartSql.FocusBackColor = System.Drawing.Color.White
        Me.txtSmartSql.FocusForeColor = System.Drawing.Color.Black
        Me.txtSmartSql.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSmartSql.ForeColor = System.Drawing.Color.Silver
        Me.txtSmartSql.InlineText = Nothing
        Me.txtSmartSql.IsNegativeAllowed = False
        Me.txtSmartSql.Location = New System.Drawing.Point(129, 291)
        Me.txtSmartSql.MaxLines = 0R
        Me.txtSmartSql.MaxValue = 0R
        Me.txtSmartSql.MinValue = 0R
        Me.txtSmartSql.Multiline = True
        Me.txtSmartSql.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSmartSql.Name = "txtSmartSql"
        Me.txtSmartSql.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSmartSql.ShowSearchButton = False
        Me.txtSmartSql.Size = New System.Drawing.Size(185, 53)
        Me.txtSmartSql.SuppressNavigation = False
        Me.txtSmartSql.TabIndex = 8
        Me.txtSmartSql.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.OpenText
        '
        'cboenterbehavour
        '
        Me.cboenterbehavour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboenterbehavour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboenterbehavour.FocusBackColor = System.Drawing.Color.White
        Me.cboenterbehavour.FocusForeColor = System.Drawing.Color.Black
        Me.cboenterbehavour.FormattingEnabled = True
        Me.cboenterbehavour.Location = New System.Drawing.Point(320, 171)
        Me.cboenterbehavour.Name = "cboenterbehavour"
        Me.cboenterbehavour.Size = New System.Drawing.Size(386, 25)
        Me.cboenterbehavour.StrictItemSelect = False
        Me.cboenterbehavour.SuppressNavigation = False
        Me.cboenterbehavour.TabIndex = 9
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(320, 151)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(386, 17)
        Me.LabelDCS1.TabIndex = 10
        Me.LabelDCS1.Text = "Enter Key Behaviour Mode while entering item details)"
        '
        'lblCursorFocus
        '
        Me.lblCursorFocus.AutoSize = True
        Me.lblCursorFocus.DisableRightButtonSwap = False
        Me.lblCursorFocus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCursorFocus.Location = New System.Drawing.Point(320, 227)
        Me.lblCursorFocus.Name = "lblCursorFocus"
        Me.lblCursorFocus.SecondaryText = Nothing
        Me.lblCursorFocus.Size = New System.Drawing.Size(386, 17)
        Me.lblCursorFocus.TabIndex = 11
        Me.lblCursorFocus.Text = "Enter Default Focus While Opening Transactions"
        '
        'cboCursorFocus
        '
        Me.cboCursorFocus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCursorFocus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCursorFocus.FocusBackColor = System.Drawing.Color.White
        Me.cboCursorFocus.FocusForeColor = System.Drawing.Color.Black
        Me.cboCursorFocus.FormattingEnabled = True
        Me.cboCursorFocus.Location = New System.Drawing.Point(320, 247)
        Me.cboCursorFocus.Name = "cboCursorFocus"
        Me.cboCursorFocus.Size = New System.Drawing.Size(386, 25)
        Me.cboCursorFocus.StrictItemSelect = False
        Me.cboCursorFocus.SuppressNavigation = False
        Me.cboCursorFocus.TabIndex = 12
        '
        'LabelDCS13
        '
        Me.LabelDCS13.AutoSize = True
        Me.TableLayoutPanelDCS12.SetColumnSpan(Me.LabelDCS13, 2)
        Me.LabelDCS13.DisableRightButtonSwap = False
        Me.LabelDCS13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS13.Location = New System.Drawing.Point(3, 33)
        Me.LabelDCS13.Name = "LabelDCS13"
        Me.LabelDCS13.SecondaryText = Nothing
        Me.LabelDCS13.Size = New System.Drawing.Size(311, 17)
        Me.LabelDCS13.TabIndex = 13
        Me.LabelDCS13.Text = "(Click and Drag rows to Re Order the position)"
        '
        'chkHideZeroQtyFromVirtuaSearch
        '
        Me.chkHideZeroQtyFromVirtuaSearch.AutoSize = True
        Me.chkHideZeroQtyFromVirtuaSearch.Location = New System.Drawing.Point(320, 291)
        Me.chkHideZeroQtyFromVirtuaSearch.Name = "chkHideZeroQtyFromVirtuaSearch"
        Me.chkHideZeroQtyFromVirtuaSearch.Size = New System.Drawing.Size(365, 21)
        Me.chkHideZeroQtyFromVirtuaSearch.TabIndex = 14
        Me.chkHideZeroQtyFromVirtuaSearch.Text = "Hide Zero / Negative Qty From MMRP EXPIRY Subwindow"
        Me.chkHideZeroQtyFromVirtuaSearch.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TableLayoutPanelDCS4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 49)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(709, 374)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Discount Settings"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 5
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.89243!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.89243!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.21515!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 213.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LstItemClass, 3, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LstItemClass2, 4, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.TgsItemWisePercentageDiscount, 0, 4)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblroundoff, 0, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblItemClass, 3, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblItemClass2, 4, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cboRoundoff, 0, 8)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.TGSBillWiseDiscount, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.optBillDiscPerWise, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.optBillDiscAmtWise, 1, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.TgsItemWiseAmountDiscount, 0, 5)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.tgsRateDiscount, 0, 6)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblNagativeBalance, 2, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cboNegative, 2, 8)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtRoundOffBlock, 1, 8)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LblItemDiscountFrom, 0, 9)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cmbItemDiscountFrom, 0, 10)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblRoundofBlock, 1, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS2, 0, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cboBillDiscAutoFill, 2, 3)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 11
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.566294!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.36863!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.08839!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.70453!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.52426!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.48194!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.474768!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.834489!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.474768!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.48194!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(709, 374)
        Me.TableLayoutPanelDCS4.TabIndex = 0
        '
        'LstItemClass
        '
        Me.LstItemClass.CheckOnClick = True
        Me.LstItemClass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstItemClass.FocusBackColor = System.Drawing.Color.White
        Me.LstItemClass.FocusForeColor = System.Drawing.Color.Black
        Me.LstItemClass.FormattingEnabled = True
        Me.LstItemClass.Items.AddRange(New Object() {"STOCK ITEM", "STOCK ITEM-II", "STOCK ITEM-III", "STOCK ITEM-IV", "NON-STOCK ITEM", "SERVICE-I", "SERVICE-II", "SERVICE-III", "SERVICE-IV", "RETURNABLE PACKING MATERIAL"})
        Me.LstItemClass.Location = New System.Drawing.Point(356, 27)
        Me.LstItemClass.Name = "LstItemClass"
        Me.TableLayoutPanelDCS4.SetRowSpan(Me.LstItemClass, 5)
        Me.LstItemClass.Size = New System.Drawing.Size(136, 188)
        Me.LstItemClass.StrictItemSelect = False
        Me.LstItemClass.TabIndex = 0
        Me.LstItemClass.Visible = False
        '
        'LstItemClass2
        '
        Me.LstItemClass2.CheckOnClick = True
        Me.LstItemClass2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstItemClass2.FocusBackColor = System.Drawing.Color.White
        Me.LstItemClass2.FocusForeColor = System.Drawing.Color.Black
        Me.LstItemClass2.FormattingEnabled = True
        Me.LstItemClass2.Location = New System.Drawing.Point(498, 27)
        Me.LstItemClass2.Name = "LstItemClass2"
        Me.TableLayoutPanelDCS4.SetRowSpan(Me.LstItemClass2, 5)
        Me.LstItemClass2.Size = New System.Drawing.Size(208, 188)
        Me.LstItemClass2.StrictItemSelect = False
        Me.LstItemClass2.TabIndex = 1
        Me.LstItemClass2.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.DisableRightButtonSwap = False
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.SecondaryText = Nothing
        Me.Label12.Size = New System.Drawing.Size(89, 24)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Discount Mode"
        '
        'TgsItemWisePercentageDiscount
        '
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.TgsItemWisePercentageDiscount, 3)
        Me.TgsItemWisePercentageDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TgsItemWisePercentageDiscount.Location = New System.Drawing.Point(3, 139)
        Me.TgsItemWisePercentageDiscount.Name = "TgsItemWisePercentageDiscount"
        Me.TgsItemWisePercentageDiscount.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsItemWisePercentageDiscount.OffText = "Item wise percentage discount Disabled"
        Me.TgsItemWisePercentageDiscount.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsItemWisePercentageDiscount.OnText = "Item wise percentage discount Enabled"
        Me.TgsItemWisePercentageDiscount.Size = New System.Drawing.Size(347, 39)
        Me.TgsItemWisePercentageDiscount.TabIndex = 4
        '
        'lblroundoff
        '
        Me.lblroundoff.AutoSize = True
        Me.lblroundoff.DisableRightButtonSwap = False
        Me.lblroundoff.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblroundoff.Location = New System.Drawing.Point(3, 265)
        Me.lblroundoff.Name = "lblroundoff"
        Me.lblroundoff.SecondaryText = Nothing
        Me.lblroundoff.Size = New System.Drawing.Size(89, 17)
        Me.lblroundoff.TabIndex = 6
        Me.lblroundoff.Text = "Roundoff"
        '
        'lblItemClass
        '
        Me.lblItemClass.AutoSize = True
        Me.lblItemClass.DisableRightButtonSwap = False
        Me.lblItemClass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemClass.Location = New System.Drawing.Point(356, 0)
        Me.lblItemClass.Name = "lblItemClass"
        Me.lblItemClass.SecondaryText = Nothing
        Me.lblItemClass.Size = New System.Drawing.Size(136, 24)
        Me.lblItemClass.TabIndex = 7
        Me.lblItemClass.Text = "Item Class"
        Me.lblItemClass.Visible = False
        '
        'lblItemClass2
        '
        Me.lblItemClass2.AutoSize = True
        Me.lblItemClass2.DisableRightButtonSwap = False
        Me.lblItemClass2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemClass2.Location = New System.Drawing.Point(498, 0)
        Me.lblItemClass2.Name = "lblItemClass2"
        Me.lblItemClass2.SecondaryText = Nothing
        Me.lblItemClass2.Size = New System.Drawing.Size(208, 24)
        Me.lblItemClass2.TabIndex = 8
        Me.lblItemClass2.Text = "Item Class 2"
        Me.lblItemClass2.Visible = False
        '
        'cboRoundoff
        '
        Me.cboRoundoff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboRoundoff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRoundoff.FocusBackColor = System.Drawing.Color.White
        Me.cboRoundoff.FocusForeColor = System.Drawing.Color.Black
        Me.cboRoundoff.FormattingEnabled = True
        Me.cboRoundoff.Items.AddRange(New Object() {"None", "Normal", "Upward", "Downward", "Manual"})
        Me.cboRoundoff.Location = New System.Drawing.Point(3, 285)
        Me.cboRoundoff.Name = "cboRoundoff"
        Me.cboRoundoff.Size = New System.Drawing.Size(89, 25)
        Me.cboRoundoff.StrictItemSelect = False
        Me.cboRoundoff.SuppressNavigation = False
        Me.cboRoundoff.TabIndex = 9
        '
        'TGSBillWiseDiscount
        '
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.TGSBillWiseDiscount, 3)
        Me.TGSBillWiseDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TGSBillWiseDiscount.Location = New System.Drawing.Point(3, 27)
        Me.TGSBillWiseDiscount.Name = "TGSBillWiseDiscount"
        Me.TGSBillWiseDiscount.OffFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TGSBillWiseDiscount.OffText = "Bill wise discount Disabled"
        Me.TGSBillWiseDiscount.OnFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TGSBillWiseDiscount.OnText = "Bill wise discount Enabled"
        Me.TGSBillWiseDiscount.Size = New System.Drawing.Size(347, 28)
        Me.TGSBillWiseDiscount.TabIndex = 3
        '
        'optBillDiscPerWise
        '
        Me.optBillDiscPerWise.AutoSize = True
        Me.optBillDiscPerWise.Dock = System.Windows.Forms.DockStyle.Top
        Me.optBillDiscPerWise.Location = New System.Drawing.Point(3, 61)
        Me.optBillDiscPerWise.Name = "optBillDiscPerWise"
        Me.optBillDiscPerWise.Size = New System.Drawing.Size(89, 21)
        Me.optBillDiscPerWise.TabIndex = 15
        Me.optBillDiscPerWise.TabStop = True
        Me.optBillDiscPerWise.Text = "Percentage Wise Data entry"
        Me.optBillDiscPerWise.UseVisualStyleBackColor = True
        Me.optBillDiscPerWise.Visible = False
        '
        'optBillDiscAmtWise
        '
        Me.optBillDiscAmtWise.AutoSize = True
        Me.optBillDiscAmtWise.Dock = System.Windows.Forms.DockStyle.Top
        Me.optBillDiscAmtWise.Location = New System.Drawing.Point(98, 61)
        Me.optBillDiscAmtWise.Name = "optBillDiscAmtWise"
    End Sub


End Class
