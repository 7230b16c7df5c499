<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoftwareFEatures
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvfeatures = New System.Windows.Forms.DataGridView()
        Me.Label = New System.Windows.Forms.Label()
        Me.RBTFReeVersion = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.RBTFPremiumVersion = New System.Windows.Forms.RadioButton()
        Me.RBTSTDVersion = New System.Windows.Forms.RadioButton()
        Me.RBTBaseVersion = New System.Windows.Forms.RadioButton()
        Me.btnCompare = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearch = New DCSCustomControls.TextBoxDCS()
        Me.lblTotalFeatures = New DCSCustomControls.LabelDCS()
        CType(Me.dgvfeatures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvfeatures
        '
        Me.dgvfeatures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvfeatures.Location = New System.Drawing.Point(308, 148)
        Me.dgvfeatures.Name = "dgvfeatures"
        Me.dgvfeatures.Size = New System.Drawing.Size(598, 319)
        Me.dgvfeatures.TabIndex = 4
        '
        'Label
        '
        Me.Label.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.Location = New System.Drawing.Point(5, 0)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(803, 38)
        Me.Label.TabIndex = 6
        Me.Label.Text = "Select Which Version of Software is BEST for you."
        Me.Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RBTFReeVersion
        '
        Me.RBTFReeVersion.Appearance = System.Windows.Forms.Appearance.Button
        Me.RBTFReeVersion.AutoSize = True
        Me.RBTFReeVersion.Checked = True
        Me.RBTFReeVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RBTFReeVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RBTFReeVersion.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBTFReeVersion.Location = New System.Drawing.Point(3, 3)
        Me.RBTFReeVersion.Name = "RBTFReeVersion"
        Me.RBTFReeVersion.Size = New System.Drawing.Size(256, 64)
        Me.RBTFReeVersion.TabIndex = 7
        Me.RBTFReeVersion.TabStop = True
        Me.RBTFReeVersion.Text = "Free Version"
        Me.RBTFReeVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RBTFReeVersion.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 1
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.RBTFPremiumVersion, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.RBTSTDVersion, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.RBTBaseVersion, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.RBTFReeVersion, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnCompare, 0, 4)
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(12, 114)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 5
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(262, 353)
        Me.TableLayoutPanelDCS1.TabIndex = 8
        '
        'RBTFPremiumVersion
        '
        Me.RBTFPremiumVersion.Appearance = System.Windows.Forms.Appearance.Button
        Me.RBTFPremiumVersion.AutoSize = True
        Me.RBTFPremiumVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RBTFPremiumVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RBTFPremiumVersion.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBTFPremiumVersion.Location = New System.Drawing.Point(3, 213)
        Me.RBTFPremiumVersion.Name = "RBTFPremiumVersion"
        Me.RBTFPremiumVersion.Size = New System.Drawing.Size(256, 64)
        Me.RBTFPremiumVersion.TabIndex = 10
        Me.RBTFPremiumVersion.Text = "Premium Version"
        Me.RBTFPremiumVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RBTFPremiumVersion.UseVisualStyleBackColor = True
        '
        'RBTSTDVersion
        '
        Me.RBTSTDVersion.Appearance = System.Windows.Forms.Appearance.Button
        Me.RBTSTDVersion.AutoSize = True
        Me.RBTSTDVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RBTSTDVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RBTSTDVersion.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBTSTDVersion.Location = New System.Drawing.Point(3, 143)
        Me.RBTSTDVersion.Name = "RBTSTDVersion"
        Me.RBTSTDVersion.Size = New System.Drawing.Size(256, 64)
        Me.RBTSTDVersion.TabIndex = 9
        Me.RBTSTDVersion.Text = "Standard Version"
        Me.RBTSTDVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RBTSTDVersion.UseVisualStyleBackColor = True
        '
        'RBTBaseVersion
        '
        Me.RBTBaseVersion.Appearance = System.Windows.Forms.Appearance.Button
        Me.RBTBaseVersion.AutoSize = True
        Me.RBTBaseVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RBTBaseVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RBTBaseVersion.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBTBaseVersion.Location = New System.Drawing.Point(3, 73)
        Me.RBTBaseVersion.Name = "RBTBaseVersion"
        Me.RBTBaseVersion.Size = New System.Drawing.Size(256, 64)
        Me.RBTBaseVersion.TabIndex = 8
        Me.RBTBaseVersion.Text = "Base Version"
        Me.RBTBaseVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RBTBaseVersion.UseVisualStyleBackColor = True
        '
        'btnCompare
        '
        Me.btnCompare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCompare.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompare.Location = New System.Drawing.Point(3, 283)
        Me.btnCompare.Name = "btnCompare"
        Me.btnCompare.Size = New System.Drawing.Size(256, 67)
        Me.btnCompare.TabIndex = 11
        Me.btnCompare.Text = "Compare Features"
        Me.btnCompare.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 2
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.14815!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.85185!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.CmdClose, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(585, 514)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 1
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(324, 47)
        Me.TableLayoutPanelDCS2.TabIndex = 9
        '
        'CmdClose
        '
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdClose.Image = My.Resources.Resources.close21
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(3, 3)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(150, 41)
        Me.CmdClose.TabIndex = 29
        Me.CmdClose.Text = "Close"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(159, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(162, 41)
        Me.btnSave.TabIndex = 28
        Me.btnSave.Text = "SaveSettings"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(750, 61)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Be careful in choosing version. Once you have Selected the Software Version . You" &
    " Can’t downgrade it after dataentry . Each version has its own features. Price V" &
    "ary from Version to Version. "
        '
        'txtSearch
        '
        Me.txtSearch.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.CharactersOnly
        Me.txtSearch.DecimalPlaces = 0
        Me.txtSearch.FocusBackColor = System.Drawing.Color.White
        Me.txtSearch.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtSearch.ForeColor = System.Drawing.Color.Silver
        Me.txtSearch.InlineText = "Search avalable Feature availability  Here"
        Me.txtSearch.IsNegativeAllowed = False
        Me.txtSearch.Location = New System.Drawing.Point(308, 109)
        Me.txtSearch.MaxLines = 0R
        Me.txtSearch.MaxValue = 0R
        Me.txtSearch.MinValue = 0R
        Me.txtSearch.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.ShowSearchButton = False
        Me.txtSearch.Size = New System.Drawing.Size(598, 20)
        Me.txtSearch.SuppressNavigation = False
        Me.txtSearch.TabIndex = 11
        Me.txtSearch.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UpperCase
        '
        'lblTotalFeatures
        '
        Me.lblTotalFeatures.AutoSize = True
        Me.lblTotalFeatures.DisableRightButtonSwap = False
        Me.lblTotalFeatures.Location = New System.Drawing.Point(356, 484)
        Me.lblTotalFeatures.Name = "lblTotalFeatures"
        Me.lblTotalFeatures.SecondaryText = Nothing
        Me.lblTotalFeatures.Size = New System.Drawing.Size(70, 17)
        Me.lblTotalFeatures.TabIndex = 12
        Me.lblTotalFeatures.Text = "LabelDCS1"
        '
        'frmSoftwareFEatures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(921, 573)
        Me.Controls.Add(Me.lblTotalFeatures)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.dgvfeatures)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmSoftwareFEatures"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Features"
        CType(Me.dgvfeatures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvfeatures As DataGridView
    Friend WithEvents Label As Label
    Friend WithEvents RBTFReeVersion As RadioButton
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents RBTFPremiumVersion As RadioButton
    Friend WithEvents RBTSTDVersion As RadioButton
    Friend WithEvents RBTBaseVersion As RadioButton
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents CmdClose As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents btnCompare As Button
    Friend WithEvents txtSearch As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblTotalFeatures As DCSCustomControls.LabelDCS
End Class
