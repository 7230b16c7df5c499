Partial Class frmtransaction
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtransaction))
        '
        'LabelDCS20
        '
        Me.LabelDCS20.Name = "LabelDCS20"
        Me.LabelDCS20.SecondaryText = Nothing
        Me.LabelDCS20.Size = New System.Drawing.Size(122, 15)
        Me.LabelDCS20.TabIndex = 0
        Me.LabelDCS20.Text = "TaxableAmount"
        '
        'LabelDCS21
        '
        Me.LabelDCS21.AutoSize = True
        Me.LabelDCS21.DisableRightButtonSwap = False
        Me.LabelDCS21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS21.Location = New System.Drawing.Point(131, 163)
        Me.LabelDCS21.Name = "LabelDCS21"
        Me.LabelDCS21.SecondaryText = Nothing
        Me.LabelDCS21.Size = New System.Drawing.Size(122, 15)
        Me.LabelDCS21.TabIndex = 1
        Me.LabelDCS21.Text = "TaxAmount"
        '
        'LabelDCS22
        '
        Me.LabelDCS22.AutoSize = True
        Me.LabelDCS22.DisableRightButtonSwap = False
        Me.LabelDCS22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS22.Location = New System.Drawing.Point(259, 163)
        Me.LabelDCS22.Name = "LabelDCS22"
        Me.LabelDCS22.SecondaryText = Nothing
        Me.LabelDCS22.Size = New System.Drawing.Size(122, 15)
        Me.LabelDCS22.TabIndex = 2
        Me.LabelDCS22.Text = "Total"
        '
        'LabelDCS23
        '
        Me.LabelDCS23.AutoSize = True
        Me.LabelDCS23.DisableRightButtonSwap = False
        Me.LabelDCS23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS23.Location = New System.Drawing.Point(387, 163)
        Me.LabelDCS23.Name = "LabelDCS23"
        Me.LabelDCS23.SecondaryText = Nothing
        Me.LabelDCS23.Size = New System.Drawing.Size(122, 15)
        Me.LabelDCS23.TabIndex = 3
        Me.LabelDCS23.Text = "Cost Allocation"
        '
        'txtCostAllocation
        '
        Me.txtCostAllocation.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtCostAllocation.DecimalPlaces = 0
        Me.txtCostAllocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCostAllocation.FocusBackColor = System.Drawing.Color.White
        Me.txtCostAllocation.FocusForeColor = System.Drawing.Color.Black
        Me.txtCostAllocation.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCostAllocation.ForeColor = System.Drawing.Color.Silver
        Me.txtCostAllocation.InlineText = Nothing
        Me.txtCostAllocation.IsNegativeAllowed = False
        Me.txtCostAllocation.Location = New System.Drawing.Point(387, 180)
        Me.txtCostAllocation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCostAllocation.MaxLines = 0.0R
        Me.txtCostAllocation.MaxValue = 0.0R
        Me.txtCostAllocation.MinValue = 0.0R
        Me.txtCostAllocation.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCostAllocation.Name = "txtCostAllocation"
        Me.txtCostAllocation.ShowSearchButton = False
        Me.txtCostAllocation.Size = New System.Drawing.Size(122, cRateinclusive)
        Me.txtCostAllocation.SuppressNavigation = False
        Me.txtCostAllocation.TabIndex = 9
        Me.txtCostAllocation.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Number1
        '
        'lblEcCharges
        '
        Me.lblEcCharges.AutoSize = True
        Me.TableLayoutPanelDCS10.SetColumnSpan(Me.lblEcCharges, 5)
        Me.lblEcCharges.DisableRightButtonSwap = False
        Me.lblEcCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEcCharges.Location = New System.Drawing.Point(3, 0)
        Me.lblEcCharges.Name = "lblEcCharges"
        Me.lblEcCharges.SecondaryText = Nothing
        Me.lblEcCharges.Size = New System.Drawing.Size(634, cCCompCessQty)
        Me.lblEcCharges.TabIndex = 10
        Me.lblEcCharges.Text = "Extra Charges"
        '
        'dgvExtraCharges
        '
        Me.dgvExtraCharges.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanelDCS10.SetColumnSpan(Me.dgvExtraCharges, 5)
        Me.dgvExtraCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExtraCharges.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvExtraCharges.Location = New System.Drawing.Point(3, cFloodCessAmt)
        Me.dgvExtraCharges.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dgvExtraCharges.Name = "dgvExtraCharges"
        Me.dgvExtraCharges.Size = New System.Drawing.Size(634, 129)
        Me.dgvExtraCharges.TabIndex = 11
        '
        'txtECtaxable
        '
        Me.txtECtaxable.AutoSize = True
        Me.txtECtaxable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtECtaxable.DisableRightButtonSwap = False
        Me.txtECtaxable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtECtaxable.Location = New System.Drawing.Point(3, 178)
        Me.txtECtaxable.Name = "txtECtaxable"
        Me.txtECtaxable.SecondaryText = Nothing
        Me.txtECtaxable.Size = New System.Drawing.Size(122, cFloodCessAmt)
        Me.txtECtaxable.TabIndex = 12
        Me.txtECtaxable.Text = "000"
        Me.txtECtaxable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtECtax
        '
        Me.txtECtax.AutoSize = True
        Me.txtECtax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtECtax.DisableRightButtonSwap = False
        Me.txtECtax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtECtax.Location = New System.Drawing.Point(131, 178)
        Me.txtECtax.Name = "txtECtax"
        Me.txtECtax.SecondaryText = Nothing
        Me.txtECtax.Size = New System.Drawing.Size(122, cFloodCessAmt)
        Me.txtECtax.TabIndex = 13
        Me.txtECtax.Text = "000"
        Me.txtECtax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtECtotal
        '
        Me.txtECtotal.AutoSize = True
        Me.txtECtotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtECtotal.DisableRightButtonSwap = False
        Me.txtECtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtECtotal.Location = New System.Drawing.Point(259, 178)
        Me.txtECtotal.Name = "txtECtotal"
        Me.txtECtotal.SecondaryText = Nothing
        Me.txtECtotal.Size = New System.Drawing.Size(122, cFloodCessAmt)
        Me.txtECtotal.TabIndex = 14
        Me.txtECtotal.Text = "000"
        Me.txtECtotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Location = New System.Drawing.Point(515, 165)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.TableLayoutPanelDCS10.SetRowSpan(Me.Button1, 2)
        Me.Button1.Size = New System.Drawing.Size(122, 43)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Apply"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Windowframe
        '
        Me.Windowframe.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Windowframe.ColumnCount = 3
        Me.Windowframe.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.Windowframe.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Windowframe.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.Windowframe.Controls.Add(Me.tlpmaintable, 1, 1)
        Me.Windowframe.Controls.Add(Me.panelFrame, 1, 0)
        Me.Windowframe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Windowframe.Location = New System.Drawing.Point(0, 0)
        Me.Windowframe.Name = "Windowframe"
        Me.Windowframe.RowCount = 3
        Me.Windowframe.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.Windowframe.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Windowframe.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.Windowframe.Size = New System.Drawing.Size(1030, 603)
        Me.Windowframe.TabIndex = 12
        '
        'panelFrame
        '
        Me.panelFrame.ColumnCount = 6
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 532.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.panelFrame.Controls.Add(Me.headingPanel, 4, 0)
        Me.panelFrame.Controls.Add(Me.mecaption, 3, 0)
        Me.panelFrame.Controls.Add(Me.WindowClose, 5, 0)
        Me.panelFrame.Controls.Add(Me.btnNext, 2, 0)
        Me.panelFrame.Controls.Add(Me.btnSearch, 1, 0)
        Me.panelFrame.Controls.Add(Me.btnPrevious, 0, 0)
        Me.panelFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelFrame.Location = New System.Drawing.Point(2, 0)
        Me.panelFrame.Margin = New System.Windows.Forms.Padding(0)
        Me.panelFrame.Name = "panelFrame"
        Me.panelFrame.RowCount = 1
        Me.panelFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelFrame.Size = New System.Drawing.Size(1026, cCCessPer)
        Me.panelFrame.TabIndex = 2
        '
        'headingPanel
        '
        Me.headingPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.headingPanel.Controls.Add(Me.btnsettings)
        Me.headingPanel.Controls.Add(Me.btnRefresh)
        Me.headingPanel.Controls.Add(Me.btnCancel)
        Me.headingPanel.Controls.Add(Me.btnDelete)
        Me.headingPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.headingPanel.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.headingPanel.Location = New System.Drawing.Point(652, 0)
        Me.headingPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.headingPanel.Name = "headingPanel"
        Me.headingPanel.Size = New System.Drawing.Size(334, cCCessPer)
        Me.headingPanel.TabIndex = 0
        '
        'mecaption
        '
        Me.mecaption.AutoSize = True
        Me.mecaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mecaption.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecaption.Location = New System.Drawing.Point(123, 0)
        Me.mecaption.Name = "mecaption"
        Me.mecaption.Size = New System.Drawing.Size(526, cCCessPer)
        Me.mecaption.TabIndex = 1
        Me.mecaption.Text = "Caption"
        Me.mecaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WindowClose
        '
        Me.WindowClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WindowClose.FlatAppearance.BorderSize = 0
        Me.WindowClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WindowClose.Image = CType(resources.GetObject("WindowClose.Image"), System.Drawing.Image)
        Me.WindowClose.Location = New System.Drawing.Point(989, 3)
        Me.WindowClose.Name = "WindowClose"
        Me.WindowClose.Size = New System.Drawing.Size(cAgentCommPer, cNetAmount)
        Me.WindowClose.TabIndex = 1
        Me.WindowClose.UseVisualStyleBackColor = True
        '
        'btnConvert
        '
        Me.btnConvert.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnConvert, 2)
        Me.btnConvert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConvert.FlatAppearance.BorderSize = 0
        Me.btnConvert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConvert.Image = My.Resources.Resources.transfer_NW
        Me.btnConvert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConvert.Location = New System.Drawing.Point(3, 306)
        Me.btnConvert.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnConvert.TabIndex = 13
        Me.btnConvert.TabStop = False
        Me.btnConvert.Text = "Convert / Process"
        Me.btnConvert.UseVisualStyleBackColor = False
        '
        'btnShrink
        '
        Me.btnShrink.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnShrink, 2)
        Me.btnShrink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShrink.FlatAppearance.BorderSize = 0
        Me.btnShrink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShrink.Image = My.Resources.Resources.window_NW
        Me.btnShrink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShrink.Location = New System.Drawing.Point(3, 496)
        Me.btnShrink.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnShrink.Name = "btnShrink"
        Me.btnShrink.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnShrink.TabIndex = Me.ctax
        Me.btnShrink.TabStop = False
        Me.btnShrink.Text = "Expand / Shrink Top Pane"
        Me.btnShrink.UseVisualStyleBackColor = False
        '
        'btnOrderAssist
        '
        Me.btnOrderAssist.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnOrderAssist, 2)
        Me.btnOrderAssist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOrderAssist.FlatAppearance.BorderSize = 0
        Me.btnOrderAssist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrderAssist.Image = My.Resources.Resources.extracharge_NW
        Me.btnOrderAssist.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrderAssist.Location = New System.Drawing.Point(3, 268)
        Me.btnOrderAssist.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOrderAssist.Name = "btnOrderAssist"
        Me.btnOrderAssist.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.btnOrderAssist.TabIndex = Me.cCGST
        Me.btnOrderAssist.Text = "Order Assitant"
        Me.btnOrderAssist.UseVisualStyleBackColor = False
        '
        'PanelSettings
        '
        Me.PanelSettings.AutoScroll = True
        Me.PanelSettings.ColumnCount = 2
        Me.PanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 81.7757!))
        Me.PanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.2243!))
        Me.PanelSettings.Controls.Add(Me.lblMRPValue, 0, Me.ctax)
        Me.PanelSettings.Controls.Add(Me.btnLandingCost, 0, 6)
        Me.PanelSettings.Controls.Add(Me.Button2, 0, 16)
        Me.PanelSettings.Controls.Add(Me.btnVchtype, 0, 1)
        Me.PanelSettings.Controls.Add(Me.LabelDCS26, 0, 0)
        Me.PanelSettings.Controls.Add(Me.btnpanelSettingcClose, 1, 0)
        Me.PanelSettings.Controls.Add(Me.btnSMS, 0, 9)
        Me.PanelSettings.Controls.Add(Me.btnEmail, 0, 10)
        Me.PanelSettings.Controls.Add(Me.btnWhatsApp, 0, 11)
        Me.PanelSettings.Controls.Add(Me.btngrid, 0, 12)
        Me.PanelSettings.Controls.Add(Me.btnExcel, 0, 14)
        Me.PanelSettings.Controls.Add(Me.btnShrink, 0, 13)
        Me.PanelSettings.Controls.Add(Me.btnOffer, 0, 15)
        Me.PanelSettings.Controls.Add(Me.btnConvert, 0, 8)
        Me.PanelSettings.Controls.Add(Me.btnOrderAssist, 0, 7)
        Me.PanelSettings.Controls.Add(Me.btnmyreport, 0, 5)
        Me.PanelSettings.Controls.Add(Me.btnExtra, 0, 4)
        Me.PanelSettings.Controls.Add(Me.btnEdit, 0, 3)
        Me.PanelSettings.Controls.Add(Me.btnPrintSettings, 0, 2)
        Me.PanelSettings.Controls.Add(Me.btnExportJson, 0, 17)
        Me.PanelSettings.Location = New System.Drawing.Point(657, CCategoryID)
        Me.PanelSettings.Name = "PanelSettings"
        Me.PanelSettings.RowCount = Me.cIGST
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.PanelSettings.Size = New System.Drawing.Size(305, 490)
        Me.PanelSettings.TabIndex = 13
        '
        'lblMRPValue
        '
        Me.lblMRPValue.AutoSize = True
        Me.lblMRPValue.DisableRightButtonSwap = False
        Me.lblMRPValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMRPValue.Location = New System.Drawing.Point(3, 722)
        Me.lblMRPValue.Name = "lblMRPValue"
        Me.lblMRPValue.SecondaryText = Nothing
        Me.lblMRPValue.Size = New System.Drawing.Size(243, cCostRate)
        Me.lblMRPValue.TabIndex = Me.COldItem
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.Button2, 2)
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = My.Resources.Resources.offer_NW
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(3, 610)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(299, cAgentCommPer)
        Me.Button2.TabIndex = Me.cItemID
        Me.Button2.TabStop = False
        Me.Button2.Text = "Show SecondScreen"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'btnVchtype
        '
        Me.btnVchtype.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettings.SetColumnSpan(Me.btnVchtype, 2)
        Me.btnVchtype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVchtype.FlatAppearance.BorderSize = 0
        Me.btnVchtype.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVchtype.Image = My.Resources.Resources.setting_NW
        Me.btnVchtype.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVchtype.Location = New System.Drawing.Point(3, Me.COldItem)
        Me.btnVchtype.Name = "btnVchtype"
        Me.btnVchtype.Size = New System.Drawing.Size(299, cFloodCessAmt)
        Me.btnVchtype.TabIndex = Me.cNetAmount
        Me.btnVchtype.TabStop = False
        Me.btnVchtype.Text = "Voucher Type Settings"
        Me.btnVchtype.UseVisualStyleBackColor = False
        '
        'LabelDCS26
        '
        Me.LabelDCS26.AutoSize = True
        Me.LabelDCS26.DisableRightButtonSwap = False
        Me.LabelDCS26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS26.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS26.Name = "LabelDCS26"
        Me.LabelDCS26.SecondaryText = Nothing
        Me.LabelDCS26.Size = New System.Drawing.Size(243, cCostRate)
        Me.LabelDCS26.TabIndex = 0
        Me.LabelDCS26.Text = "Settings"
        Me.LabelDCS26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnpanelSettingcClose
        '
        Me.btnpanelSettingcClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnpanelSettingcClose.FlatAppearance.BorderSize = 0
        Me.btnpanelSettingcClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnpanelSettingcClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnpanelSettingcClose.Location = New System.Drawing.Point(252, 3)
        Me.btnpanelSettingcClose.Name = "btnpanelSettingcClose"
        Me.btnpanelSettingcClose.Size = New System.Drawing.Size(50, cFloodCessAmt)
        Me.btnpanelSettingcClose.TabIndex = 1
        Me.btnpanelSettingcClose.Text = "X"
        Me.btnpanelSettingcClose.UseVisualStyleBackColor = True
        '
        'btnExportJson
        '
        Me.btnExportJson.Location = New System.Drawing.Point(3, 649)
        Me.btnExportJson.Name = "btnExportJson"
        Me.btnExportJson.Size = New System.Drawing.Size(243, cFloodCessAmt)
        Me.btnExportJson.TabIndex = Me.cRateinclusive
        Me.btnExportJson.Text = "Export JSON"
        Me.btnExportJson.UseVisualStyleBackColor = True
        '
        'frmtransaction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 603)
        Me.Controls.Add(Me.PanelSettings)
        Me.Controls.Add(Me.Windowframe)
        Me.Controls.Add(Me.panelPrintSettings)
        Me.Controls.Add(Me.panelAccounts)
        Me.Controls.Add(Me.panelExtraCharges)
        Me.Controls.Add(Me.batchDisplay)
        Me.Controls.Add(Me.panelHold)
        Me.Controls.Add(Me.panelProfit)
        Me.Controls.Add(Me.PanelExtraDetails)
        Me.Controls.Add(Me.panelsearch)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtransaction"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Sales"
        Me.tlpmaintable.ResumeLayout(False)
        Me.tlbgrid.ResumeLayout(False)
        CType(Me.dgvCalculation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpItemGRid.ResumeLayout(False)
        CType(Me.DGVItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpItem1.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        Me.TableLayoutPanelDCS5.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.PerformLayout()
        Me.tlpItemrate.ResumeLayout(False)
        Me.tlpItemrate.PerformLayout()
        Me.tlpFRee.ResumeLayout(False)
        Me.tlpFRee.PerformLayout()
        Me.tlprateDiscPer.ResumeLayout(False)
        Me.tlprateDiscPer.PerformLayout()
        Me.tlpItemDiscPer.ResumeLayout(False)
        Me.tlpItemDiscPer.PerformLayout()
        Me.tlpItemDiscAmt.ResumeLayout(False)
        Me.tlpItemDiscAmt.PerformLayout()
        Me.tlpNetAmt.ResumeLayout(False)
        Me.tlpNetAmt.PerformLayout()
        Me.tlpBtnFill.ResumeLayout(False)
        Me.flpItem2.ResumeLayout(False)
        Me.tlpItemName.ResumeLayout(False)
        Me.tlpItemName.PerformLayout()
        Me.tlpTaxPer.ResumeLayout(False)
        Me.tlpTaxPer.PerformLayout()
        Me.tlpSerialNo.ResumeLayout(False)
        Me.tlpSerialNo.PerformLayout()
        Me.tlpTaxInclusive.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.tlpPaymentMode.ResumeLayout(False)
        Me.tlpPaymentMode.PerformLayout()
        Me.tlpTaxMode.ResumeLayout(False)
        Me.tlpTaxMode.PerformLayout()
        Me.tlpPricelist.ResumeLayout(False)
        Me.tlpPricelist.PerformLayout()
        Me.tlpCostCentre.ResumeLayout(False)
        Me.tlpCostCentre.PerformLayout()
        Me.tlpAgent.ResumeLayout(False)
        Me.tlpAgent.PerformLayout()
        Me.tlpParty.ResumeLayout(False)
        Me.tlpParty.PerformLayout()
        Me.tlpMobileNo.ResumeLayout(False)
        Me.tlpMobileNo.PerformLayout()
        Me.tlptaxNo.ResumeLayout(False)
        Me.tlptaxNo.PerformLayout()
        Me.tlpBillTYpe.ResumeLayout(False)
        Me.tlpBillTYpe.PerformLayout()
        Me.tlpStaff.ResumeLayout(False)
        Me.tlpStaff.PerformLayout()
        Me.tlpEffectiveDate.ResumeLayout(False)
        Me.tlpEffectiveDate.PerformLayout()
        Me.tlpRefNo.ResumeLayout(False)
        Me.tlpRefNo.PerformLayout()
        Me.tlpTime.ResumeLayout(False)
        Me.tlpTime.PerformLayout()
        Me.tlpStateCode.ResumeLayout(False)
        Me.tlpStateCode.PerformLayout()
        Me.tlpEmail.ResumeLayout(False)
        Me.tlpEmail.PerformLayout()
        Me.tlpDestCostCentre.ResumeLayout(False)
        Me.tlpDestCostCentre.PerformLayout()
        Me.tlpCustomerPoints.ResumeLayout(False)
        Me.tlpCustomerPoints.PerformLayout()
        Me.tlpPartyname.ResumeLayout(False)
        Me.tlpPartyname.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.tlpNarration.ResumeLayout(False)
        Me.tlpNarration.PerformLayout()
        Me.tlpDiscountPer.ResumeLayout(False)
        Me.tlpDiscountPer.PerformLayout()
        Me.tlpDiscAmt.ResumeLayout(False)
        Me.tlpDiscAmt.PerformLayout()
        Me.tlpRoundOff.ResumeLayout(False)
        Me.tlpRoundOff.PerformLayout()
        Me.tlpOtherExpense.ResumeLayout(False)
        Me.tlpOtherExpense.PerformLayout()
        Me.tlpCashDiscount.ResumeLayout(False)
        Me.tlpCashDiscount.PerformLayout()
        Me.tlpGiftVoucher.ResumeLayout(False)
        Me.tlpGiftVoucher.PerformLayout()
        Me.tlpButtons.ResumeLayout(False)
        Me.panelsearch.ResumeLayout(False)
        Me.tlpitem.ResumeLayout(False)
        Me.tlpitem.PerformLayout()
        CType(Me.dgvSubMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpQOH.ResumeLayout(False)
        Me.tlpQOH.PerformLayout()
        Me.panelPrintSettings.ResumeLayout(False)
        Me.tlpPrint.ResumeLayout(False)
        Me.tlpPrint.PerformLayout()
        Me.batchDisplay.ResumeLayout(False)
        Me.batchDisplay.PerformLayout()
        CType(Me.DGVBatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelHold.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanelDCS6.ResumeLayout(False)
        Me.TableLayoutPanelDCS6.PerformLayout()
        CType(Me.DGVBillSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS7.ResumeLayout(False)
        Me.TableLayoutPanelDCS7.PerformLayout()
        CType(Me.dgvAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAccounts.ResumeLayout(False)
        Me.panelProfit.ResumeLayout(False)
        Me.TableLayoutPanelDCS9.ResumeLayout(False)
        Me.TableLayoutPanelDCS9.PerformLayout()
        Me.tabRates.ResumeLayout(False)
        Me.Profit.ResumeLayout(False)
        Me.tlpItemProfit.ResumeLayout(False)
        Me.tlpItemProfit.PerformLayout()
        Me.Rates.ResumeLayout(False)
        Me.tplRates.ResumeLayout(False)
        Me.tplRates.PerformLayout()
        CType(Me.dgvPreviousRates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BillProfit.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        CType(Me.dgvBillProfit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelExtraDetails.ResumeLayout(False)
        Me.TableLayoutPanelDCS8.ResumeLayout(False)
        Me.TableLayoutPanelDCS8.PerformLayout()
        Me.panelExtraCharges.ResumeLayout(False)
        Me.TableLayoutPanelDCS10.ResumeLayout(False)
        Me.TableLayoutPanelDCS10.PerformLayout()
        CType(Me.dgvExtraCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Windowframe.ResumeLayout(False)
        Me.panelFrame.ResumeLayout(False)
        Me.panelFrame.PerformLayout()
        Me.headingPanel.ResumeLayout(False)
        Me.PanelSettings.ResumeLayout(False)
        Me.PanelSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
