<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategory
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
        Me.lblDiscPer = New DCSCustomControls.LabelDCS()
        Me.txtDiscPer = New DCSCustomControls.TextBoxDCS()
        Me.lblCategoryName = New DCSCustomControls.LabelDCS()
        Me.txtCategoryName = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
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
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblDiscPer, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtDiscPer, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblCategoryName, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtCategoryName, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel1, 0, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TreeView1, 0, 4)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 6
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(462, 390)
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
        'lblDiscPer
        '
        Me.lblDiscPer.AutoSize = True
        Me.lblDiscPer.DisableRightButtonSwap = False
        Me.lblDiscPer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDiscPer.Location = New System.Drawing.Point(3, 81)
        Me.lblDiscPer.Name = "lblDiscPer"
        Me.lblDiscPer.SecondaryText = Nothing
        Me.lblDiscPer.Size = New System.Drawing.Size(231, 17)
        Me.lblDiscPer.TabIndex = 20
        Me.lblDiscPer.Text = "Discount %"
        '
        'txtDiscPer
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtDiscPer, 2)
        Me.txtDiscPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.DecimalNumber
        Me.txtDiscPer.DecimalPlaces = 0
        Me.txtDiscPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscPer.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscPer.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscPer.InlineText = "Sales Item Discount % for this Category. "
        Me.txtDiscPer.IsNegativeAllowed = False
        Me.txtDiscPer.Location = New System.Drawing.Point(3, 103)
        Me.txtDiscPer.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiscPer.MaxLength = 5
        Me.txtDiscPer.MaxLines = 0R
        Me.txtDiscPer.MaxValue = 0R
        Me.txtDiscPer.MinValue = 0R
        Me.txtDiscPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDiscPer.Name = "txtDiscPer"
        Me.txtDiscPer.ShowSearchButton = False
        Me.txtDiscPer.Size = New System.Drawing.Size(456, 25)
        Me.txtDiscPer.SuppressNavigation = False
        Me.txtDiscPer.TabIndex = 2
        Me.txtDiscPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
        '
        'lblCategoryName
        '
        Me.lblCategoryName.AutoSize = True
        Me.lblCategoryName.DisableRightButtonSwap = False
        Me.lblCategoryName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCategoryName.Location = New System.Drawing.Point(3, 15)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.SecondaryText = Nothing
        Me.lblCategoryName.Size = New System.Drawing.Size(231, 17)
        Me.lblCategoryName.TabIndex = 0
        Me.lblCategoryName.Text = "Category Name"
        '
        'txtCategoryName
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtCategoryName, 2)
        Me.txtCategoryName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtCategoryName.DecimalPlaces = 0
        Me.txtCategoryName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCategoryName.FocusBackColor = System.Drawing.Color.White
        Me.txtCategoryName.FocusForeColor = System.Drawing.Color.Black
        Me.txtCategoryName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCategoryName.ForeColor = System.Drawing.Color.Silver
        Me.txtCategoryName.InlineText = "Enter Item Category Name"
        Me.txtCategoryName.IsNegativeAllowed = False
        Me.txtCategoryName.Location = New System.Drawing.Point(3, 37)
        Me.txtCategoryName.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCategoryName.MaxLength = 50
        Me.txtCategoryName.MaxLines = 0R
        Me.txtCategoryName.MaxValue = 0R
        Me.txtCategoryName.MinValue = 0R
        Me.txtCategoryName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCategoryName.Name = "txtCategoryName"
        Me.txtCategoryName.ShowSearchButton = False
        Me.txtCategoryName.Size = New System.Drawing.Size(456, 25)
        Me.txtCategoryName.SuppressNavigation = False
        Me.txtCategoryName.TabIndex = 1
        Me.txtCategoryName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Standard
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 344)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(456, 42)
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
        Me.btnSave.Size = New System.Drawing.Size(222, 34)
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
        Me.btnclose.Size = New System.Drawing.Size(222, 34)
        Me.btnclose.TabIndex = 4
        Me.btnclose.Text = "Close"
        Me.btnclose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'TreeView1
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TreeView1, 2)
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Location = New System.Drawing.Point(3, 138)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(456, 199)
        Me.TreeView1.TabIndex = 69
        '
        'frmCategory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(462, 390)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCategory"
        Me.Text = "Category"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtDiscPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCategoryName As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents lblDiscPer As DCSCustomControls.LabelDCS
    Friend WithEvents lblCategoryName As DCSCustomControls.LabelDCS
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
End Class
