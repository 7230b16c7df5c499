<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanySettings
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
        Me.lblCompanyName = New DCSCustomControls.LabelDCS()
        Me.txtCompanyName = New DCSCustomControls.TextBoxDCS()
        Me.lblCompanyCode = New DCSCustomControls.LabelDCS()
        Me.txtCompanyCode = New DCSCustomControls.TextBoxDCS()
        Me.lblFyStart = New DCSCustomControls.LabelDCS()
        Me.lblFyEnd = New DCSCustomControls.LabelDCS()
        Me.dtpFyStart = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpFyEnd = New DCSCustomControls.DateTimePickerDCS()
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
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblCompanyName, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtCompanyName, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblCompanyCode, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtCompanyCode, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblFyStart, 0, 4)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblFyEnd, 1, 4)
        Me.TableLayoutPanelCust1.Controls.Add(Me.dtpFyStart, 0, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.dtpFyEnd, 1, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel1, 0, 6)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 7
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(360, 272)
        Me.TableLayoutPanelCust1.TabIndex = 0
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.lblCompanyName, 2)
        Me.lblCompanyName.DisableRightButtonSwap = False
        Me.lblCompanyName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.SecondaryText = Nothing
        Me.lblCompanyName.TabIndex = 0
        Me.lblCompanyName.Text = "Company Name"
        '
        'txtCompanyName
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtCompanyName, 2)
        Me.txtCompanyName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtCompanyName.DecimalPlaces = 0
        Me.txtCompanyName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCompanyName.FocusBackColor = System.Drawing.Color.White
        Me.txtCompanyName.FocusForeColor = System.Drawing.Color.Black
        Me.txtCompanyName.InlineText = "Enter Company Name"
        Me.txtCompanyName.IsNegativeAllowed = False
        Me.txtCompanyName.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.txtCompanyName.MaxLength = 200
        Me.txtCompanyName.MaxLines = 0R
        Me.txtCompanyName.MaxValue = 0R
        Me.txtCompanyName.MinValue = 0R
        Me.txtCompanyName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.ShowSearchButton = False
        Me.txtCompanyName.SuppressNavigation = False
        Me.txtCompanyName.TabIndex = 1
        Me.txtCompanyName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AlphaNumericOnly
        '
        'lblCompanyCode
        '
        Me.lblCompanyCode.AutoSize = True
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.lblCompanyCode, 2)
        Me.lblCompanyCode.DisableRightButtonSwap = False
        Me.lblCompanyCode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCompanyCode.Name = "lblCompanyCode"
        Me.lblCompanyCode.SecondaryText = Nothing
        Me.lblCompanyCode.TabIndex = 2
        Me.lblCompanyCode.Text = "Company Code (database name)"
        '
        'txtCompanyCode
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtCompanyCode, 2)
        Me.txtCompanyCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtCompanyCode.DecimalPlaces = 0
        Me.txtCompanyCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCompanyCode.FocusBackColor = System.Drawing.Color.White
        Me.txtCompanyCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtCompanyCode.InlineText = "Enter Company Code"
        Me.txtCompanyCode.IsNegativeAllowed = False
        Me.txtCompanyCode.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.txtCompanyCode.MaxLength = 50
        Me.txtCompanyCode.MaxLines = 0R
        Me.txtCompanyCode.MaxValue = 0R
        Me.txtCompanyCode.MinValue = 0R
        Me.txtCompanyCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCompanyCode.Name = "txtCompanyCode"
        Me.txtCompanyCode.ShowSearchButton = False
        Me.txtCompanyCode.SuppressNavigation = False
        Me.txtCompanyCode.TabIndex = 3
        Me.txtCompanyCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AlphaNumericOnly
        '
        'lblFyStart
        '
        Me.lblFyStart.AutoSize = True
        Me.lblFyStart.DisableRightButtonSwap = False
        Me.lblFyStart.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFyStart.Name = "lblFyStart"
        Me.lblFyStart.SecondaryText = Nothing
        Me.lblFyStart.TabIndex = 4
        Me.lblFyStart.Text = "Financial Year From"
        '
        'lblFyEnd
        '
        Me.lblFyEnd.AutoSize = True
        Me.lblFyEnd.DisableRightButtonSwap = False
        Me.lblFyEnd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFyEnd.Name = "lblFyEnd"
        Me.lblFyEnd.SecondaryText = Nothing
        Me.lblFyEnd.TabIndex = 5
        Me.lblFyEnd.Text = "To"
        '
        'dtpFyStart
        '
        Me.dtpFyStart.CustomFormat = "dd/MMM/yyyy"
        Me.dtpFyStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpFyStart.FocusBackColor = System.Drawing.Color.White
        Me.dtpFyStart.FocusForeColor = System.Drawing.Color.Black
        Me.dtpFyStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFyStart.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.dtpFyStart.Name = "dtpFyStart"
        Me.dtpFyStart.TabIndex = 6
        '
        'dtpFyEnd
        '
        Me.dtpFyEnd.CustomFormat = "dd/MMM/yyyy"
        Me.dtpFyEnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpFyEnd.Enabled = False
        Me.dtpFyEnd.FocusBackColor = System.Drawing.Color.White
        Me.dtpFyEnd.FocusForeColor = System.Drawing.Color.Black
        Me.dtpFyEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFyEnd.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.dtpFyEnd.Name = "dtpFyEnd"
        Me.dtpFyEnd.TabStop = False
        Me.dtpFyEnd.TabIndex = 7
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Create [F5]"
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
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmCompanySettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(360, 272)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmCompanySettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Company"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblCompanyName As DCSCustomControls.LabelDCS
    Friend WithEvents txtCompanyName As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblCompanyCode As DCSCustomControls.LabelDCS
    Friend WithEvents txtCompanyCode As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblFyStart As DCSCustomControls.LabelDCS
    Friend WithEvents lblFyEnd As DCSCustomControls.LabelDCS
    Friend WithEvents dtpFyStart As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpFyEnd As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
