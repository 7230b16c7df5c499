<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecondScreen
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
        Me.TabControl1 = New TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl()
        Me.tabBill = New System.Windows.Forms.TabPage()
        Me.tabClosed = New System.Windows.Forms.TabPage()
        Me.tabOpen = New System.Windows.Forms.TabPage()
        Me.DGVItem = New System.Windows.Forms.DataGridView()
        Me.colItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCustomer = New DCSCustomControls.LabelDCS()
        Me.pnlTotals = New System.Windows.Forms.Panel()
        Me.lblItemCaption = New DCSCustomControls.LabelDCS()
        Me.lblItemTotal = New DCSCustomControls.LabelDCS()
        Me.lblQtyCaption = New DCSCustomControls.LabelDCS()
        Me.lblQtyTotal = New DCSCustomControls.LabelDCS()
        Me.lblDiscountCaption = New DCSCustomControls.LabelDCS()
        Me.lblDiscountTotal = New DCSCustomControls.LabelDCS()
        Me.lblPointsCaption = New DCSCustomControls.LabelDCS()
        Me.txtCustomerPoints = New DCSCustomControls.TextBoxDCS()
        Me.lblBalanceCaption = New DCSCustomControls.LabelDCS()
        Me.lblBalance = New DCSCustomControls.LabelDCS()
        Me.lblInwords = New DCSCustomControls.LabelDCS()
        Me.lblClosed = New DCSCustomControls.LabelDCS()
        Me.lblOpen = New DCSCustomControls.LabelDCS()
        Me.TabControl1.SuspendLayout()
        Me.tabBill.SuspendLayout()
        Me.tabClosed.SuspendLayout()
        Me.tabOpen.SuspendLayout()
        Me.pnlTotals.SuspendLayout()
        CType(Me.DGVItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabBill)
        Me.TabControl1.Controls.Add(Me.tabClosed)
        Me.TabControl1.Controls.Add(Me.tabOpen)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1000, 650)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.HideTabs = True
        '
        'tabBill
        '
        Me.tabBill.Controls.Add(Me.DGVItem)
        Me.tabBill.Controls.Add(Me.lblCustomer)
        Me.tabBill.Controls.Add(Me.pnlTotals)
        Me.tabBill.Location = New System.Drawing.Point(4, 4)
        Me.tabBill.Name = "tabBill"
        Me.tabBill.Size = New System.Drawing.Size(992, 642)
        Me.tabBill.TabIndex = 2
        Me.tabBill.Text = "Bill"
        Me.tabBill.UseVisualStyleBackColor = True
        '
        'tabClosed
        '
        Me.tabClosed.Controls.Add(Me.lblClosed)
        Me.tabClosed.Location = New System.Drawing.Point(4, 4)
        Me.tabClosed.Name = "tabClosed"
        Me.tabClosed.Size = New System.Drawing.Size(992, 642)
        Me.tabClosed.TabIndex = 3
        Me.tabClosed.Text = "Closed"
        Me.tabClosed.UseVisualStyleBackColor = True
        '
        'tabOpen
        '
        Me.tabOpen.Controls.Add(Me.lblOpen)
        Me.tabOpen.Location = New System.Drawing.Point(4, 4)
        Me.tabOpen.Name = "tabOpen"
        Me.tabOpen.Size = New System.Drawing.Size(992, 642)
        Me.tabOpen.TabIndex = 4
        Me.tabOpen.Text = "Open"
        Me.tabOpen.UseVisualStyleBackColor = True
        '
        'DGVItem
        '
        Me.DGVItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemName, Me.colQty, Me.colRate, Me.colNetAmount})
        Me.DGVItem.AllowUserToAddRows = False
        Me.DGVItem.AllowUserToDeleteRows = False
        Me.DGVItem.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DGVItem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVItem.Location = New System.Drawing.Point(0, 45)
        Me.DGVItem.Name = "DGVItem"
        Me.DGVItem.RowHeadersVisible = False
        Me.DGVItem.Size = New System.Drawing.Size(992, 447)
        Me.DGVItem.TabIndex = 5
        Me.DGVItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVItem.ReadOnly = True
        Me.DGVItem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'colItemName
        '
        Me.colItemName.HeaderText = "Item"
        Me.colItemName.Name = "colItemName"
        Me.colItemName.ReadOnly = True
        Me.colItemName.Width = 400
        '
        'colQty
        '
        Me.colQty.HeaderText = "Qty"
        Me.colQty.Name = "colQty"
        Me.colQty.ReadOnly = True
        Me.colQty.Width = 100
        '
        'colRate
        '
        Me.colRate.HeaderText = "Rate"
        Me.colRate.Name = "colRate"
        Me.colRate.ReadOnly = True
        Me.colRate.Width = 120
        '
        'colNetAmount
        '
        Me.colNetAmount.HeaderText = "Amount"
        Me.colNetAmount.Name = "colNetAmount"
        Me.colNetAmount.ReadOnly = True
        Me.colNetAmount.Width = 140
        '
        'lblCustomer
        '
        Me.lblCustomer.DisableRightButtonSwap = False
        Me.lblCustomer.Location = New System.Drawing.Point(0, 0)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.SecondaryText = Nothing
        Me.lblCustomer.Size = New System.Drawing.Size(992, 45)
        Me.lblCustomer.TabIndex = 6
        Me.lblCustomer.Text = ""
        Me.lblCustomer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTotals
        '
        Me.pnlTotals.Controls.Add(Me.lblItemCaption)
        Me.pnlTotals.Controls.Add(Me.lblItemTotal)
        Me.pnlTotals.Controls.Add(Me.lblQtyCaption)
        Me.pnlTotals.Controls.Add(Me.lblQtyTotal)
        Me.pnlTotals.Controls.Add(Me.lblDiscountCaption)
        Me.pnlTotals.Controls.Add(Me.lblDiscountTotal)
        Me.pnlTotals.Controls.Add(Me.lblPointsCaption)
        Me.pnlTotals.Controls.Add(Me.txtCustomerPoints)
        Me.pnlTotals.Controls.Add(Me.lblBalanceCaption)
        Me.pnlTotals.Controls.Add(Me.lblBalance)
        Me.pnlTotals.Controls.Add(Me.lblInwords)
        Me.pnlTotals.Location = New System.Drawing.Point(0, 492)
        Me.pnlTotals.Name = "pnlTotals"
        Me.pnlTotals.Size = New System.Drawing.Size(992, 150)
        Me.pnlTotals.TabIndex = 7
        Me.pnlTotals.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'lblItemCaption
        '
        Me.lblItemCaption.DisableRightButtonSwap = False
        Me.lblItemCaption.Location = New System.Drawing.Point(10, 8)
        Me.lblItemCaption.Name = "lblItemCaption"
        Me.lblItemCaption.SecondaryText = Nothing
        Me.lblItemCaption.Size = New System.Drawing.Size(90, 25)
        Me.lblItemCaption.TabIndex = 8
        Me.lblItemCaption.Text = "Items"
        '
        'lblItemTotal
        '
        Me.lblItemTotal.DisableRightButtonSwap = False
        Me.lblItemTotal.Location = New System.Drawing.Point(100, 8)
        Me.lblItemTotal.Name = "lblItemTotal"
        Me.lblItemTotal.SecondaryText = Nothing
        Me.lblItemTotal.Size = New System.Drawing.Size(100, 25)
        Me.lblItemTotal.TabIndex = 9
        Me.lblItemTotal.Text = "0"
        '
        'lblQtyCaption
        '
        Me.lblQtyCaption.DisableRightButtonSwap = False
        Me.lblQtyCaption.Location = New System.Drawing.Point(10, 38)
        Me.lblQtyCaption.Name = "lblQtyCaption"
        Me.lblQtyCaption.SecondaryText = Nothing
        Me.lblQtyCaption.Size = New System.Drawing.Size(90, 25)
        Me.lblQtyCaption.TabIndex = 10
        Me.lblQtyCaption.Text = "Qty"
        '
        'lblQtyTotal
        '
        Me.lblQtyTotal.DisableRightButtonSwap = False
        Me.lblQtyTotal.Location = New System.Drawing.Point(100, 38)
        Me.lblQtyTotal.Name = "lblQtyTotal"
        Me.lblQtyTotal.SecondaryText = Nothing
        Me.lblQtyTotal.Size = New System.Drawing.Size(100, 25)
        Me.lblQtyTotal.TabIndex = 11
        Me.lblQtyTotal.Text = "0"
        '
        'lblDiscountCaption
        '
        Me.lblDiscountCaption.DisableRightButtonSwap = False
        Me.lblDiscountCaption.Location = New System.Drawing.Point(220, 8)
        Me.lblDiscountCaption.Name = "lblDiscountCaption"
        Me.lblDiscountCaption.SecondaryText = Nothing
        Me.lblDiscountCaption.Size = New System.Drawing.Size(100, 25)
        Me.lblDiscountCaption.TabIndex = 12
        Me.lblDiscountCaption.Text = "Discount"
        '
        'lblDiscountTotal
        '
        Me.lblDiscountTotal.DisableRightButtonSwap = False
        Me.lblDiscountTotal.Location = New System.Drawing.Point(320, 8)
        Me.lblDiscountTotal.Name = "lblDiscountTotal"
        Me.lblDiscountTotal.SecondaryText = Nothing
        Me.lblDiscountTotal.Size = New System.Drawing.Size(120, 25)
        Me.lblDiscountTotal.TabIndex = 13
        Me.lblDiscountTotal.Text = "0"
        '
        'lblPointsCaption
        '
        Me.lblPointsCaption.DisableRightButtonSwap = False
        Me.lblPointsCaption.Location = New System.Drawing.Point(220, 38)
        Me.lblPointsCaption.Name = "lblPointsCaption"
        Me.lblPointsCaption.SecondaryText = Nothing
        Me.lblPointsCaption.Size = New System.Drawing.Size(100, 25)
        Me.lblPointsCaption.TabIndex = 14
        Me.lblPointsCaption.Text = "Points"
        '
        'txtCustomerPoints
        '
        Me.txtCustomerPoints.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.AlphaNumeric
        Me.txtCustomerPoints.DecimalPlaces = 0
        Me.txtCustomerPoints.FocusBackColor = System.Drawing.Color.White
        Me.txtCustomerPoints.FocusForeColor = System.Drawing.Color.Black
        Me.txtCustomerPoints.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerPoints.InlineText = Nothing
        Me.txtCustomerPoints.IsNegativeAllowed = False
        Me.txtCustomerPoints.Location = New System.Drawing.Point(320, 38)
        Me.txtCustomerPoints.MaxLines = 0R
        Me.txtCustomerPoints.MaxValue = 0R
        Me.txtCustomerPoints.MinValue = 0R
        Me.txtCustomerPoints.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCustomerPoints.Name = "txtCustomerPoints"
        Me.txtCustomerPoints.ShowSearchButton = False
        Me.txtCustomerPoints.Size = New System.Drawing.Size(120, 25)
        Me.txtCustomerPoints.SuppressNavigation = False
        Me.txtCustomerPoints.TabIndex = 15
        Me.txtCustomerPoints.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        Me.txtCustomerPoints.ReadOnly = True
        Me.txtCustomerPoints.TabStop = False
        Me.txtCustomerPoints.BorderStyle = System.Windows.Forms.BorderStyle.None
        '
        'lblBalanceCaption
        '
        Me.lblBalanceCaption.DisableRightButtonSwap = False
        Me.lblBalanceCaption.Location = New System.Drawing.Point(460, 8)
        Me.lblBalanceCaption.Name = "lblBalanceCaption"
        Me.lblBalanceCaption.SecondaryText = Nothing
        Me.lblBalanceCaption.Size = New System.Drawing.Size(160, 60)
        Me.lblBalanceCaption.TabIndex = 16
        Me.lblBalanceCaption.Text = "Net Amount"
        Me.lblBalanceCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBalance
        '
        Me.lblBalance.DisableRightButtonSwap = False
        Me.lblBalance.Location = New System.Drawing.Point(620, 8)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.SecondaryText = Nothing
        Me.lblBalance.Size = New System.Drawing.Size(360, 60)
        Me.lblBalance.TabIndex = 17
        Me.lblBalance.Text = "0"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInwords
        '
        Me.lblInwords.DisableRightButtonSwap = False
        Me.lblInwords.Location = New System.Drawing.Point(10, 80)
        Me.lblInwords.Name = "lblInwords"
        Me.lblInwords.SecondaryText = Nothing
        Me.lblInwords.Size = New System.Drawing.Size(970, 60)
        Me.lblInwords.TabIndex = 18
        Me.lblInwords.Text = ""
        Me.lblInwords.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblClosed
        '
        Me.lblClosed.DisableRightButtonSwap = False
        Me.lblClosed.Location = New System.Drawing.Point(0, 0)
        Me.lblClosed.Name = "lblClosed"
        Me.lblClosed.SecondaryText = Nothing
        Me.lblClosed.Size = New System.Drawing.Size(992, 642)
        Me.lblClosed.TabIndex = 19
        Me.lblClosed.Text = ""
        Me.lblClosed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblClosed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOpen
        '
        Me.lblOpen.DisableRightButtonSwap = False
        Me.lblOpen.Location = New System.Drawing.Point(0, 0)
        Me.lblOpen.Name = "lblOpen"
        Me.lblOpen.SecondaryText = Nothing
        Me.lblOpen.Size = New System.Drawing.Size(992, 642)
        Me.lblOpen.TabIndex = 20
        Me.lblOpen.Text = ""
        Me.lblOpen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOpen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSecondScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmSecondScreen"
        Me.Text = "Customer Display"
        CType(Me.DGVItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabBill.ResumeLayout(False)
        Me.tabClosed.ResumeLayout(False)
        Me.tabOpen.ResumeLayout(False)
        Me.pnlTotals.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl
    Friend WithEvents tabBill As System.Windows.Forms.TabPage
    Friend WithEvents tabClosed As System.Windows.Forms.TabPage
    Friend WithEvents tabOpen As System.Windows.Forms.TabPage
    Friend WithEvents DGVItem As System.Windows.Forms.DataGridView
    Friend WithEvents colItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblCustomer As DCSCustomControls.LabelDCS
    Friend WithEvents pnlTotals As System.Windows.Forms.Panel
    Friend WithEvents lblItemCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblItemTotal As DCSCustomControls.LabelDCS
    Friend WithEvents lblQtyCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblQtyTotal As DCSCustomControls.LabelDCS
    Friend WithEvents lblDiscountCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblDiscountTotal As DCSCustomControls.LabelDCS
    Friend WithEvents lblPointsCaption As DCSCustomControls.LabelDCS
    Friend WithEvents txtCustomerPoints As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblBalanceCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblBalance As DCSCustomControls.LabelDCS
    Friend WithEvents lblInwords As DCSCustomControls.LabelDCS
    Friend WithEvents lblClosed As DCSCustomControls.LabelDCS
    Friend WithEvents lblOpen As DCSCustomControls.LabelDCS
End Class
