<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarCode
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
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.rdbSearchBarcode = New System.Windows.Forms.RadioButton()
        Me.rdbSearchItem = New System.Windows.Forms.RadioButton()
        Me.txtSearchBarcode = New DCSCustomControls.TextBoxDCS()
        Me.dgvBarcode = New System.Windows.Forms.DataGridView()
        Me.colItemStockID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLabels = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.pdLabels = New System.Drawing.Printing.PrintDocument()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.dgvBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 1
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dgvBarcode, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.FlowLayoutPanel2, 0, 2)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 3
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(790, 500)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelDCS1)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdbSearchBarcode)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdbSearchItem)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtSearchBarcode)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(784, 34)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(66, 17)
        Me.LabelDCS1.TabIndex = 0
        Me.LabelDCS1.Text = "Search by"
        '
        'rdbSearchBarcode
        '
        Me.rdbSearchBarcode.AutoSize = True
        Me.rdbSearchBarcode.Checked = True
        Me.rdbSearchBarcode.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.rdbSearchBarcode.Name = "rdbSearchBarcode"
        Me.rdbSearchBarcode.Size = New System.Drawing.Size(75, 21)
        Me.rdbSearchBarcode.TabIndex = 1
        Me.rdbSearchBarcode.TabStop = True
        Me.rdbSearchBarcode.Text = "Barcode"
        Me.rdbSearchBarcode.UseVisualStyleBackColor = True
        '
        'rdbSearchItem
        '
        Me.rdbSearchItem.AutoSize = True
        Me.rdbSearchItem.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.rdbSearchItem.Name = "rdbSearchItem"
        Me.rdbSearchItem.Size = New System.Drawing.Size(130, 21)
        Me.rdbSearchItem.TabIndex = 2
        Me.rdbSearchItem.Text = "Item Name / Code"
        Me.rdbSearchItem.UseVisualStyleBackColor = True
        '
        'txtSearchBarcode
        '
        Me.txtSearchBarcode.InlineText = "Type and press Enter"
        Me.txtSearchBarcode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.txtSearchBarcode.Name = "txtSearchBarcode"
        Me.txtSearchBarcode.ShowSearchButton = True
        Me.txtSearchBarcode.Size = New System.Drawing.Size(350, 25)
        Me.txtSearchBarcode.TabIndex = 3
        '
        'dgvBarcode
        '
        Me.dgvBarcode.AllowUserToAddRows = False
        Me.dgvBarcode.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvBarcode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBarcode.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemStockID, Me.colItemCode, Me.colItemName, Me.colBarcode, Me.colMRP, Me.colRate, Me.colLabels})
        Me.dgvBarcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBarcode.Location = New System.Drawing.Point(3, 43)
        Me.dgvBarcode.Name = "dgvBarcode"
        Me.dgvBarcode.RowHeadersVisible = False
        Me.dgvBarcode.Size = New System.Drawing.Size(784, 409)
        Me.dgvBarcode.TabIndex = 1
        '
        'colItemStockID
        '
        Me.colItemStockID.HeaderText = "ItemStockID"
        Me.colItemStockID.Name = "colItemStockID"
        Me.colItemStockID.Visible = False
        '
        'colItemCode
        '
        Me.colItemCode.FillWeight = 60.0!
        Me.colItemCode.HeaderText = "Item Code"
        Me.colItemCode.Name = "colItemCode"
        Me.colItemCode.ReadOnly = True
        '
        'colItemName
        '
        Me.colItemName.FillWeight = 150.0!
        Me.colItemName.HeaderText = "Item Name"
        Me.colItemName.Name = "colItemName"
        Me.colItemName.ReadOnly = True
        '
        'colBarcode
        '
        Me.colBarcode.FillWeight = 80.0!
        Me.colBarcode.HeaderText = "Barcode"
        Me.colBarcode.Name = "colBarcode"
        Me.colBarcode.ReadOnly = True
        '
        'colMRP
        '
        Me.colMRP.FillWeight = 50.0!
        Me.colMRP.HeaderText = "MRP"
        Me.colMRP.Name = "colMRP"
        Me.colMRP.ReadOnly = True
        '
        'colRate
        '
        Me.colRate.FillWeight = 50.0!
        Me.colRate.HeaderText = "Rate"
        Me.colRate.Name = "colRate"
        Me.colRate.ReadOnly = True
        '
        'colLabels
        '
        Me.colLabels.FillWeight = 40.0!
        Me.colLabels.HeaderText = "Labels"
        Me.colLabels.Name = "colLabels"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnClear)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnPrint)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblHelp)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 458)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(784, 39)
        Me.FlowLayoutPanel2.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 30)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(100, 30)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(100, 30)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'lblHelp
        '
        Me.lblHelp.AutoSize = True
        Me.lblHelp.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(0, 17)
        Me.lblHelp.TabIndex = 3
        '
        'pdLabels
        '
        Me.pdLabels.DocumentName = "Barcode"
        '
        'frmBarCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 500)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmBarCode"
        Me.Text = "Barcode"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.dgvBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents rdbSearchBarcode As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSearchItem As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearchBarcode As DCSCustomControls.TextBoxDCS
    Friend WithEvents dgvBarcode As System.Windows.Forms.DataGridView
    Friend WithEvents colItemStockID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLabels As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents pdLabels As System.Drawing.Printing.PrintDocument
End Class
