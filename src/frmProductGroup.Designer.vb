<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductGroup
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
        Me.lblProductGroupName = New DCSCustomControls.LabelDCS()
        Me.txtProductGroupName = New DCSCustomControls.TextBoxDCS()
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
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.47348!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.52652!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.btnSearch, 1, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblDiscPer, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtDiscPer, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblProductGroupName, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtProductGroupName, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel1, 0, 4)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 5
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.00503!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.00505!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.00505!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.00505!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.97983!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(288, 192)
        Me.TableLayoutPanelCust1.TabIndex = 4
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.Location = New System.Drawing.Point(237, 5)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(48, 24)
        Me.btnSearch.TabIndex = 69
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblDiscPer
        '
        Me.lblDiscPer.AutoSize = True
        Me.lblDiscPer.DisableRightButtonSwap = False
        Me.lblDiscPer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDiscPer.Location = New System.Drawing.Point(3, 85)
        Me.lblDiscPer.Name = "lblDiscPer"
        Me.lblDiscPer.SecondaryText = Nothing
        Me.lblDiscPer.Size = New System.Drawing.Size(142, 17)
        Me.lblDiscPer.TabIndex = 20
        Me.lblDiscPer.Text = "Discount %"
        '
        'txtDiscPer
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtDiscPer, 2)
        Me.txtDiscPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.DecimalPlaces
        Me.txtDiscPer.DecimalPlaces = 0
        Me.txtDiscPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscPer.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscPer.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscPer.InlineText = "Enter Discount % Of The ProductGroup"
        Me.txtDiscPer.IsNegativeAllowed = False
        Me.txtDiscPer.Location = New System.Drawing.Point(3, 108)
        Me.txtDiscPer.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtDiscPer.MaxLength = 50
        Me.txtDiscPer.MaxLines = 0R
        Me.txtDiscPer.MaxValue = 0R
        Me.txtDiscPer.MinValue = 0R
        Me.txtDiscPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDiscPer.Name = "txtDiscPer"
        Me.txtDiscPer.ShowSearchButton = False
        Me.txtDiscPer.Size = New System.Drawing.Size(282, 25)
        Me.txtDiscPer.SuppressNavigation = False
        Me.txtDiscPer.TabIndex = 2
        Me.txtDiscPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblProductGroupName
        '
        Me.lblProductGroupName.AutoSize = True
        Me.lblProductGroupName.DisableRightButtonSwap = False
        Me.lblProductGroupName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblProductGroupName.Location = New System.Drawing.Point(3, 17)
        Me.lblProductGroupName.Name = "lblProductGroupName"
        Me.lblProductGroupName.SecondaryText = Nothing
        Me.lblProductGroupName.Size = New System.Drawing.Size(142, 17)
        Me.lblProductGroupName.TabIndex = 0
        Me.lblProductGroupName.Text = "ProductGroup Name"
        '
        'txtProductGroupName
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtProductGroupName, 2)
        Me.txtProductGroupName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Text
        Me.txtProductGroupName.DecimalPlaces = 0
        Me.txtProductGroupName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProductGroupName.FocusBackColor = System.Drawing.Color.White
        Me.txtProductGroupName.FocusForeColor = System.Drawing.Color.Black
        Me.txtProductGroupName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtProductGroupName.ForeColor = System.Drawing.Color.Silver
        Me.txtProductGroupName.InlineText = "Enter ProductGroup Name"
        Me.txtProductGroupName.IsNegativeAllowed = False
        Me.txtProductGroupName.Location = New System.Drawing.Point(3, 40)
        Me.txtProductGroupName.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtProductGroupName.MaxLength = 50
        Me.txtProductGroupName.MaxLines = 0R
        Me.txtProductGroupName.MaxValue = 0R
        Me.txtProductGroupName.MinValue = 0R
        Me.txtProductGroupName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtProductGroupName.Name = "txtProductGroupName"
        Me.txtProductGroupName.ShowSearchButton = False
        Me.txtProductGroupName.Size = New System.Drawing.Size(282, 25)
        Me.txtProductGroupName.SuppressNavigation = False
        Me.txtProductGroupName.TabIndex = 1
        Me.txtProductGroupName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnclose, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 139)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(246, 46)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(117, 40)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.Color.Transparent
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclose.Image = My.Resources.Resources.close21
        Me.btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose.Location = New System.Drawing.Point(126, 3)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(117, 40)
        Me.btnclose.TabIndex = 8
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'frmProductGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(288, 192)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmProductGroup"
        Me.Text = "ProductGroupMaster"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtDiscPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtProductGroupName As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents lblDiscPer As DCSCustomControls.LabelDCS
    Friend WithEvents lblProductGroupName As DCSCustomControls.LabelDCS
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
