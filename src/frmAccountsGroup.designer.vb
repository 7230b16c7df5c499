<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountsGroup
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.trvAccountGroup = New System.Windows.Forms.TreeView()
        Me.txtSortOrder = New DCSCustomControls.TextBoxDCS()
        Me.lblAccountGroup = New DCSCustomControls.LabelDCS()
        Me.lblSortOrder = New DCSCustomControls.LabelDCS()
        Me.lblbasegroupUnder = New DCSCustomControls.LabelDCS()
        Me.txtAccountGroup = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblDeactive = New DCSCustomControls.LabelDCS()
        Me.lblmaintainBudget = New DCSCustomControls.LabelDCS()
        Me.tgsDeactive = New JCS.ToggleSwitch()
        Me.tgsmaintain = New JCS.ToggleSwitch()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.24528!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.75472!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmdSearch, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.trvAccountGroup, 0, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSortOrder, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblAccountGroup, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSortOrder, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblbasegroupUnder, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtAccountGroup, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS2, 0, 11)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 14
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(426, 545)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'cmdSearch
        '
        Me.cmdSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSearch.Image = My.Resources.Resources.search21
        Me.cmdSearch.Location = New System.Drawing.Point(353, 3)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(70, 32)
        Me.cmdSearch.TabIndex = 77
        Me.cmdSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'trvAccountGroup
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.trvAccountGroup, 2)
        Me.trvAccountGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvAccountGroup.Location = New System.Drawing.Point(3, 193)
        Me.trvAccountGroup.Name = "trvAccountGroup"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.trvAccountGroup, 6)
        Me.trvAccountGroup.Size = New System.Drawing.Size(420, 222)
        Me.trvAccountGroup.TabIndex = 3
        '
        'txtSortOrder
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.txtSortOrder, 2)
        Me.txtSortOrder.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.mNumerictextbox
        Me.txtSortOrder.DecimalPlaces = 0
        Me.txtSortOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSortOrder.FocusBackColor = System.Drawing.Color.White
        Me.txtSortOrder.FocusForeColor = System.Drawing.Color.Black
        Me.txtSortOrder.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSortOrder.ForeColor = System.Drawing.Color.Silver
        Me.txtSortOrder.InlineText = "Enter The Sort Order Of The  AccountGroup"
        Me.txtSortOrder.IsNegativeAllowed = False
        Me.txtSortOrder.Location = New System.Drawing.Point(3, 117)
        Me.txtSortOrder.MaxLines = 0R
        Me.txtSortOrder.MaxValue = 0R
        Me.txtSortOrder.MinValue = 0R
        Me.txtSortOrder.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSortOrder.Name = "txtSortOrder"
        Me.txtSortOrder.ShowSearchButton = False
        Me.txtSortOrder.Size = New System.Drawing.Size(420, 25)
        Me.txtSortOrder.SuppressNavigation = False
        Me.txtSortOrder.TabIndex = 2
        Me.txtSortOrder.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.mNone
        '
        'lblAccountGroup
        '
        Me.lblAccountGroup.AutoSize = True
        Me.lblAccountGroup.DisableRightButtonSwap = False
        Me.lblAccountGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAccountGroup.Location = New System.Drawing.Point(3, 21)
        Me.lblAccountGroup.Name = "lblAccountGroup"
        Me.lblAccountGroup.SecondaryText = Nothing
        Me.lblAccountGroup.Size = New System.Drawing.Size(225, 17)
        Me.lblAccountGroup.TabIndex = 0
        Me.lblAccountGroup.Text = "Account Group:"
        '
        'lblSortOrder
        '
        Me.lblSortOrder.AutoSize = True
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.lblSortOrder, 2)
        Me.lblSortOrder.DisableRightButtonSwap = False
        Me.lblSortOrder.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSortOrder.Location = New System.Drawing.Point(3, 97)
        Me.lblSortOrder.Name = "lblSortOrder"
        Me.lblSortOrder.SecondaryText = Nothing
        Me.lblSortOrder.Size = New System.Drawing.Size(420, 17)
        Me.lblSortOrder.TabIndex = 1
        Me.lblSortOrder.Text = "Sort Order:"
        '
        'lblbasegroupUnder
        '
        Me.lblbasegroupUnder.AutoSize = True
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.lblbasegroupUnder, 2)
        Me.lblbasegroupUnder.DisableRightButtonSwap = False
        Me.lblbasegroupUnder.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblbasegroupUnder.Location = New System.Drawing.Point(3, 173)
        Me.lblbasegroupUnder.Name = "lblbasegroupUnder"
        Me.lblbasegroupUnder.SecondaryText = Nothing
        Me.lblbasegroupUnder.Size = New System.Drawing.Size(420, 17)
        Me.lblbasegroupUnder.TabIndex = 2
        Me.lblbasegroupUnder.Text = "Base Group Under:"
        '
        'txtAccountGroup
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.txtAccountGroup, 2)
        Me.txtAccountGroup.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.mTextbox
        Me.txtAccountGroup.DecimalPlaces = 0
        Me.txtAccountGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAccountGroup.FocusBackColor = System.Drawing.Color.White
        Me.txtAccountGroup.FocusForeColor = System.Drawing.Color.Black
        Me.txtAccountGroup.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAccountGroup.ForeColor = System.Drawing.Color.Silver
        Me.txtAccountGroup.InlineText = "Enter AccountGroup Name"
        Me.txtAccountGroup.IsNegativeAllowed = False
        Me.txtAccountGroup.Location = New System.Drawing.Point(3, 41)
        Me.txtAccountGroup.MaxLength = 30
        Me.txtAccountGroup.MaxLines = 0R
        Me.txtAccountGroup.MaxValue = 0R
        Me.txtAccountGroup.MinValue = 0R
        Me.txtAccountGroup.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAccountGroup.Name = "txtAccountGroup"
        Me.txtAccountGroup.ShowSearchButton = False
        Me.txtAccountGroup.Size = New System.Drawing.Size(420, 25)
        Me.txtAccountGroup.SuppressNavigation = False
        Me.txtAccountGroup.TabIndex = 1
        Me.txtAccountGroup.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.mNone
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 3
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanelDCS2, 3)
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.46154!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.46154!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.07692!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnSave, 0, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnClose, 1, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblDeactive, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblmaintainBudget, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.tgsDeactive, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.tgsmaintain, 1, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnSettings, 2, 0)
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 421)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 3
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.TableLayoutPanelDCS2, 3)
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.89969!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.8328!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 44.26751!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(394, 106)
        Me.TableLayoutPanelDCS2.TabIndex = 31
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 61)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(145, 42)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save [F5]"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(154, 61)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(145, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblDeactive
        '
        Me.lblDeactive.AutoSize = True
        Me.lblDeactive.DisableRightButtonSwap = False
        Me.lblDeactive.Location = New System.Drawing.Point(3, 0)
        Me.lblDeactive.Name = "lblDeactive"
        Me.lblDeactive.SecondaryText = Nothing
        Me.lblDeactive.Size = New System.Drawing.Size(68, 17)
        Me.lblDeactive.TabIndex = 25
        Me.lblDeactive.Text = "De active :"
        '
        'lblmaintainBudget
        '
        Me.lblmaintainBudget.AutoSize = True
        Me.lblmaintainBudget.DisableRightButtonSwap = False
        Me.lblmaintainBudget.Location = New System.Drawing.Point(154, 0)
        Me.lblmaintainBudget.Name = "lblmaintainBudget"
        Me.lblmaintainBudget.SecondaryText = Nothing
        Me.lblmaintainBudget.Size = New System.Drawing.Size(106, 17)
        Me.lblmaintainBudget.TabIndex = 26
        Me.lblmaintainBudget.Text = "Maintain Budget:"
        '
        'tgsDeactive
        '
        Me.tgsDeactive.Location = New System.Drawing.Point(3, 25)
        Me.tgsDeactive.Name = "tgsDeactive"
        Me.tgsDeactive.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsDeactive.OffText = "Deactive"
        Me.tgsDeactive.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsDeactive.OnText = "Active"
        Me.tgsDeactive.Size = New System.Drawing.Size(144, 29)
        Me.tgsDeactive.TabIndex = 4
        '
        'tgsmaintain
        '
        Me.tgsmaintain.Location = New System.Drawing.Point(154, 25)
        Me.tgsmaintain.Name = "tgsmaintain"
        Me.tgsmaintain.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsmaintain.OffText = "Deactive"
        Me.tgsmaintain.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsmaintain.OnText = "Active"
        Me.tgsmaintain.Size = New System.Drawing.Size(144, 29)
        Me.tgsmaintain.TabIndex = 5
        '
        'btnSettings
        '
        Me.btnSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.Image = My.Resources.Resources.setting
        Me.btnSettings.Location = New System.Drawing.Point(305, 3)
        Me.btnSettings.Name = "btnSettings"
        Me.TableLayoutPanelDCS2.SetRowSpan(Me.btnSettings, 2)
        Me.btnSettings.Size = New System.Drawing.Size(86, 52)
        Me.btnSettings.TabIndex = 30
        Me.btnSettings.TabStop = False
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'frmAccountsGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(426, 545)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmAccountsGroup"
        Me.Text = "AccountGroup"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtAccountGroup As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSortOrder As DCSCustomControls.TextBoxDCS
    Friend WithEvents trvAccountGroup As System.Windows.Forms.TreeView
    Friend WithEvents tgsmaintain As JCS.ToggleSwitch
    Friend WithEvents tgsDeactive As JCS.ToggleSwitch
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblAccountGroup As DCSCustomControls.LabelDCS
    Friend WithEvents lblSortOrder As DCSCustomControls.LabelDCS
    Friend WithEvents lblbasegroupUnder As DCSCustomControls.LabelDCS
    Friend WithEvents lblDeactive As DCSCustomControls.LabelDCS
    Friend WithEvents lblmaintainBudget As DCSCustomControls.LabelDCS
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
