<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaxMode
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
        Me.lblSortNo = New DCSCustomControls.LabelDCS()
        Me.txtSortNo = New DCSCustomControls.TextBoxDCS()
        Me.lblCalculationMode = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cmbCalculationMode = New DCSCustomControls.ComboBoxDCS()
        Me.tgsActiveStatus = New JCS.ToggleSwitch()
        Me.lblTaxMode = New DCSCustomControls.LabelDCS()
        Me.txtTaxMode = New DCSCustomControls.TextBoxDCS()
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
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblSortNo, 0, 4)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtSortNo, 0, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblCalculationMode, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel1, 0, 6)
        Me.TableLayoutPanelCust1.Controls.Add(Me.cmbCalculationMode, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.tgsActiveStatus, 1, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblTaxMode, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtTaxMode, 0, 1)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 7
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.39678!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.24598!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.39678!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.24598!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.39678!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.24598!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 23.07172!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(340, 242)
        Me.TableLayoutPanelCust1.TabIndex = 4
        '
        'lblSortNo
        '
        Me.lblSortNo.AutoSize = True
        Me.lblSortNo.DisableRightButtonSwap = False
        Me.lblSortNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSortNo.Location = New System.Drawing.Point(3, 132)
        Me.lblSortNo.Name = "lblSortNo"
        Me.lblSortNo.SecondaryText = Nothing
        Me.lblSortNo.Size = New System.Drawing.Size(169, 17)
        Me.lblSortNo.TabIndex = 20
        Me.lblSortNo.Text = "Sort Number"
        '
        'txtSortNo
        '
        Me.txtSortNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numeric
        Me.txtSortNo.DecimalPlaces = 0
        Me.txtSortNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSortNo.FocusBackColor = System.Drawing.Color.White
        Me.txtSortNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtSortNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSortNo.ForeColor = System.Drawing.Color.Silver
        Me.txtSortNo.InlineText = "Enter Sort Number"
        Me.txtSortNo.IsNegativeAllowed = False
        Me.txtSortNo.Location = New System.Drawing.Point(3, 154)
        Me.txtSortNo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtSortNo.MaxLength = 8
        Me.txtSortNo.MaxLines = 0R
        Me.txtSortNo.MaxValue = 0R
        Me.txtSortNo.MinValue = 0R
        Me.txtSortNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSortNo.Name = "txtSortNo"
        Me.txtSortNo.ShowSearchButton = False
        Me.txtSortNo.Size = New System.Drawing.Size(169, 25)
        Me.txtSortNo.SuppressNavigation = False
        Me.txtSortNo.TabIndex = 3
        Me.txtSortNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Integer
        '
        'lblCalculationMode
        '
        Me.lblCalculationMode.AutoSize = True
        Me.lblCalculationMode.DisableRightButtonSwap = False
        Me.lblCalculationMode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCalculationMode.Location = New System.Drawing.Point(3, 71)
        Me.lblCalculationMode.Name = "lblCalculationMode"
        Me.lblCalculationMode.SecondaryText = Nothing
        Me.lblCalculationMode.Size = New System.Drawing.Size(169, 17)
        Me.lblCalculationMode.TabIndex = 0
        Me.lblCalculationMode.Text = "Calculation Mode"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 187)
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
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(117, 37)
        Me.btnSave.TabIndex = 5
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
        Me.btnClose.Location = New System.Drawing.Point(126, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(117, 37)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'cmbCalculationMode
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.cmbCalculationMode, 2)
        Me.cmbCalculationMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCalculationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculationMode.FocusBackColor = System.Drawing.Color.White
        Me.cmbCalculationMode.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCalculationMode.FormattingEnabled = True
        Me.cmbCalculationMode.Items.AddRange(New Object() {"None", "VAT", "GST", "Excise"})
        Me.cmbCalculationMode.Location = New System.Drawing.Point(3, 91)
        Me.cmbCalculationMode.Name = "cmbCalculationMode"
        Me.cmbCalculationMode.Size = New System.Drawing.Size(334, 25)
        Me.cmbCalculationMode.StrictItemSelect = False
        Me.cmbCalculationMode.SuppressNavigation = False
        Me.cmbCalculationMode.TabIndex = 2
        '
        'tgsActiveStatus
        '
        Me.tgsActiveStatus.Location = New System.Drawing.Point(178, 152)
        Me.tgsActiveStatus.Name = "tgsActiveStatus"
        Me.tgsActiveStatus.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsActiveStatus.OffText = "Deactive"
        Me.tgsActiveStatus.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsActiveStatus.OnText = "Active"
        Me.tgsActiveStatus.Size = New System.Drawing.Size(159, 27)
        Me.tgsActiveStatus.TabIndex = 4
        '
        'lblTaxMode
        '
        Me.lblTaxMode.AutoSize = True
        Me.lblTaxMode.DisableRightButtonSwap = False
        Me.lblTaxMode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTaxMode.Location = New System.Drawing.Point(3, 10)
        Me.lblTaxMode.Name = "lblTaxMode"
        Me.lblTaxMode.SecondaryText = Nothing
        Me.lblTaxMode.Size = New System.Drawing.Size(169, 17)
        Me.lblTaxMode.TabIndex = 24
        Me.lblTaxMode.Text = "Tax Mode"
        '
        'txtTaxMode
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtTaxMode, 2)
        Me.txtTaxMode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphabaticWithSpace
        Me.txtTaxMode.DecimalPlaces = 0
        Me.txtTaxMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTaxMode.FocusBackColor = System.Drawing.Color.White
        Me.txtTaxMode.FocusForeColor = System.Drawing.Color.Black
        Me.txtTaxMode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtTaxMode.ForeColor = System.Drawing.Color.Silver
        Me.txtTaxMode.InlineText = "Enter Tax Mode Name(Eg:GST,VAT)"
        Me.txtTaxMode.IsNegativeAllowed = False
        Me.txtTaxMode.Location = New System.Drawing.Point(3, 30)
        Me.txtTaxMode.MaxLength = 30
        Me.txtTaxMode.MaxLines = 0R
        Me.txtTaxMode.MaxValue = 0R
        Me.txtTaxMode.MinValue = 0R
        Me.txtTaxMode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtTaxMode.Name = "txtTaxMode"
        Me.txtTaxMode.ShowSearchButton = False
        Me.txtTaxMode.Size = New System.Drawing.Size(334, 25)
        Me.txtTaxMode.SuppressNavigation = False
        Me.txtTaxMode.TabIndex = 1
        Me.txtTaxMode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Integer
        '
        'frmTaxMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(340, 242)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmTaxMode"
        Me.Text = "TaxMode"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtSortNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnSave As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents cmbCalculationMode As DCSCustomControls.ComboBoxDCS
    Friend WithEvents tgsActiveStatus As JCS.ToggleSwitch
    Friend WithEvents lblTaxMode As DCSCustomControls.LabelDCS
    Friend WithEvents txtTaxMode As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblSortNo As DCSCustomControls.LabelDCS
    Friend WithEvents lblCalculationMode As DCSCustomControls.LabelDCS
    Friend WithEvents ToolTip1 As ToolTip
End Class
