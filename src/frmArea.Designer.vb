<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArea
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
        Me.TableLayoutPanelCust1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblParentArea = New DCSCustomControls.LabelDCS()
        Me.lblArea = New DCSCustomControls.LabelDCS()
        Me.txtArea = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cmbParentArea = New DCSCustomControls.ComboBoxDCS()
        Me.lblRemarks = New DCSCustomControls.LabelDCS()
        Me.txtRemarks = New DCSCustomControls.TextBoxDCS()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelCust1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelCust1
        '
        Me.TableLayoutPanelCust1.ColumnCount = 2
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.47348!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.52652!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.btnSearch, 1, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblParentArea, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblArea, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtArea, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel1, 0, 6)
        Me.TableLayoutPanelCust1.Controls.Add(Me.cmbParentArea, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblRemarks, 0, 4)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtRemarks, 0, 5)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 7
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.00001!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(288, 276)
        Me.TableLayoutPanelCust1.TabIndex = 4
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(248, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(37, 25)
        Me.btnSearch.TabIndex = 26
        Me.btnSearch.TabStop = False
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblParentArea
        '
        Me.lblParentArea.AutoSize = True
        Me.lblParentArea.DisableRightButtonSwap = False
        Me.lblParentArea.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblParentArea.Location = New System.Drawing.Point(3, 76)
        Me.lblParentArea.Name = "lblParentArea"
        Me.lblParentArea.SecondaryText = Nothing
        Me.lblParentArea.Size = New System.Drawing.Size(142, 17)
        Me.lblParentArea.TabIndex = 20
        Me.lblParentArea.Text = "Parent Area"
        '
        'lblArea
        '
        Me.lblArea.AutoSize = True
        Me.lblArea.DisableRightButtonSwap = False
        Me.lblArea.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblArea.Location = New System.Drawing.Point(3, 14)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.SecondaryText = Nothing
        Me.lblArea.Size = New System.Drawing.Size(142, 17)
        Me.lblArea.TabIndex = 0
        Me.lblArea.Text = "Area"
        '
        'txtArea
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtArea, 2)
        Me.txtArea.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtArea.DecimalPlaces = 0
        Me.txtArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtArea.FocusBackColor = System.Drawing.Color.White
        Me.txtArea.FocusForeColor = System.Drawing.Color.Black
        Me.txtArea.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtArea.ForeColor = System.Drawing.Color.Silver
        Me.txtArea.InlineText = "Enter Area Name"
        Me.txtArea.IsNegativeAllowed = False
        Me.txtArea.Location = New System.Drawing.Point(3, 38)
        Me.txtArea.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.txtArea.MaxLength = 30
        Me.txtArea.MaxLines = 0R
        Me.txtArea.MaxValue = 0R
        Me.txtArea.MinValue = 0R
        Me.txtArea.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.ShowSearchButton = False
        Me.txtArea.Size = New System.Drawing.Size(282, 25)
        Me.txtArea.SuppressNavigation = False
        Me.txtArea.TabIndex = 1
        Me.txtArea.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AlphaNumericOnly
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 210)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(282, 52)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 5)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(135, 42)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "&Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.btnClose.Location = New System.Drawing.Point(144, 5)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(135, 42)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'cmbParentArea
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.cmbParentArea, 2)
        Me.cmbParentArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbParentArea.FocusBackColor = System.Drawing.Color.White
        Me.cmbParentArea.FocusForeColor = System.Drawing.Color.Black
        Me.cmbParentArea.FormattingEnabled = True
        Me.cmbParentArea.Location = New System.Drawing.Point(3, 96)
        Me.cmbParentArea.Name = "cmbParentArea"
        Me.cmbParentArea.Size = New System.Drawing.Size(282, 25)
        Me.cmbParentArea.StrictItemSelect = False
        Me.cmbParentArea.SuppressNavigation = False
        Me.cmbParentArea.TabIndex = 2
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.DisableRightButtonSwap = False
        Me.lblRemarks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblRemarks.Location = New System.Drawing.Point(3, 138)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.SecondaryText = Nothing
        Me.lblRemarks.Size = New System.Drawing.Size(142, 17)
        Me.lblRemarks.TabIndex = 25
        Me.lblRemarks.Text = "Remarks"
        '
        'txtRemarks
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtRemarks, 2)
        Me.txtRemarks.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtRemarks.DecimalPlaces = 0
        Me.txtRemarks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRemarks.FocusBackColor = System.Drawing.Color.White
        Me.txtRemarks.FocusForeColor = System.Drawing.Color.Black
        Me.txtRemarks.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRemarks.ForeColor = System.Drawing.Color.Silver
        Me.txtRemarks.InlineText = Nothing
        Me.txtRemarks.IsNegativeAllowed = False
        Me.txtRemarks.Location = New System.Drawing.Point(3, 158)
        Me.txtRemarks.MaxLength = 100
        Me.txtRemarks.MaxLines = 0R
        Me.txtRemarks.MaxValue = 0R
        Me.txtRemarks.MinValue = 0R
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ShowSearchButton = False
        Me.txtRemarks.Size = New System.Drawing.Size(282, 44)
        Me.txtRemarks.SuppressNavigation = False
        Me.txtRemarks.TabIndex = 3
        Me.txtRemarks.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AlphaNumericOnly
        '
        'frmArea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(288, 276)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmArea"
        Me.Text = "Area"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtArea As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cmbParentArea As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblRemarks As DCSCustomControls.LabelDCS
    Friend WithEvents txtRemarks As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblParentArea As DCSCustomControls.LabelDCS
    Friend WithEvents lblArea As DCSCustomControls.LabelDCS
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
