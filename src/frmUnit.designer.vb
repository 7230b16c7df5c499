<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnit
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
        Me.cmbUnit = New DCSCustomControls.ComboBoxDCS()
        Me.lblNoOfUnits = New DCSCustomControls.LabelDCS()
        Me.lblUnitName = New DCSCustomControls.LabelDCS()
        Me.txtUnitName = New DCSCustomControls.TextBoxDCS()
        Me.lblDefaultUnit = New DCSCustomControls.LabelDCS()
        Me.lblUnitConversion = New DCSCustomControls.LabelDCS()
        Me.txtUnitConversion = New DCSCustomControls.TextBoxDCS()
        Me.lblAlterUnit = New DCSCustomControls.LabelDCS()
        Me.txtAlterUnitConversion = New DCSCustomControls.TextBoxDCS()
        Me.lblAlterUnit2 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtAlterUnitConversion2 = New DCSCustomControls.TextBoxDCS()
        Me.txtdefaultUnit = New System.Windows.Forms.TextBox()
        Me.txtAlterUnitName = New System.Windows.Forms.TextBox()
        Me.txtAlterUnit2 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelCust1.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelCust1
        '
        Me.TableLayoutPanelCust1.ColumnCount = 3
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.btnSearch, 2, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.cmbUnit, 1, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblNoOfUnits, 1, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblUnitName, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtUnitName, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblDefaultUnit, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblUnitConversion, 1, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtUnitConversion, 1, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblAlterUnit, 0, 4)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtAlterUnitConversion, 1, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblAlterUnit2, 0, 6)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanelDCS1, 0, 8)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtAlterUnitConversion2, 1, 7)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtdefaultUnit, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtAlterUnitName, 0, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtAlterUnit2, 0, 7)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 9
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(455, 319)
        Me.TableLayoutPanelCust1.TabIndex = 3
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.Location = New System.Drawing.Point(412, 5)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(40, 22)
        Me.btnSearch.TabIndex = 69
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'cmbUnit
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.cmbUnit, 2)
        Me.cmbUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit.FocusBackColor = System.Drawing.Color.White
        Me.cmbUnit.FocusForeColor = System.Drawing.Color.Black
        Me.cmbUnit.FormattingEnabled = True
        Me.cmbUnit.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbUnit.Location = New System.Drawing.Point(230, 35)
        Me.cmbUnit.Name = "cmbUnit"
        Me.cmbUnit.Size = New System.Drawing.Size(222, 25)
        Me.cmbUnit.StrictItemSelect = False
        Me.cmbUnit.SuppressNavigation = False
        Me.cmbUnit.TabIndex = 1
        '
        'lblNoOfUnits
        '
        Me.lblNoOfUnits.AutoSize = True
        Me.lblNoOfUnits.DisableRightButtonSwap = False
        Me.lblNoOfUnits.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNoOfUnits.Location = New System.Drawing.Point(230, 15)
        Me.lblNoOfUnits.Name = "lblNoOfUnits"
        Me.lblNoOfUnits.SecondaryText = Nothing
        Me.lblNoOfUnits.Size = New System.Drawing.Size(176, 17)
        Me.lblNoOfUnits.TabIndex = 22
        Me.lblNoOfUnits.Text = "Number of units available"
        '
        'lblUnitName
        '
        Me.lblUnitName.AutoSize = True
        Me.lblUnitName.DisableRightButtonSwap = False
        Me.lblUnitName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblUnitName.Location = New System.Drawing.Point(3, 15)
        Me.lblUnitName.Name = "lblUnitName"
        Me.lblUnitName.SecondaryText = Nothing
        Me.lblUnitName.Size = New System.Drawing.Size(221, 17)
        Me.lblUnitName.TabIndex = 0
        Me.lblUnitName.Text = "Unit Name"
        '
        'txtUnitName
        '
        Me.txtUnitName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TEXT
        Me.txtUnitName.DecimalPlaces = 0
        Me.txtUnitName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUnitName.FocusBackColor = System.Drawing.Color.White
        Me.txtUnitName.FocusForeColor = System.Drawing.Color.Black
        Me.txtUnitName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtUnitName.ForeColor = System.Drawing.Color.Silver
        Me.txtUnitName.InlineText = "Enter Unit Name"
        Me.txtUnitName.IsNegativeAllowed = False
        Me.txtUnitName.Location = New System.Drawing.Point(3, 37)
        Me.txtUnitName.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtUnitName.MaxLength = 30
        Me.txtUnitName.MaxLines = 0R
        Me.txtUnitName.MaxValue = 0R
        Me.txtUnitName.MinValue = 0R
        Me.txtUnitName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtUnitName.Name = "txtUnitName"
        Me.txtUnitName.ShowSearchButton = False
        Me.txtUnitName.Size = New System.Drawing.Size(221, 25)
        Me.txtUnitName.SuppressNavigation = False
        Me.txtUnitName.TabIndex = 0
        Me.txtUnitName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AllCaps
        '
        'lblDefaultUnit
        '
        Me.lblDefaultUnit.AutoSize = True
        Me.lblDefaultUnit.DisableRightButtonSwap = False
        Me.lblDefaultUnit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDefaultUnit.Location = New System.Drawing.Point(3, 79)
        Me.lblDefaultUnit.Name = "lblDefaultUnit"
        Me.lblDefaultUnit.SecondaryText = Nothing
        Me.lblDefaultUnit.Size = New System.Drawing.Size(221, 17)
        Me.lblDefaultUnit.TabIndex = 4
        Me.lblDefaultUnit.Text = "Default Unit"
        '
        'lblUnitConversion
        '
        Me.lblUnitConversion.AutoSize = True
        Me.lblUnitConversion.DisableRightButtonSwap = False
        Me.lblUnitConversion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblUnitConversion.Location = New System.Drawing.Point(230, 79)
        Me.lblUnitConversion.Name = "lblUnitConversion"
        Me.lblUnitConversion.SecondaryText = Nothing
        Me.lblUnitConversion.Size = New System.Drawing.Size(176, 17)
        Me.lblUnitConversion.TabIndex = 6
        Me.lblUnitConversion.Text = "Unit Conversion"
        '
        'txtUnitConversion
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtUnitConversion, 2)
        Me.txtUnitConversion.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Integer
        Me.txtUnitConversion.DecimalPlaces = 2
        Me.txtUnitConversion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUnitConversion.Enabled = False
        Me.txtUnitConversion.FocusBackColor = System.Drawing.Color.White
        Me.txtUnitConversion.FocusForeColor = System.Drawing.Color.Black
        Me.txtUnitConversion.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtUnitConversion.InlineText = "Enter Default UnitConversion"
        Me.txtUnitConversion.IsNegativeAllowed = False
        Me.txtUnitConversion.Location = New System.Drawing.Point(230, 101)
        Me.txtUnitConversion.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtUnitConversion.MaxLength = 10
        Me.txtUnitConversion.MaxLines = 0R
        Me.txtUnitConversion.MaxValue = 0R
        Me.txtUnitConversion.MinValue = 0R
        Me.txtUnitConversion.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtUnitConversion.Name = "txtUnitConversion"
        Me.txtUnitConversion.ShowSearchButton = False
        Me.txtUnitConversion.Size = New System.Drawing.Size(222, 25)
        Me.txtUnitConversion.SuppressNavigation = False
        Me.txtUnitConversion.TabIndex = 3
        Me.txtUnitConversion.Text = "1"
        Me.txtUnitConversion.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AllCaps
        '
        'lblAlterUnit
        '
        Me.lblAlterUnit.AutoSize = True
        Me.lblAlterUnit.DisableRightButtonSwap = False
        Me.lblAlterUnit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAlterUnit.Location = New System.Drawing.Point(3, 143)
        Me.lblAlterUnit.Name = "lblAlterUnit"
        Me.lblAlterUnit.SecondaryText = Nothing
        Me.lblAlterUnit.Size = New System.Drawing.Size(221, 17)
        Me.lblAlterUnit.TabIndex = 8
        Me.lblAlterUnit.Text = "Alter Unit I"
        '
        'txtAlterUnitConversion
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtAlterUnitConversion, 2)
        Me.txtAlterUnitConversion.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Integer
        Me.txtAlterUnitConversion.DecimalPlaces = 2
        Me.txtAlterUnitConversion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAlterUnitConversion.FocusBackColor = System.Drawing.Color.White
        Me.txtAlterUnitConversion.FocusForeColor = System.Drawing.Color.Black
        Me.txtAlterUnitConversion.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAlterUnitConversion.ForeColor = System.Drawing.Color.Silver
        Me.txtAlterUnitConversion.InlineText = "Enter AlterUnit Conversion"
        Me.txtAlterUnitConversion.IsNegativeAllowed = False
        Me.txtAlterUnitConversion.Location = New System.Drawing.Point(230, 165)
        Me.txtAlterUnitConversion.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtAlterUnitConversion.MaxLength = 10
        Me.txtAlterUnitConversion.MaxLines = 0R
        Me.txtAlterUnitConversion.MaxValue = 0R
        Me.txtAlterUnitConversion.MinValue = 0R
        Me.txtAlterUnitConversion.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAlterUnitConversion.Name = "txtAlterUnitConversion"
        Me.txtAlterUnitConversion.ShowSearchButton = False
        Me.txtAlterUnitConversion.Size = New System.Drawing.Size(222, 25)
        Me.txtAlterUnitConversion.SuppressNavigation = False
        Me.txtAlterUnitConversion.TabIndex = 5
        Me.txtAlterUnitConversion.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AllCaps
        '
        'lblAlterUnit2
        '
        Me.lblAlterUnit2.AutoSize = True
        Me.lblAlterUnit2.DisableRightButtonSwap = False
        Me.lblAlterUnit2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAlterUnit2.Location = New System.Drawing.Point(3, 207)
        Me.lblAlterUnit2.Name = "lblAlterUnit2"
        Me.lblAlterUnit2.SecondaryText = Nothing
        Me.lblAlterUnit2.Size = New System.Drawing.Size(221, 17)
        Me.lblAlterUnit2.TabIndex = 12
        Me.lblAlterUnit2.Text = "Alter Unit II"
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(3, 259)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 1
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(221, 46)
        Me.TableLayoutPanelDCS1.TabIndex = 25
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(113, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(105, 38)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(104, 38)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save[F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'txtAlterUnitConversion2
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtAlterUnitConversion2, 2)
        Me.txtAlterUnitConversion2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Integer
        Me.txtAlterUnitConversion2.DecimalPlaces = 2
        Me.txtAlterUnitConversion2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAlterUnitConversion2.FocusBackColor = System.Drawing.Color.White
        Me.txtAlterUnitConversion2.FocusForeColor = System.Drawing.Color.Black
        Me.txtAlterUnitConversion2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAlterUnitConversion2.ForeColor = System.Drawing.Color.Silver
        Me.txtAlterUnitConversion2.InlineText = "Enter Second AlterUnit Conversion"
        Me.txtAlterUnitConversion2.IsNegativeAllowed = False
        Me.txtAlterUnitConversion2.Location = New System.Drawing.Point(230, 229)
        Me.txtAlterUnitConversion2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtAlterUnitConversion2.MaxLength = 10
        Me.txtAlterUnitConversion2.MaxLines = 0R
        Me.txtAlterUnitConversion2.MaxValue = 0R
        Me.txtAlterUnitConversion2.MinValue = 0R
        Me.txtAlterUnitConversion2.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAlterUnitConversion2.Name = "txtAlterUnitConversion2"
        Me.txtAlterUnitConversion2.ShowSearchButton = False
        Me.txtAlterUnitConversion2.Size = New System.Drawing.Size(222, 25)
        Me.txtAlterUnitConversion2.SuppressNavigation = False
        Me.txtAlterUnitConversion2.TabIndex = 7
        Me.txtAlterUnitConversion2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AllCaps
        '
        'txtdefaultUnit
        '
        Me.txtdefaultUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdefaultUnit.Location = New System.Drawing.Point(3, 99)
        Me.txtdefaultUnit.MaxLength = 20
        Me.txtdefaultUnit.Name = "txtdefaultUnit"
        Me.txtdefaultUnit.Size = New System.Drawing.Size(221, 25)
        Me.txtdefaultUnit.TabIndex = 2
        '
        'txtAlterUnitName
        '
        Me.txtAlterUnitName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAlterUnitName.Location = New System.Drawing.Point(3, 163)
        Me.txtAlterUnitName.MaxLength = 20
        Me.txtAlterUnitName.Name = "txtAlterUnitName"
        Me.txtAlterUnitName.Size = New System.Drawing.Size(221, 25)
        Me.txtAlterUnitName.TabIndex = 4
        '
        'txtAlterUnit2
        '
        Me.txtAlterUnit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAlterUnit2.Location = New System.Drawing.Point(3, 227)
        Me.txtAlterUnit2.MaxLength = 20
        Me.txtAlterUnit2.Name = "txtAlterUnit2"
        Me.txtAlterUnit2.Size = New System.Drawing.Size(221, 25)
        Me.txtAlterUnit2.TabIndex = 6
        '
        'frmUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(455, 319)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmUnit"
        Me.Text = "Unit"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtUnitName As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtUnitConversion As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtAlterUnitConversion As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtAlterUnitConversion2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbUnit As DCSCustomControls.ComboBoxDCS
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblUnitName As DCSCustomControls.LabelDCS
    Friend WithEvents lblDefaultUnit As DCSCustomControls.LabelDCS
    Friend WithEvents lblUnitConversion As DCSCustomControls.LabelDCS
    Friend WithEvents lblAlterUnit As DCSCustomControls.LabelDCS
    Friend WithEvents lblAlterUnit2 As DCSCustomControls.LabelDCS
    Friend WithEvents lblNoOfUnits As DCSCustomControls.LabelDCS
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtdefaultUnit As System.Windows.Forms.TextBox
    Friend WithEvents txtAlterUnitName As System.Windows.Forms.TextBox
    Friend WithEvents txtAlterUnit2 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
