Partial Class frmsettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsettings))
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 7
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 19.34651!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.329321!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 71.32417!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(747, 450)
        Me.TableLayoutPanelDCS2.TabIndex = 0
        '
        'chkAutobackup
        '
        Me.chkAutobackup.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.chkAutobackup, 2)
        Me.chkAutobackup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAutobackup.Location = New System.Drawing.Point(3, 3)
        Me.chkAutobackup.Name = "chkAutobackup"
        Me.chkAutobackup.Size = New System.Drawing.Size(366, 46)
        Me.chkAutobackup.TabIndex = 0
        Me.chkAutobackup.Text = "Prompt Backup Database on Exiting Application"
        Me.chkAutobackup.UseVisualStyleBackColor = True
        '
        'LabelDCS11
        '
        Me.LabelDCS11.AutoSize = True
        Me.LabelDCS11.DisableRightButtonSwap = False
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS11.Location = New System.Drawing.Point(3, 52)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(180, 25)
        Me.LabelDCS11.TabIndex = 1
        Me.LabelDCS11.Text = "Backup Interval"
        Me.LabelDCS11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboBackupInterval
        '
        Me.cboBackupInterval.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBackupInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBackupInterval.FocusBackColor = System.Drawing.Color.White
        Me.cboBackupInterval.FocusForeColor = System.Drawing.Color.Black
        Me.cboBackupInterval.FormattingEnabled = True
        Me.cboBackupInterval.Items.AddRange(New Object() {"<None>", "Daily", "TwoDaysBlock", "FourDaysBlock", "SevenDaysBlock", "FifteenDaysBlock"})
        Me.cboBackupInterval.Location = New System.Drawing.Point(189, 55)
        Me.cboBackupInterval.Name = "cboBackupInterval"
        Me.cboBackupInterval.Size = New System.Drawing.Size(180, 25)
        Me.cboBackupInterval.StrictItemSelect = False
        Me.cboBackupInterval.SuppressNavigation = False
        Me.cboBackupInterval.TabIndex = 2
        '
        'LabelDCS12
        '
        Me.LabelDCS12.AutoSize = True
        Me.LabelDCS12.DisableRightButtonSwap = False
        Me.LabelDCS12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS12.Location = New System.Drawing.Point(3, 77)
        Me.LabelDCS12.Name = "LabelDCS12"
        Me.LabelDCS12.SecondaryText = Nothing
        Me.LabelDCS12.Size = New System.Drawing.Size(180, 45)
        Me.LabelDCS12.TabIndex = 3
        Me.LabelDCS12.Text = "Backup Path 1"
        Me.LabelDCS12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDCS13
        '
        Me.LabelDCS13.AutoSize = True
        Me.LabelDCS13.DisableRightButtonSwap = False
        Me.LabelDCS13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS13.Location = New System.Drawing.Point(3, 122)
        Me.LabelDCS13.Name = "LabelDCS13"
        Me.LabelDCS13.SecondaryText = Nothing
        Me.LabelDCS13.Size = New System.Drawing.Size(180, 45)
        Me.LabelDCS13.TabIndex = 4
        Me.LabelDCS13.Text = "Backup Path 2"
        Me.LabelDCS13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDCS14
        '
        Me.LabelDCS14.AutoSize = True
        Me.LabelDCS14.DisableRightButtonSwap = False
        Me.LabelDCS14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS14.Location = New System.Drawing.Point(3, 167)
        Me.LabelDCS14.Name = "LabelDCS14"
        Me.LabelDCS14.SecondaryText = Nothing
        Me.LabelDCS14.Size = New System.Drawing.Size(180, 45)
        Me.LabelDCS14.TabIndex = 5
        Me.LabelDCS14.Text = "Backup Path 3"
        Me.LabelDCS14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDCS15
        '
        Me.LabelDCS15.AutoSize = True
        Me.LabelDCS15.DisableRightButtonSwap = False
        Me.LabelDCS15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS15.Location = New System.Drawing.Point(3, 212)
        Me.LabelDCS15.Name = "LabelDCS15"
        Me.LabelDCS15.SecondaryText = Nothing
        Me.LabelDCS15.Size = New System.Drawing.Size(180, 45)
        Me.LabelDCS15.TabIndex = 6
        Me.LabelDCS15.Text = "Backup Path 4"
        Me.LabelDCS15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBackupPath1
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtBackupPath1, 2)
        Me.txtBackupPath1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        Me.txtBackupPath1.DecimalPlaces = 0
        Me.txtBackupPath1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBackupPath1.FocusBackColor = System.Drawing.Color.White
        Me.txtBackupPath1.FocusForeColor = System.Drawing.Color.Black
        Me.txtBackupPath1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBackupPath1.ForeColor = System.Drawing.Color.Silver
        Me.txtBackupPath1.InlineText = Nothing
        Me.txtBackupPath1.IsNegativeAllowed = False
        Me.txtBackupPath1.Location = New System.Drawing.Point(189, 80)
        Me.txtBackupPath1.MaxLines = 0R
        Me.txtBackupPath1.MaxValue = 0R
        Me.txtBackupPath1.MinValue = 0R
        Me.txtBackupPath1.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBackupPath1.Name = "txtBackupPath1"
        Me.txtBackupPath1.ShowSearchButton = False
        Me.txtBackupPath1.Size = New System.Drawing.Size(480, 25)
        Me.txtBackupPath1.SuppressNavigation = False
        Me.txtBackupPath1.TabIndex = 7
        Me.txtBackupPath1.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtBackupPath2
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtBackupPath2, 2)
        Me.txtBackupPath2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        Me.txtBackupPath2.DecimalPlaces = 0
        Me.txtBackupPath2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBackupPath2.FocusBackColor = System.Drawing.Color.White
        Me.txtBackupPath2.FocusForeColor = System.Drawing.Color.Black
        Me.txtBackupPath2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBackupPath2.ForeColor = System.Drawing.Color.Silver
        Me.txtBackupPath2.InlineText = Nothing
        Me.txtBackupPath2.IsNegativeAllowed = False
        Me.txtBackupPath2.Location = New System.Drawing.Point(189, 125)
        Me.txtBackupPath2.MaxLines = 0R
        Me.txtBackupPath2.MaxValue = 0R
        Me.txtBackupPath2.MinValue = 0R
        Me.txtBackupPath2.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBackupPath2.Name = "txtBackupPath2"
        Me.txtBackupPath2.ShowSearchButton = False
        Me.txtBackupPath2.Size = New System.Drawing.Size(480, 25)
        Me.txtBackupPath2.SuppressNavigation = False
        Me.txtBackupPath2.TabIndex = 8
        Me.txtBackupPath2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtBackupPath3
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtBackupPath3, 2)
        Me.txtBackupPath3.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        Me.txtBackupPath3.DecimalPlaces = 0
        Me.txtBackupPath3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBackupPath3.FocusBackColor = System.Drawing.Color.White
        Me.txtBackupPath3.FocusForeColor = System.Drawing.Color.Black
        Me.txtBackupPath3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBackupPath3.ForeColor = System.Drawing.Color.Silver
        Me.txtBackupPath3.InlineText = Nothing
        Me.txtBackupPath3.IsNegativeAllowed = False
        Me.txtBackupPath3.Location = New System.Drawing.Point(189, 170)
        Me.txtBackupPath3.MaxLines = 0R
        Me.txtBackupPath3.MaxValue = 0R
        Me.txtBackupPath3.MinValue = 0R
        Me.txtBackupPath3.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBackupPath3.Name = "txtBackupPath3"
        Me.txtBackupPath3.ShowSearchButton = False
        Me.txtBackupPath3.Size = New System.Drawing.Size(480, 25)
        Me.txtBackupPath3.SuppressNavigation = False
        Me.txtBackupPath3.TabIndex = 9
        Me.txtBackupPath3.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtBackupPath4
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtBackupPath4, 2)
        Me.txtBackupPath4.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Strings
        Me.txtBackupPath4.DecimalPlaces = 0
        Me.txtBackupPath4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBackupPath4.FocusBackColor = System.Drawing.Color.White
        Me.txtBackupPath4.FocusForeColor = System.Drawing.Color.Black
        Me.txtBackupPath4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBackupPath4.ForeColor = System.Drawing.Color.Silver
        Me.txtBackupPath4.InlineText = Nothing
        Me.txtBackupPath4.IsNegativeAllowed = False
        Me.txtBackupPath4.Location = New System.Drawing.Point(189, 215)
        Me.txtBackupPath4.MaxLines = 0R
        Me.txtBackupPath4.MaxValue = 0R
        Me.txtBackupPath4.MinValue = 0R
        Me.txtBackupPath4.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBackupPath4.Name = "txtBackupPath4"
        Me.txtBackupPath4.ShowSearchButton = False
        Me.txtBackupPath4.Size = New System.Drawing.Size(480, 25)
        Me.txtBackupPath4.SuppressNavigation = False
        Me.txtBackupPath4.TabIndex = 10
        Me.txtBackupPath4.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'btnbrowsebackup1
        '
        Me.btnbrowsebackup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnbrowsebackup1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbrowsebackup1.Image = CType(resources.GetObject("btnbrowsebackup1.Image"), System.Drawing.Image)
        Me.btnbrowsebackup1.Location = New System.Drawing.Point(675, 80)
        Me.btnbrowsebackup1.Name = "btnbrowsebackup1"
        Me.btnbrowsebackup1.Size = New System.Drawing.Size(69, 39)
        Me.btnbrowsebackup1.TabIndex = 11
        Me.btnbrowsebackup1.UseVisualStyleBackColor = True
        '
        'btnbrowsebackup2
        '
        Me.btnbrowsebackup2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnbrowsebackup2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbrowsebackup2.Image = CType(resources.GetObject("btnbrowsebackup2.Image"), System.Drawing.Image)
        Me.btnbrowsebackup2.Location = New System.Drawing.Point(675, 125)
        Me.btnbrowsebackup2.Name = "btnbrowsebackup2"
        Me.btnbrowsebackup2.Size = New System.Drawing.Size(69, 39)
        Me.btnbrowsebackup2.TabIndex = 12
        Me.btnbrowsebackup2.UseVisualStyleBackColor = True
        '
        'btnbrowsebackup3
        '
        Me.btnbrowsebackup3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnbrowsebackup3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbrowsebackup3.Image = CType(resources.GetObject("btnbrowsebackup3.Image"), System.Drawing.Image)
        Me.btnbrowsebackup3.Location = New System.Drawing.Point(675, 170)
        Me.btnbrowsebackup3.Name = "btnbrowsebackup3"
        Me.btnbrowsebackup3.Size = New System.Drawing.Size(69, 39)
        Me.btnbrowsebackup3.TabIndex = 13
        Me.btnbrowsebackup3.UseVisualStyleBackColor = True
        '
        'btnbrowsebackup4
        '
        Me.btnbrowsebackup4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnbrowsebackup4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbrowsebackup4.Image = CType(resources.GetObject("btnbrowsebackup4.Image"), System.Drawing.Image)
        Me.btnbrowsebackup4.Location = New System.Drawing.Point(675, 215)
        Me.btnbrowsebackup4.Name = "btnbrowsebackup4"
        Me.btnbrowsebackup4.Size = New System.Drawing.Size(69, 39)
        Me.btnbrowsebackup4.TabIndex = 14
        Me.btnbrowsebackup4.UseVisualStyleBackColor = True
        '
        'lblApplicationSettings
        '
        Me.lblApplicationSettings.AutoSize = True
        Me.lblApplicationSettings.BackColor = System.Drawing.Color.Transparent
        Me.lblApplicationSettings.DisableRightButtonSwap = False
        Me.lblApplicationSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblApplicationSettings.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplicationSettings.Location = New System.Drawing.Point(3, 0)
        Me.lblApplicationSettings.Name = "lblApplicationSettings"
        Me.lblApplicationSettings.SecondaryText = Nothing
        Me.lblApplicationSettings.Size = New System.Drawing.Size(260, 45)
        Me.lblApplicationSettings.TabIndex = 1
        Me.lblApplicationSettings.Text = "Application Settings"
        '
        'OPFMailAttachment
        '
        Me.OPFMailAttachment.FileName = "OpenFileDialog1"
        '
        'frmsettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1033, 537)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Application Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.dgvSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSettings.ResumeLayout(False)
        Me.tbGeneral.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tbMasters.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.dgvPricelist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbLanguage.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.tbCurrency.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.tbTaxRate.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        CType(Me.dgvVouchertype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tplBatch.ResumeLayout(False)
        Me.tplBatch.PerformLayout()
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        Me.tbAccounts.ResumeLayout(False)
        Me.panelAccounts.ResumeLayout(False)
        Me.panelAccounts.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.tbReports.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.tbAesthetics.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.tbEMail.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.MobileApp.ResumeLayout(False)
        Me.tlpMobileApp.ResumeLayout(False)
        Me.tlpMobileApp.PerformLayout()
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.tbBackup.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
