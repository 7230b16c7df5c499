<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCounterClosing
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
        Me.lblCounter = New DCSCustomControls.LabelDCS()
        Me.dgvSummary = New System.Windows.Forms.DataGridView()
        Me.colParticulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBills = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSwCashCaption = New DCSCustomControls.LabelDCS()
        Me.lblSwCash = New DCSCustomControls.LabelDCS()
        Me.lblActualCaption = New DCSCustomControls.LabelDCS()
        Me.txtActualCash = New DCSCustomControls.TextBoxDCS()
        Me.btnDenomination = New System.Windows.Forms.Button()
        Me.lblExcessCaption = New DCSCustomControls.LabelDCS()
        Me.lblExcess = New DCSCustomControls.LabelDCS()
        Me.btnCloseCounter = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.dgvSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCounter
        '
        Me.lblCounter.DisableRightButtonSwap = False
        Me.lblCounter.Location = New System.Drawing.Point(12, 10)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.SecondaryText = Nothing
        Me.lblCounter.Size = New System.Drawing.Size(496, 25)
        Me.lblCounter.TabIndex = 1
        Me.lblCounter.Text = "Counter"
        '
        'dgvSummary
        '
        Me.dgvSummary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colParticulars, Me.colBills, Me.colAmount})
        Me.dgvSummary.AllowUserToAddRows = False
        Me.dgvSummary.AllowUserToDeleteRows = False
        Me.dgvSummary.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvSummary.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSummary.Location = New System.Drawing.Point(12, 40)
        Me.dgvSummary.Name = "dgvSummary"
        Me.dgvSummary.RowHeadersVisible = False
        Me.dgvSummary.Size = New System.Drawing.Size(496, 220)
        Me.dgvSummary.TabIndex = 2
        Me.dgvSummary.ReadOnly = True
        Me.dgvSummary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colParticulars
        '
        Me.colParticulars.HeaderText = "Particulars"
        Me.colParticulars.Name = "colParticulars"
        Me.colParticulars.ReadOnly = True
        Me.colParticulars.Width = 250
        '
        'colBills
        '
        Me.colBills.HeaderText = "Bills"
        Me.colBills.Name = "colBills"
        Me.colBills.ReadOnly = True
        Me.colBills.Width = 80
        '
        'colAmount
        '
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.ReadOnly = True
        Me.colAmount.Width = 140
        '
        'lblSwCashCaption
        '
        Me.lblSwCashCaption.DisableRightButtonSwap = False
        Me.lblSwCashCaption.Location = New System.Drawing.Point(12, 270)
        Me.lblSwCashCaption.Name = "lblSwCashCaption"
        Me.lblSwCashCaption.SecondaryText = Nothing
        Me.lblSwCashCaption.Size = New System.Drawing.Size(200, 30)
        Me.lblSwCashCaption.TabIndex = 3
        Me.lblSwCashCaption.Text = "S/W Cash Balance"
        Me.lblSwCashCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSwCash
        '
        Me.lblSwCash.DisableRightButtonSwap = False
        Me.lblSwCash.Location = New System.Drawing.Point(260, 270)
        Me.lblSwCash.Name = "lblSwCash"
        Me.lblSwCash.SecondaryText = Nothing
        Me.lblSwCash.Size = New System.Drawing.Size(248, 30)
        Me.lblSwCash.TabIndex = 4
        Me.lblSwCash.Text = "0.00"
        Me.lblSwCash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblActualCaption
        '
        Me.lblActualCaption.DisableRightButtonSwap = False
        Me.lblActualCaption.Location = New System.Drawing.Point(12, 308)
        Me.lblActualCaption.Name = "lblActualCaption"
        Me.lblActualCaption.SecondaryText = Nothing
        Me.lblActualCaption.Size = New System.Drawing.Size(200, 30)
        Me.lblActualCaption.TabIndex = 5
        Me.lblActualCaption.Text = "Actual Cash"
        Me.lblActualCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtActualCash
        '
        Me.txtActualCash.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Amount
        Me.txtActualCash.DecimalPlaces = 2
        Me.txtActualCash.FocusBackColor = System.Drawing.Color.White
        Me.txtActualCash.FocusForeColor = System.Drawing.Color.Black
        Me.txtActualCash.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActualCash.InlineText = Nothing
        Me.txtActualCash.IsNegativeAllowed = False
        Me.txtActualCash.Location = New System.Drawing.Point(260, 308)
        Me.txtActualCash.MaxLines = 0R
        Me.txtActualCash.MaxValue = 0R
        Me.txtActualCash.MinValue = 0R
        Me.txtActualCash.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtActualCash.Name = "txtActualCash"
        Me.txtActualCash.ShowSearchButton = False
        Me.txtActualCash.Size = New System.Drawing.Size(150, 28)
        Me.txtActualCash.SuppressNavigation = False
        Me.txtActualCash.TabIndex = 6
        Me.txtActualCash.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.NoFormatting
        Me.txtActualCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDenomination
        '
        Me.btnDenomination.FlatAppearance.BorderSize = 0
        Me.btnDenomination.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDenomination.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDenomination.Location = New System.Drawing.Point(418, 306)
        Me.btnDenomination.Name = "btnDenomination"
        Me.btnDenomination.Size = New System.Drawing.Size(90, 32)
        Me.btnDenomination.TabIndex = 7
        Me.btnDenomination.Text = "Denomination"
        Me.btnDenomination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDenomination.UseVisualStyleBackColor = True
        '
        'lblExcessCaption
        '
        Me.lblExcessCaption.DisableRightButtonSwap = False
        Me.lblExcessCaption.Location = New System.Drawing.Point(12, 346)
        Me.lblExcessCaption.Name = "lblExcessCaption"
        Me.lblExcessCaption.SecondaryText = Nothing
        Me.lblExcessCaption.Size = New System.Drawing.Size(200, 30)
        Me.lblExcessCaption.TabIndex = 8
        Me.lblExcessCaption.Text = "Excess"
        Me.lblExcessCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExcess
        '
        Me.lblExcess.DisableRightButtonSwap = False
        Me.lblExcess.Location = New System.Drawing.Point(260, 346)
        Me.lblExcess.Name = "lblExcess"
        Me.lblExcess.SecondaryText = Nothing
        Me.lblExcess.Size = New System.Drawing.Size(248, 30)
        Me.lblExcess.TabIndex = 9
        Me.lblExcess.Text = "0.00"
        Me.lblExcess.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCloseCounter
        '
        Me.btnCloseCounter.FlatAppearance.BorderSize = 0
        Me.btnCloseCounter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseCounter.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCloseCounter.Location = New System.Drawing.Point(12, 400)
        Me.btnCloseCounter.Name = "btnCloseCounter"
        Me.btnCloseCounter.Size = New System.Drawing.Size(120, 52)
        Me.btnCloseCounter.TabIndex = 10
        Me.btnCloseCounter.Text = "Close Counter"
        Me.btnCloseCounter.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCloseCounter.UseVisualStyleBackColor = True
        Me.btnCloseCounter.Image = My.Resources.Resources.counter_NW
        '
        'btnCancel
        '
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(140, 400)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(120, 52)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel [Esc]"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Image = My.Resources.Resources.close_NW
        '
        'frmCounterClosing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 470)
        Me.Controls.Add(Me.lblCounter)
        Me.Controls.Add(Me.dgvSummary)
        Me.Controls.Add(Me.lblSwCashCaption)
        Me.Controls.Add(Me.lblSwCash)
        Me.Controls.Add(Me.lblActualCaption)
        Me.Controls.Add(Me.txtActualCash)
        Me.Controls.Add(Me.btnDenomination)
        Me.Controls.Add(Me.lblExcessCaption)
        Me.Controls.Add(Me.lblExcess)
        Me.Controls.Add(Me.btnCloseCounter)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmCounterClosing"
        Me.Text = "Counter Closing"
        CType(Me.dgvSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblCounter As DCSCustomControls.LabelDCS
    Friend WithEvents dgvSummary As System.Windows.Forms.DataGridView
    Friend WithEvents colParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBills As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblSwCashCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblSwCash As DCSCustomControls.LabelDCS
    Friend WithEvents lblActualCaption As DCSCustomControls.LabelDCS
    Friend WithEvents txtActualCash As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnDenomination As System.Windows.Forms.Button
    Friend WithEvents lblExcessCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblExcess As DCSCustomControls.LabelDCS
    Friend WithEvents btnCloseCounter As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
