<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPricelist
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
        Dim RateStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlpMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblPriceList = New DCSCustomControls.LabelDCS()
        Me.cmbPriceList = New DCSCustomControls.ComboBoxDCS()
        Me.lblCategory = New DCSCustomControls.LabelDCS()
        Me.cmbCategory = New DCSCustomControls.ComboBoxDCS()
        Me.lblSearch = New DCSCustomControls.LabelDCS()
        Me.txtSearch = New DCSCustomControls.TextBoxDCS()
        Me.lblRateBase = New DCSCustomControls.LabelDCS()
        Me.cmbRateBase = New DCSCustomControls.ComboBoxDCS()
        Me.lblPercent = New DCSCustomControls.LabelDCS()
        Me.txtPercent = New DCSCustomControls.TextBoxDCS()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.dgvItems = New System.Windows.Forms.DataGridView()
        Me.colItemStockID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBatch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCrate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCurrentRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNewRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tlpMain.SuspendLayout()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 6
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.tlpMain.Controls.Add(Me.lblPriceList, 0, 0)
        Me.tlpMain.Controls.Add(Me.cmbPriceList, 1, 0)
        Me.tlpMain.Controls.Add(Me.lblCategory, 2, 0)
        Me.tlpMain.Controls.Add(Me.cmbCategory, 3, 0)
        Me.tlpMain.Controls.Add(Me.lblSearch, 4, 0)
        Me.tlpMain.Controls.Add(Me.txtSearch, 5, 0)
        Me.tlpMain.Controls.Add(Me.lblRateBase, 0, 1)
        Me.tlpMain.Controls.Add(Me.cmbRateBase, 1, 1)
        Me.tlpMain.Controls.Add(Me.lblPercent, 2, 1)
        Me.tlpMain.Controls.Add(Me.txtPercent, 3, 1)
        Me.tlpMain.Controls.Add(Me.btnApply, 4, 1)
        Me.tlpMain.Controls.Add(Me.btnShow, 5, 1)
        Me.tlpMain.Controls.Add(Me.dgvItems, 0, 2)
        Me.tlpMain.Controls.Add(Me.btnSave, 4, 3)
        Me.tlpMain.Controls.Add(Me.btnClose, 5, 3)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 4
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tlpMain.Size = New System.Drawing.Size(984, 561)
        Me.tlpMain.TabIndex = 0
        '
        'lblPriceList
        '
        Me.lblPriceList.AutoSize = True
        Me.lblPriceList.DisableRightButtonSwap = False
        Me.lblPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPriceList.Name = "lblPriceList"
        Me.lblPriceList.SecondaryText = Nothing
        Me.lblPriceList.TabIndex = 0
        Me.lblPriceList.Text = "Price List"
        Me.lblPriceList.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPriceList
        '
        Me.cmbPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPriceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceList.FormattingEnabled = True
        Me.cmbPriceList.Name = "cmbPriceList"
        Me.cmbPriceList.StrictItemSelect = False
        Me.cmbPriceList.SuppressNavigation = False
        Me.cmbPriceList.TabIndex = 1
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.DisableRightButtonSwap = False
        Me.lblCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.SecondaryText = Nothing
        Me.lblCategory.TabIndex = 2
        Me.lblCategory.Text = "Category"
        Me.lblCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCategory
        '
        Me.cmbCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.StrictItemSelect = False
        Me.cmbCategory.SuppressNavigation = False
        Me.cmbCategory.TabIndex = 3
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.DisableRightButtonSwap = False
        Me.lblSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.SecondaryText = Nothing
        Me.lblSearch.TabIndex = 4
        Me.lblSearch.Text = "Item Name / Code"
        Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSearch
        '
        Me.txtSearch.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.InlineText = "Part of the item name or code"
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.ShowSearchButton = False
        Me.txtSearch.TabIndex = 5
        '
        'lblRateBase
        '
        Me.lblRateBase.AutoSize = True
        Me.lblRateBase.DisableRightButtonSwap = False
        Me.lblRateBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRateBase.Name = "lblRateBase"
        Me.lblRateBase.SecondaryText = Nothing
        Me.lblRateBase.TabIndex = 6
        Me.lblRateBase.Text = "Based On"
        Me.lblRateBase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbRateBase
        '
        Me.cmbRateBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbRateBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRateBase.FormattingEnabled = True
        Me.cmbRateBase.Name = "cmbRateBase"
        Me.cmbRateBase.StrictItemSelect = False
        Me.cmbRateBase.SuppressNavigation = False
        Me.cmbRateBase.TabIndex = 7
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.DisableRightButtonSwap = False
        Me.lblPercent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.SecondaryText = Nothing
        Me.lblPercent.TabIndex = 8
        Me.lblPercent.Text = "Change %"
        Me.lblPercent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPercent
        '
        Me.txtPercent.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NumberWithNegative
        Me.txtPercent.DecimalPlaces = 2
        Me.txtPercent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPercent.IsNegativeAllowed = True
        Me.txtPercent.Name = "txtPercent"
        Me.txtPercent.ShowSearchButton = False
        Me.txtPercent.TabIndex = 9
        Me.txtPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnApply
        '
        Me.btnApply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApply.Name = "btnApply"
        Me.btnApply.TabIndex = 10
        Me.btnApply.Text = "&Apply to List"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnShow
        '
        Me.btnShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShow.Image = My.Resources.Resources.search21
        Me.btnShow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShow.Name = "btnShow"
        Me.btnShow.TabIndex = 11
        Me.btnShow.Text = "S&how"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'dgvItems
        '
        Me.dgvItems.AllowUserToAddRows = False
        Me.dgvItems.AllowUserToDeleteRows = False
        Me.dgvItems.AllowUserToResizeRows = False
        Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemStockID, Me.colItemCode, Me.colItemName, Me.colBatch, Me.colPrate, Me.colCrate, Me.colMRP, Me.colCurrentRate, Me.colNewRate})
        Me.tlpMain.SetColumnSpan(Me.dgvItems, 6)
        Me.dgvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.RowHeadersVisible = False
        Me.dgvItems.TabIndex = 12
        '
        'colItemStockID
        '
        Me.colItemStockID.HeaderText = "ItemStockID"
        Me.colItemStockID.Name = "colItemStockID"
        Me.colItemStockID.Visible = False
        '
        'colItemCode
        '
        Me.colItemCode.HeaderText = "Item Code"
        Me.colItemCode.Name = "colItemCode"
        Me.colItemCode.ReadOnly = True
        '
        'colItemName
        '
        Me.colItemName.HeaderText = "Item Name"
        Me.colItemName.Name = "colItemName"
        Me.colItemName.ReadOnly = True
        '
        'colBatch
        '
        Me.colBatch.HeaderText = "Batch"
        Me.colBatch.Name = "colBatch"
        Me.colBatch.ReadOnly = True
        '
        RateStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        RateStyle.Format = "N2"
        '
        'colPrate
        '
        Me.colPrate.DefaultCellStyle = RateStyle
        Me.colPrate.HeaderText = "Purchase Rate"
        Me.colPrate.Name = "colPrate"
        Me.colPrate.ReadOnly = True
        '
        'colCrate
        '
        Me.colCrate.DefaultCellStyle = RateStyle
        Me.colCrate.HeaderText = "Cost Rate"
        Me.colCrate.Name = "colCrate"
        Me.colCrate.ReadOnly = True
        '
        'colMRP
        '
        Me.colMRP.DefaultCellStyle = RateStyle
        Me.colMRP.HeaderText = "MRP"
        Me.colMRP.Name = "colMRP"
        Me.colMRP.ReadOnly = True
        '
        'colCurrentRate
        '
        Me.colCurrentRate.DefaultCellStyle = RateStyle
        Me.colCurrentRate.HeaderText = "Current Rate"
        Me.colCurrentRate.Name = "colCurrentRate"
        Me.colCurrentRate.ReadOnly = True
        '
        'colNewRate
        '
        Me.colNewRate.DefaultCellStyle = RateStyle
        Me.colNewRate.HeaderText = "New Rate"
        Me.colNewRate.Name = "colNewRate"
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "&Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmPricelist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmPricelist"
        Me.Text = "Price List Updator"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblPriceList As DCSCustomControls.LabelDCS
    Friend WithEvents cmbPriceList As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblCategory As DCSCustomControls.LabelDCS
    Friend WithEvents cmbCategory As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblSearch As DCSCustomControls.LabelDCS
    Friend WithEvents txtSearch As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblRateBase As DCSCustomControls.LabelDCS
    Friend WithEvents cmbRateBase As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblPercent As DCSCustomControls.LabelDCS
    Friend WithEvents txtPercent As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents dgvItems As System.Windows.Forms.DataGridView
    Friend WithEvents colItemStockID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBatch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCrate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCurrentRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNewRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
