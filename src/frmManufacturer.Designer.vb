<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManufacturer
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
        Me.TableLayoutPanelCust1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.lblDiscPer = New DCSCustomControls.LabelDCS()
        Me.txtDiscPer = New DCSCustomControls.TextBoxDCS()
        Me.lblManufactureName = New DCSCustomControls.LabelDCS()
        Me.txtManufactureName = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanelCust1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelCust1
        '
        Me.TableLayoutPanelCust1.ColumnCount = 2
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.47348!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.52652!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.cmdSearch, 1, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblDiscPer, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtDiscPer, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblManufactureName, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtManufactureName, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel1, 0, 4)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 5
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.00503!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.00505!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.00505!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.00505!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.97983!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(288, 181)
        Me.TableLayoutPanelCust1.TabIndex = 3
        '
        'cmdSearch
        '
        Me.cmdSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdSearch.FlatAppearance.BorderSize = 0
        Me.cmdSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSearch.Image = My.Resources.Resources.search21
        Me.cmdSearch.Location = New System.Drawing.Point(215, 3)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(70, 26)
        Me.cmdSearch.TabIndex = 76
        Me.cmdSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'lblDiscPer
        '
        Me.lblDiscPer.AutoSize = True
        Me.lblDiscPer.DisableRightButtonSwap = False
        Me.lblDiscPer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDiscPer.Location = New System.Drawing.Point(3, 79)
        Me.lblDiscPer.Name = "lblDiscPer"
        Me.lblDiscPer.SecondaryText = Nothing
        Me.lblDiscPer.Size = New System.Drawing.Size(142, 17)
        Me.lblDiscPer.TabIndex = 20
        Me.lblDiscPer.Text = "Discount %"
        '
        'txtDiscPer
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtDiscPer, 2)
        Me.txtDiscPer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NumericData
        Me.txtDiscPer.DecimalPlaces = 0
        Me.txtDiscPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiscPer.FocusBackColor = System.Drawing.Color.White
        Me.txtDiscPer.FocusForeColor = System.Drawing.Color.Black
        Me.txtDiscPer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDiscPer.ForeColor = System.Drawing.Color.Silver
        Me.txtDiscPer.InlineText = "Sale Item Discount % for products of this Manufacturer"
        Me.txtDiscPer.IsNegativeAllowed = False
        Me.txtDiscPer.Location = New System.Drawing.Point(3, 101)
        Me.txtDiscPer.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiscPer.MaxLength = 8
        Me.txtDiscPer.MaxLines = 0R
        Me.txtDiscPer.MaxValue = 0R
        Me.txtDiscPer.MinValue = 0R
        Me.txtDiscPer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDiscPer.Name = "txtDiscPer"
        Me.txtDiscPer.ShowSearchButton = False
        Me.txtDiscPer.Size = New System.Drawing.Size(282, 25)
        Me.txtDiscPer.SuppressNavigation = False
        Me.txtDiscPer.TabIndex = 2
        Me.txtDiscPer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.DCSString
        '
        'lblManufactureName
        '
        Me.lblManufactureName.AutoSize = True
        Me.lblManufactureName.DisableRightButtonSwap = False
        Me.lblManufactureName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblManufactureName.Location = New System.Drawing.Point(3, 15)
        Me.lblManufactureName.Name = "lblManufactureName"
        Me.lblManufactureName.SecondaryText = Nothing
        Me.lblManufactureName.Size = New System.Drawing.Size(142, 17)
        Me.lblManufactureName.TabIndex = 0
        Me.lblManufactureName.Text = "Manufacturer Name"
        '
        'txtManufactureName
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtManufactureName, 2)
        Me.txtManufactureName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.StringData
        Me.txtManufactureName.DecimalPlaces = 0
        Me.txtManufactureName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtManufactureName.FocusBackColor = System.Drawing.Color.White
        Me.txtManufactureName.FocusForeColor = System.Drawing.Color.Black
        Me.txtManufactureName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtManufactureName.ForeColor = System.Drawing.Color.Silver
        Me.txtManufactureName.InlineText = "Enter Item Manufacturer Name"
        Me.txtManufactureName.IsNegativeAllowed = False
        Me.txtManufactureName.Location = New System.Drawing.Point(3, 37)
        Me.txtManufactureName.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtManufactureName.MaxLength = 50
        Me.txtManufactureName.MaxLines = 0R
        Me.txtManufactureName.MaxValue = 0R
        Me.txtManufactureName.MinValue = 0R
        Me.txtManufactureName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtManufactureName.Name = "txtManufactureName"
        Me.txtManufactureName.ShowSearchButton = False
        Me.txtManufactureName.Size = New System.Drawing.Size(282, 25)
        Me.txtManufactureName.SuppressNavigation = False
        Me.txtManufactureName.TabIndex = 1
        Me.txtManufactureName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.DCSString
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 132)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(246, 45)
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
        Me.btnSave.Size = New System.Drawing.Size(117, 37)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(126, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(117, 37)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmManufacturer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(288, 181)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmManufacturer"
        Me.Text = "Manufacturer"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtManufactureName As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtDiscPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents lblManufactureName As DCSCustomControls.LabelDCS
    Friend WithEvents lblDiscPer As DCSCustomControls.LabelDCS
    Friend WithEvents cmdSearch As Button
End Class
