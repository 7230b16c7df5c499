<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmQuickSearch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtSearch = New DCSCustomControls.TextBoxDCS()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.DGVSearch = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BtnFeatures = New System.Windows.Forms.RadioButton()
        Me.btnDAta = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        CType(Me.DGVSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 4
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSearch, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.CmdClose, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.DGVSearch, 1, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS2, 0, 0)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 5
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(387, 545)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'txtSearch
        '
        Me.txtSearch.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.decimalD
        Me.txtSearch.DecimalPlaces = 0
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtSearch.FocusBackColor = System.Drawing.Color.White
        Me.txtSearch.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearch.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearch.ForeColor = System.Drawing.Color.Silver
        Me.txtSearch.InlineText = "Search Any settings in the software"
        Me.txtSearch.IsNegativeAllowed = False
        Me.txtSearch.Location = New System.Drawing.Point(16, 44)
        Me.txtSearch.MaxLines = 0R
        Me.txtSearch.MaxValue = 0R
        Me.txtSearch.MinValue = 0R
        Me.txtSearch.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.ShowSearchButton = True
        Me.txtSearch.Size = New System.Drawing.Size(309, 25)
        Me.txtSearch.SuppressNavigation = True
        Me.txtSearch.TabIndex = 0
        Me.txtSearch.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'CmdClose
        '
        Me.CmdClose.BackColor = System.Drawing.Color.Transparent
        Me.CmdClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdClose.Image = My.Resources.Resources.closeIntelo
        Me.CmdClose.Location = New System.Drawing.Point(331, 44)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(42, 25)
        Me.CmdClose.TabIndex = 6
        Me.CmdClose.UseVisualStyleBackColor = False
        '
        'DGVSearch
        '
        Me.DGVSearch.AllowUserToAddRows = False
        Me.DGVSearch.AllowUserToDeleteRows = False
        Me.DGVSearch.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGVSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVSearch.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.DGVSearch, 2)
        Me.DGVSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVSearch.Location = New System.Drawing.Point(16, 76)
        Me.DGVSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGVSearch.MinimumSize = New System.Drawing.Size(12, 0)
        Me.DGVSearch.MultiSelect = False
        Me.DGVSearch.Name = "DGVSearch"
        Me.DGVSearch.ReadOnly = True
        Me.DGVSearch.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVSearch.Size = New System.Drawing.Size(357, 457)
        Me.DGVSearch.TabIndex = 4
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 3
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanelDCS2, 4)
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.BtnFeatures, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnDAta, 2, 0)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 1
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(381, 35)
        Me.TableLayoutPanelDCS2.TabIndex = 7
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.intelo_search1
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(283, 35)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'BtnFeatures
        '
        Me.BtnFeatures.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtnFeatures.AutoSize = True
        Me.BtnFeatures.Checked = True
        Me.BtnFeatures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnFeatures.Image = My.Resources.Resources.features_search
        Me.BtnFeatures.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFeatures.Location = New System.Drawing.Point(286, 3)
        Me.BtnFeatures.Name = "BtnFeatures"
        Me.BtnFeatures.Size = New System.Drawing.Size(43, 29)
        Me.BtnFeatures.TabIndex = 11
        Me.BtnFeatures.TabStop = True
        Me.BtnFeatures.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnFeatures.UseVisualStyleBackColor = True
        '
        'btnDAta
        '
        Me.btnDAta.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnDAta.AutoSize = True
        Me.btnDAta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDAta.Image = My.Resources.Resources.data_search1
        Me.btnDAta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDAta.Location = New System.Drawing.Point(335, 3)
        Me.btnDAta.Name = "btnDAta"
        Me.btnDAta.Size = New System.Drawing.Size(43, 29)
        Me.btnDAta.TabIndex = 12
        Me.btnDAta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDAta.UseVisualStyleBackColor = True
        '
        'frmQuickSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 545)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmQuickSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        CType(Me.DGVSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtSearch As DCSCustomControls.TextBoxDCS
    Friend WithEvents CmdClose As Button
    Friend WithEvents DGVSearch As DataGridView
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents BtnFeatures As RadioButton
    Friend WithEvents btnDAta As RadioButton
End Class
