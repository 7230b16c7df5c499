<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDepartment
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
        Me.lblDesription = New DCSCustomControls.LabelDCS()
        Me.txtDescription = New DCSCustomControls.TextBoxDCS()
        Me.lblDepartmentName = New DCSCustomControls.LabelDCS()
        Me.txtDepartmentName = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelCust1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelCust1
        '
        Me.TableLayoutPanelCust1.ColumnCount = 2
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.70996!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.29004!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.btnSearch, 1, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblDesription, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtDescription, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblDepartmentName, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtDepartmentName, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel1, 0, 4)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 5
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(462, 189)
        Me.TableLayoutPanelCust1.TabIndex = 4
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.Location = New System.Drawing.Point(411, 5)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(48, 22)
        Me.btnSearch.TabIndex = 68
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblDesription
        '
        Me.lblDesription.AutoSize = True
        Me.lblDesription.DisableRightButtonSwap = False
        Me.lblDesription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDesription.Location = New System.Drawing.Point(3, 81)
        Me.lblDesription.Name = "lblDesription"
        Me.lblDesription.SecondaryText = Nothing
        Me.lblDesription.Size = New System.Drawing.Size(256, 17)
        Me.lblDesription.TabIndex = 20
        Me.lblDesription.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtDescription.DecimalPlaces = 0
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtDescription, 2)
        Me.txtDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescription.FocusBackColor = System.Drawing.Color.White
        Me.txtDescription.FocusForeColor = System.Drawing.Color.Black
        Me.txtDescription.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDescription.ForeColor = System.Drawing.Color.Silver
        Me.txtDescription.InlineText = "Description of the department"
        Me.txtDescription.IsNegativeAllowed = False
        Me.txtDescription.Location = New System.Drawing.Point(3, 103)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDescription.MaxLength = 100
        Me.txtDescription.MaxLines = Nothing
        Me.txtDescription.MaxValue = Nothing
        Me.txtDescription.MinValue = Nothing
        Me.txtDescription.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ShowSearchButton = False
        Me.txtDescription.Size = New System.Drawing.Size(456, 25)
        Me.txtDescription.SuppressNavigation = False
        Me.txtDescription.TabIndex = 2
        Me.txtDescription.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TitleCase
        '
        'lblDepartmentName
        '
        Me.lblDepartmentName.AutoSize = True
        Me.lblDepartmentName.DisableRightButtonSwap = False
        Me.lblDepartmentName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDepartmentName.Location = New System.Drawing.Point(3, 15)
        Me.lblDepartmentName.Name = "lblDepartmentName"
        Me.lblDepartmentName.SecondaryText = Nothing
        Me.lblDepartmentName.Size = New System.Drawing.Size(256, 17)
        Me.lblDepartmentName.TabIndex = 0
        Me.lblDepartmentName.Text = "Department Name"
        '
        'txtDepartmentName
        '
        Me.txtDepartmentName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtDepartmentName.DecimalPlaces = 0
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtDepartmentName, 2)
        Me.txtDepartmentName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDepartmentName.FocusBackColor = System.Drawing.Color.White
        Me.txtDepartmentName.FocusForeColor = System.Drawing.Color.Black
        Me.txtDepartmentName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDepartmentName.ForeColor = System.Drawing.Color.Silver
        Me.txtDepartmentName.InlineText = "Enter Item Department Name"
        Me.txtDepartmentName.IsNegativeAllowed = False
        Me.txtDepartmentName.Location = New System.Drawing.Point(3, 37)
        Me.txtDepartmentName.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDepartmentName.MaxLength = 50
        Me.txtDepartmentName.MaxLines = Nothing
        Me.txtDepartmentName.MaxValue = Nothing
        Me.txtDepartmentName.MinValue = Nothing
        Me.txtDepartmentName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDepartmentName.Name = "txtDepartmentName"
        Me.txtDepartmentName.ShowSearchButton = False
        Me.txtDepartmentName.Size = New System.Drawing.Size(456, 25)
        Me.txtDepartmentName.SuppressNavigation = False
        Me.txtDepartmentName.TabIndex = 1
        Me.txtDepartmentName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TitleCase
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnclose, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 139)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(456, 46)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(222, 38)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.Color.Transparent
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnclose.FlatAppearance.BorderSize = 0
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclose.Image = My.Resources.Resources.close21
        Me.btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose.Location = New System.Drawing.Point(231, 4)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(222, 38)
        Me.btnclose.TabIndex = 4
        Me.btnclose.Text = "Close"
        Me.btnclose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'frmDepartment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(462, 189)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDepartment"
        Me.Text = "Department"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtDescription As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtDepartmentName As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents lblDesription As DCSCustomControls.LabelDCS
    Friend WithEvents lblDepartmentName As DCSCustomControls.LabelDCS
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
