<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMasterSettings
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
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.EasyKey = New DCSCustomControls.LabelDCS()
        Me.lblMasterNameLabel = New DCSCustomControls.LabelDCS()
        Me.lblmasterName = New DCSCustomControls.LabelDCS()
        Me.lblLoadingPattern = New DCSCustomControls.LabelDCS()
        Me.cboLoadType = New DCSCustomControls.ComboBoxDCS()
        Me.cboShortKey = New DCSCustomControls.ComboBoxDCS()
        Me.lblSettings = New DCSCustomControls.LabelDCS()
        Me.lstFeatures = New DCSCustomControls.CheckedListBoxDCS()
        Me.chkALL = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 3
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.89962!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.72522!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.37515!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanel1, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.EasyKey, 2, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblMasterNameLabel, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblmasterName, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblLoadingPattern, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cboLoadType, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cboShortKey, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSettings, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lstFeatures, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.chkALL, 2, 2)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 5
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.373626!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.450549!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.934066!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 61.68224!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.82243!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(621, 428)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanel1, 3)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 358)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(295, 64)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(150, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(142, 38)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(141, 38)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "&Save[F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'EasyKey
        '
        Me.EasyKey.AutoSize = True
        Me.EasyKey.DisableRightButtonSwap = False
        Me.EasyKey.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.EasyKey.Location = New System.Drawing.Point(415, 10)
        Me.EasyKey.Name = "EasyKey"
        Me.EasyKey.SecondaryText = Nothing
        Me.EasyKey.Size = New System.Drawing.Size(203, 17)
        Me.EasyKey.TabIndex = 4
        Me.EasyKey.Text = "Short Key"
        '
        'lblMasterNameLabel
        '
        Me.lblMasterNameLabel.AutoSize = True
        Me.lblMasterNameLabel.DisableRightButtonSwap = False
        Me.lblMasterNameLabel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMasterNameLabel.Location = New System.Drawing.Point(3, 10)
        Me.lblMasterNameLabel.Name = "lblMasterNameLabel"
        Me.lblMasterNameLabel.SecondaryText = Nothing
        Me.lblMasterNameLabel.Size = New System.Drawing.Size(241, 17)
        Me.lblMasterNameLabel.TabIndex = 0
        Me.lblMasterNameLabel.Text = "MasterName"
        '
        'lblmasterName
        '
        Me.lblmasterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblmasterName.DisableRightButtonSwap = False
        Me.lblmasterName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblmasterName.Location = New System.Drawing.Point(3, 27)
        Me.lblmasterName.Name = "lblmasterName"
        Me.lblmasterName.SecondaryText = Nothing
        Me.lblmasterName.Size = New System.Drawing.Size(241, 29)
        Me.lblmasterName.TabIndex = 1
        Me.lblmasterName.Text = "Label2"
        '
        'lblLoadingPattern
        '
        Me.lblLoadingPattern.AutoSize = True
        Me.lblLoadingPattern.DisableRightButtonSwap = False
        Me.lblLoadingPattern.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLoadingPattern.Location = New System.Drawing.Point(250, 10)
        Me.lblLoadingPattern.Name = "lblLoadingPattern"
        Me.lblLoadingPattern.SecondaryText = Nothing
        Me.lblLoadingPattern.Size = New System.Drawing.Size(159, 17)
        Me.lblLoadingPattern.TabIndex = 2
        Me.lblLoadingPattern.Text = "Loading Pattern"
        '
        'cboLoadType
        '
        Me.cboLoadType.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboLoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadType.FocusBackColor = System.Drawing.Color.White
        Me.cboLoadType.FocusForeColor = System.Drawing.Color.Black
        Me.cboLoadType.FormattingEnabled = True
        Me.cboLoadType.Items.AddRange(New Object() {"Centre", "left", "Maximixed", "Individual Window", ""})
        Me.cboLoadType.Location = New System.Drawing.Point(250, 30)
        Me.cboLoadType.Name = "cboLoadType"
        Me.cboLoadType.Size = New System.Drawing.Size(159, 25)
        Me.cboLoadType.StrictItemSelect = False
        Me.cboLoadType.SuppressNavigation = False
        Me.cboLoadType.TabIndex = 3
        '
        'cboShortKey
        '
        Me.cboShortKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboShortKey.FocusBackColor = System.Drawing.Color.White
        Me.cboShortKey.FocusForeColor = System.Drawing.Color.Black
        Me.cboShortKey.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.cboShortKey.ForeColor = System.Drawing.Color.Silver
        Me.cboShortKey.Location = New System.Drawing.Point(415, 30)
        Me.cboShortKey.Name = "cboShortKey"
        Me.cboShortKey.Size = New System.Drawing.Size(203, 25)
        Me.cboShortKey.StrictItemSelect = False
        Me.cboShortKey.SuppressNavigation = False
        Me.cboShortKey.TabIndex = 5
        '
        'lblSettings
        '
        Me.lblSettings.AutoSize = True
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.lblSettings, 2)
        Me.lblSettings.DisableRightButtonSwap = False
        Me.lblSettings.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSettings.Location = New System.Drawing.Point(3, 75)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.SecondaryText = Nothing
        Me.lblSettings.Size = New System.Drawing.Size(406, 17)
        Me.lblSettings.TabIndex = 6
        Me.lblSettings.Text = "Settings / features to Enable and Disable"
        '
        'lstFeatures
        '
        Me.lstFeatures.CheckOnClick = True
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.lstFeatures, 3)
        Me.lstFeatures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFeatures.FocusBackColor = System.Drawing.Color.White
        Me.lstFeatures.FocusForeColor = System.Drawing.Color.Black
        Me.lstFeatures.FormattingEnabled = True
        Me.lstFeatures.Location = New System.Drawing.Point(3, 95)
        Me.lstFeatures.Name = "lstFeatures"
        Me.lstFeatures.Size = New System.Drawing.Size(615, 257)
        Me.lstFeatures.StrictItemSelect = False
        Me.lstFeatures.TabIndex = 7
        Me.lstFeatures.ThreeDCheckBoxes = True
        '
        'chkALL
        '
        Me.chkALL.AutoSize = True
        Me.chkALL.Location = New System.Drawing.Point(415, 70)
        Me.chkALL.Name = "chkALL"
        Me.chkALL.Size = New System.Drawing.Size(41, 19)
        Me.chkALL.TabIndex = 9
        Me.chkALL.Text = "All"
        Me.chkALL.UseVisualStyleBackColor = True
        '
        'frmMasterSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(621, 428)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmMasterSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MasterSettings"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents cboLoadType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cboShortKey As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lstFeatures As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkALL As System.Windows.Forms.CheckBox
    Friend WithEvents EasyKey As DCSCustomControls.LabelDCS
    Friend WithEvents lblMasterNameLabel As DCSCustomControls.LabelDCS
    Friend WithEvents lblmasterName As DCSCustomControls.LabelDCS
    Friend WithEvents lblLoadingPattern As DCSCustomControls.LabelDCS
    Friend WithEvents lblSettings As DCSCustomControls.LabelDCS
End Class
