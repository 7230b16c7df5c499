<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBoardRate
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
        Me.lblVchNo = New DCSCustomControls.LabelDCS()
        Me.txtVchNo = New DCSCustomControls.TextBoxDCS()
        Me.lblDate = New DCSCustomControls.LabelDCS()
        Me.dtpVchDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpVchTime = New System.Windows.Forms.DateTimePicker()
        Me.lblCostCentre = New DCSCustomControls.LabelDCS()
        Me.cboCostCentre = New DCSCustomControls.ComboBoxDCS()
        Me.lblMachineModel = New DCSCustomControls.LabelDCS()
        Me.txtMachineModel = New DCSCustomControls.TextBoxDCS()
        Me.dgvItems = New System.Windows.Forms.DataGridView()
        Me.colItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBatch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSrate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSrate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSrate3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSrate4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSrate5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblStatus = New DCSCustomControls.LabelDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVchNo
        '
        Me.lblVchNo.DisableRightButtonSwap = False
        Me.lblVchNo.Location = New System.Drawing.Point(12, 12)
        Me.lblVchNo.Name = "lblVchNo"
        Me.lblVchNo.SecondaryText = Nothing
        Me.lblVchNo.Size = New System.Drawing.Size(40, 25)
        Me.lblVchNo.TabIndex = 1
        Me.lblVchNo.Text = "No"
        '
        'txtVchNo
        '
        Me.txtVchNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtVchNo.DecimalPlaces = 0
        Me.txtVchNo.FocusBackColor = System.Drawing.Color.White
        Me.txtVchNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtVchNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVchNo.InlineText = Nothing
        Me.txtVchNo.IsNegativeAllowed = False
        Me.txtVchNo.Location = New System.Drawing.Point(55, 10)
        Me.txtVchNo.MaxLines = 0R
        Me.txtVchNo.MaxValue = 0R
        Me.txtVchNo.MinValue = 0R
        Me.txtVchNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtVchNo.Name = "txtVchNo"
        Me.txtVchNo.ShowSearchButton = False
        Me.txtVchNo.Size = New System.Drawing.Size(90, 25)
        Me.txtVchNo.SuppressNavigation = False
        Me.txtVchNo.TabIndex = 2
        Me.txtVchNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        Me.txtVchNo.Enabled = False
        '
        'lblDate
        '
        Me.lblDate.DisableRightButtonSwap = False
        Me.lblDate.Location = New System.Drawing.Point(160, 12)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.SecondaryText = Nothing
        Me.lblDate.Size = New System.Drawing.Size(45, 25)
        Me.lblDate.TabIndex = 3
        Me.lblDate.Text = "Date"
        '
        'dtpVchDate
        '
        Me.dtpVchDate.CustomFormat = "dd/MMM/yyyy"
        Me.dtpVchDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVchDate.Location = New System.Drawing.Point(205, 10)
        Me.dtpVchDate.Name = "dtpVchDate"
        Me.dtpVchDate.Size = New System.Drawing.Size(120, 25)
        Me.dtpVchDate.TabIndex = 4
        '
        'dtpVchTime
        '
        Me.dtpVchTime.CustomFormat = "HH:mm"
        Me.dtpVchTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVchTime.Location = New System.Drawing.Point(330, 10)
        Me.dtpVchTime.Name = "dtpVchTime"
        Me.dtpVchTime.Size = New System.Drawing.Size(85, 25)
        Me.dtpVchTime.TabIndex = 5
        Me.dtpVchTime.ShowUpDown = True
        '
        'lblCostCentre
        '
        Me.lblCostCentre.DisableRightButtonSwap = False
        Me.lblCostCentre.Location = New System.Drawing.Point(430, 12)
        Me.lblCostCentre.Name = "lblCostCentre"
        Me.lblCostCentre.SecondaryText = Nothing
        Me.lblCostCentre.Size = New System.Drawing.Size(85, 25)
        Me.lblCostCentre.TabIndex = 6
        Me.lblCostCentre.Text = "Cost Centre"
        '
        'cboCostCentre
        '
        Me.cboCostCentre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.cboCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.cboCostCentre.FormattingEnabled = True
        Me.cboCostCentre.Location = New System.Drawing.Point(515, 10)
        Me.cboCostCentre.Name = "cboCostCentre"
        Me.cboCostCentre.Size = New System.Drawing.Size(180, 25)
        Me.cboCostCentre.StrictItemSelect = False
        Me.cboCostCentre.SuppressNavigation = False
        Me.cboCostCentre.TabIndex = 7
        '
        'lblMachineModel
        '
        Me.lblMachineModel.DisableRightButtonSwap = False
        Me.lblMachineModel.Location = New System.Drawing.Point(710, 12)
        Me.lblMachineModel.Name = "lblMachineModel"
        Me.lblMachineModel.SecondaryText = Nothing
        Me.lblMachineModel.Size = New System.Drawing.Size(50, 25)
        Me.lblMachineModel.TabIndex = 8
        Me.lblMachineModel.Text = "Board"
        '
        'txtMachineModel
        '
        Me.txtMachineModel.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtMachineModel.DecimalPlaces = 0
        Me.txtMachineModel.FocusBackColor = System.Drawing.Color.White
        Me.txtMachineModel.FocusForeColor = System.Drawing.Color.Black
        Me.txtMachineModel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineModel.InlineText = "Machine / board model"
        Me.txtMachineModel.IsNegativeAllowed = False
        Me.txtMachineModel.Location = New System.Drawing.Point(760, 10)
        Me.txtMachineModel.MaxLines = 0R
        Me.txtMachineModel.MaxValue = 0R
        Me.txtMachineModel.MinValue = 0R
        Me.txtMachineModel.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMachineModel.Name = "txtMachineModel"
        Me.txtMachineModel.ShowSearchButton = False
        Me.txtMachineModel.Size = New System.Drawing.Size(228, 25)
        Me.txtMachineModel.SuppressNavigation = False
        Me.txtMachineModel.TabIndex = 9
        Me.txtMachineModel.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        '
        'dgvItems
        '
        Me.dgvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemID, Me.colItemCode, Me.colItemName, Me.colBatch, Me.colMRP, Me.colSrate1, Me.colSrate2, Me.colSrate3, Me.colSrate4, Me.colSrate5})
        Me.dgvItems.AllowUserToAddRows = False
        Me.dgvItems.AllowUserToDeleteRows = False
        Me.dgvItems.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItems.Location = New System.Drawing.Point(12, 45)
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.RowHeadersVisible = False
        Me.dgvItems.Size = New System.Drawing.Size(976, 480)
        Me.dgvItems.TabIndex = 10
        Me.dgvItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'colItemID
        '
        Me.colItemID.HeaderText = "ItemID"
        Me.colItemID.Name = "colItemID"
        Me.colItemID.ReadOnly = True
        Me.colItemID.Visible = False
        Me.colItemID.Width = 50
        '
        'colItemCode
        '
        Me.colItemCode.HeaderText = "Item Code"
        Me.colItemCode.Name = "colItemCode"
        Me.colItemCode.ReadOnly = True
        Me.colItemCode.Width = 100
        '
        'colItemName
        '
        Me.colItemName.HeaderText = "Item Name"
        Me.colItemName.Name = "colItemName"
        Me.colItemName.ReadOnly = True
        Me.colItemName.Width = 230
        '
        'colBatch
        '
        Me.colBatch.HeaderText = "Batch"
        Me.colBatch.Name = "colBatch"
        Me.colBatch.ReadOnly = True
        Me.colBatch.Width = 110
        '
        'colMRP
        '
        Me.colMRP.HeaderText = "MRP"
        Me.colMRP.Name = "colMRP"
        Me.colMRP.Width = 80
        Me.colMRP.DataPropertyName = "MRP"
        '
        'colSrate1
        '
        Me.colSrate1.HeaderText = "SRate1"
        Me.colSrate1.Name = "colSrate1"
        Me.colSrate1.Width = 80
        Me.colSrate1.DataPropertyName = "Srate1"
        '
        'colSrate2
        '
        Me.colSrate2.HeaderText = "SRate2"
        Me.colSrate2.Name = "colSrate2"
        Me.colSrate2.Width = 80
        Me.colSrate2.DataPropertyName = "Srate2"
        '
        'colSrate3
        '
        Me.colSrate3.HeaderText = "SRate3"
        Me.colSrate3.Name = "colSrate3"
        Me.colSrate3.Width = 80
        Me.colSrate3.DataPropertyName = "Srate3"
        '
        'colSrate4
        '
        Me.colSrate4.HeaderText = "SRate4"
        Me.colSrate4.Name = "colSrate4"
        Me.colSrate4.Width = 80
        Me.colSrate4.DataPropertyName = "Srate4"
        '
        'colSrate5
        '
        Me.colSrate5.HeaderText = "SRate5"
        Me.colSrate5.Name = "colSrate5"
        Me.colSrate5.Width = 80
        Me.colSrate5.DataPropertyName = "Srate5"
        '
        'lblStatus
        '
        Me.lblStatus.DisableRightButtonSwap = False
        Me.lblStatus.Location = New System.Drawing.Point(12, 535)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.SecondaryText = Nothing
        Me.lblStatus.Size = New System.Drawing.Size(500, 25)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Text = ""
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'btnSave
        '
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.Location = New System.Drawing.Point(798, 535)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 52)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnClose
        '
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClose.Location = New System.Drawing.Point(898, 535)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 52)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "Close [Esc]"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Image = My.Resources.Resources.close_NW
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'frmBoardRate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.lblVchNo)
        Me.Controls.Add(Me.txtVchNo)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.dtpVchDate)
        Me.Controls.Add(Me.dtpVchTime)
        Me.Controls.Add(Me.lblCostCentre)
        Me.Controls.Add(Me.cboCostCentre)
        Me.Controls.Add(Me.lblMachineModel)
        Me.Controls.Add(Me.txtMachineModel)
        Me.Controls.Add(Me.dgvItems)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmBoardRate"
        Me.Text = "Board Rate"
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblVchNo As DCSCustomControls.LabelDCS
    Friend WithEvents txtVchNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblDate As DCSCustomControls.LabelDCS
    Friend WithEvents dtpVchDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVchTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCostCentre As DCSCustomControls.LabelDCS
    Friend WithEvents cboCostCentre As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblMachineModel As DCSCustomControls.LabelDCS
    Friend WithEvents txtMachineModel As DCSCustomControls.TextBoxDCS
    Friend WithEvents dgvItems As System.Windows.Forms.DataGridView
    Friend WithEvents colItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBatch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSrate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSrate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSrate3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSrate4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSrate5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblStatus As DCSCustomControls.LabelDCS
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
