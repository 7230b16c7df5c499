Partial Class frmVouchertype
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVouchertype))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(703, 368)
        Me.TableLayoutPanel1.TabIndex = 89
        '
        'LabelDCS23
        '
        Me.LabelDCS23.AutoSize = True
        Me.LabelDCS23.DisableRightButtonSwap = False
        Me.LabelDCS23.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS23.Location = New System.Drawing.Point(3, 82)
        Me.LabelDCS23.Name = "LabelDCS23"
        Me.LabelDCS23.SecondaryText = Nothing
        Me.LabelDCS23.Size = New System.Drawing.Size(333, 17)
        Me.LabelDCS23.TabIndex = 63
        Me.LabelDCS23.Text = "Counter Open"
        '
        'LabelDCS31
        '
        Me.LabelDCS31.AutoSize = True
        Me.LabelDCS31.DisableRightButtonSwap = False
        Me.LabelDCS31.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS31.Location = New System.Drawing.Point(3, 148)
        Me.LabelDCS31.Name = "LabelDCS31"
        Me.LabelDCS31.SecondaryText = Nothing
        Me.LabelDCS31.Size = New System.Drawing.Size(333, 17)
        Me.LabelDCS31.TabIndex = 70
        Me.LabelDCS31.Text = "Counter Billing"
        '
        'LabelDCS34
        '
        Me.LabelDCS34.AutoSize = True
        Me.LabelDCS34.DisableRightButtonSwap = False
        Me.LabelDCS34.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS34.Location = New System.Drawing.Point(3, 16)
        Me.LabelDCS34.Name = "LabelDCS34"
        Me.LabelDCS34.SecondaryText = Nothing
        Me.LabelDCS34.Size = New System.Drawing.Size(333, 17)
        Me.LabelDCS34.TabIndex = 62
        Me.LabelDCS34.Text = "Counter Closed"
        Me.LabelDCS34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCounterClosed
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtCounterClosed, 2)
        Me.txtCounterClosed.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.dcsInteger
        Me.txtCounterClosed.DecimalPlaces = 0
        Me.txtCounterClosed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCounterClosed.FocusBackColor = System.Drawing.Color.White
        Me.txtCounterClosed.FocusForeColor = System.Drawing.Color.Black
        Me.txtCounterClosed.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Italic)
        Me.txtCounterClosed.ForeColor = System.Drawing.Color.Silver
        Me.txtCounterClosed.InlineText = Nothing
        Me.txtCounterClosed.IsNegativeAllowed = False
        Me.txtCounterClosed.Location = New System.Drawing.Point(3, 36)
        Me.txtCounterClosed.MaxLines = 0R
        Me.txtCounterClosed.MaxValue = 0R
        Me.txtCounterClosed.MinValue = 0R
        Me.txtCounterClosed.MyFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCounterClosed.Name = "txtCounterClosed"
        Me.txtCounterClosed.ShowSearchButton = False
        Me.txtCounterClosed.Size = New System.Drawing.Size(697, 25)
        Me.txtCounterClosed.SuppressNavigation = False
        Me.txtCounterClosed.TabIndex = 71
        Me.txtCounterClosed.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.dcsPlain
        '
        'txtCounterOpen
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtCounterOpen, 2)
        Me.txtCounterOpen.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.dcsInteger
        Me.txtCounterOpen.DecimalPlaces = 0
        Me.txtCounterOpen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCounterOpen.FocusBackColor = System.Drawing.Color.White
        Me.txtCounterOpen.FocusForeColor = System.Drawing.Color.Black
        Me.txtCounterOpen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Italic)
        Me.txtCounterOpen.ForeColor = System.Drawing.Color.Silver
        Me.txtCounterOpen.InlineText = Nothing
        Me.txtCounterOpen.IsNegativeAllowed = False
        Me.txtCounterOpen.Location = New System.Drawing.Point(3, 102)
        Me.txtCounterOpen.MaxLines = 0R
        Me.txtCounterOpen.MaxValue = 0R
        Me.txtCounterOpen.MinValue = 0R
        Me.txtCounterOpen.MyFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCounterOpen.Name = "txtCounterOpen"
        Me.txtCounterOpen.ShowSearchButton = False
        Me.txtCounterOpen.Size = New System.Drawing.Size(697, 25)
        Me.txtCounterOpen.SuppressNavigation = False
        Me.txtCounterOpen.TabIndex = 72
        Me.txtCounterOpen.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.dcsPlain
        '
        'txtCounterBilling
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtCounterBilling, 2)
        Me.txtCounterBilling.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.dcsInteger
        Me.txtCounterBilling.DecimalPlaces = 0
        Me.txtCounterBilling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCounterBilling.FocusBackColor = System.Drawing.Color.White
        Me.txtCounterBilling.FocusForeColor = System.Drawing.Color.Black
        Me.txtCounterBilling.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Italic)
        Me.txtCounterBilling.ForeColor = System.Drawing.Color.Silver
        Me.txtCounterBilling.InlineText = Nothing
        Me.txtCounterBilling.IsNegativeAllowed = False
        Me.txtCounterBilling.Location = New System.Drawing.Point(3, 168)
        Me.txtCounterBilling.MaxLines = 0R
        Me.txtCounterBilling.MaxValue = 0R
        Me.txtCounterBilling.MinValue = 0R
        Me.txtCounterBilling.MyFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCounterBilling.Name = "txtCounterBilling"
        Me.txtCounterBilling.ShowSearchButton = False
        Me.txtCounterBilling.Size = New System.Drawing.Size(697, 25)
        Me.txtCounterBilling.SuppressNavigation = False
        Me.txtCounterBilling.TabIndex = 73
        Me.txtCounterBilling.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.dcsPlain
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel2.Controls.Add(Me.BtnClose)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(219, 436)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(717, 45)
        Me.FlowLayoutPanel2.TabIndex = 62
        '
        'btnSave
        '
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(121, 37)
        Me.btnSave.TabIndex = 59
        Me.btnSave.Text = "Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.FlatAppearance.BorderSize = 0
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClose.Image = CType(resources.GetObject("BtnClose.Image"), System.Drawing.Image)
        Me.BtnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClose.Location = New System.Drawing.Point(130, 3)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(102, 37)
        Me.BtnClose.TabIndex = 58
        Me.BtnClose.Text = "Close"
        Me.BtnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "small right arrow.png")
        '
        'frmVouchertype
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(939, 484)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmVouchertype"
        Me.Text = "VoucherType"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.flpSettings.ResumeLayout(False)
        Me.tlpgenSettings.ResumeLayout(False)
        Me.tlpWindowSettings.ResumeLayout(False)
        Me.tlpDefaultSettings.ResumeLayout(False)
        Me.tlpGridColumnWidth.ResumeLayout(False)
        Me.tlpVirtuaSearch.ResumeLayout(False)
        Me.tlpDiscount.ResumeLayout(False)
        Me.tlpWindowFields.ResumeLayout(False)
        Me.tlpConnectedVouchers.ResumeLayout(False)
        Me.tlpAccountgroups.ResumeLayout(False)
        Me.tlpReindex.ResumeLayout(False)
        Me.TableLayoutPanelDCS6.ResumeLayout(False)
        Me.tabVchTYpe.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanelDCS21.ResumeLayout(False)
        Me.TableLayoutPanelDCS21.PerformLayout()
        CType(Me.DvgGeneralSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.panelColorPicker.ResumeLayout(False)
        Me.panelColorPicker.PerformLayout()
        Me.DcsColurPanel.ResumeLayout(False)
        Me.DcsColurPanel.PerformLayout()
        Me.PanelColorSetting.ResumeLayout(False)
        Me.PanelColorSetting.PerformLayout()
        CType(Me.DgvColWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanelDCS12.ResumeLayout(False)
        Me.TableLayoutPanelDCS12.PerformLayout()
        CType(Me.DGVConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TableLayoutPanelDCS13.ResumeLayout(False)
        Me.TableLayoutPanelDCS13.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TableLayoutPanelDCS7.ResumeLayout(False)
        Me.TableLayoutPanelDCS7.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
