<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDenomination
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
        Me.dgvDenomination = New System.Windows.Forms.DataGridView()
        Me.colDenomination = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotalCaption = New DCSCustomControls.LabelDCS()
        Me.lblTotal = New DCSCustomControls.LabelDCS()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.dgvDenomination, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvDenomination
        '
        Me.dgvDenomination.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDenomination, Me.colCount, Me.colAmount})
        Me.dgvDenomination.AllowUserToAddRows = False
        Me.dgvDenomination.AllowUserToDeleteRows = False
        Me.dgvDenomination.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvDenomination.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDenomination.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDenomination.Location = New System.Drawing.Point(12, 12)
        Me.dgvDenomination.Name = "dgvDenomination"
        Me.dgvDenomination.RowHeadersVisible = False
        Me.dgvDenomination.Size = New System.Drawing.Size(336, 300)
        Me.dgvDenomination.TabIndex = 1
        Me.dgvDenomination.AllowUserToResizeRows = False
        Me.dgvDenomination.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'colDenomination
        '
        Me.colDenomination.HeaderText = "Denomination"
        Me.colDenomination.Name = "colDenomination"
        Me.colDenomination.ReadOnly = True
        Me.colDenomination.Width = 110
        '
        'colCount
        '
        Me.colCount.HeaderText = "Count"
        Me.colCount.Name = "colCount"
        Me.colCount.Width = 90
        '
        'colAmount
        '
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.ReadOnly = True
        Me.colAmount.Width = 120
        '
        'lblTotalCaption
        '
        Me.lblTotalCaption.DisableRightButtonSwap = False
        Me.lblTotalCaption.Location = New System.Drawing.Point(12, 320)
        Me.lblTotalCaption.Name = "lblTotalCaption"
        Me.lblTotalCaption.SecondaryText = Nothing
        Me.lblTotalCaption.Size = New System.Drawing.Size(100, 35)
        Me.lblTotalCaption.TabIndex = 2
        Me.lblTotalCaption.Text = "Total"
        Me.lblTotalCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotal
        '
        Me.lblTotal.DisableRightButtonSwap = False
        Me.lblTotal.Location = New System.Drawing.Point(120, 320)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.SecondaryText = Nothing
        Me.lblTotal.Size = New System.Drawing.Size(228, 35)
        Me.lblTotal.TabIndex = 3
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOK.Location = New System.Drawing.Point(12, 362)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 52)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK [F5]"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Image = My.Resources.Resources.ok
        '
        'btnCancel
        '
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(120, 362)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 52)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel [Esc]"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Image = My.Resources.Resources.close_NW
        '
        'frmDenomination
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 420)
        Me.Controls.Add(Me.dgvDenomination)
        Me.Controls.Add(Me.lblTotalCaption)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmDenomination"
        Me.Text = "Denomination"
        CType(Me.dgvDenomination, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvDenomination As System.Windows.Forms.DataGridView
    Friend WithEvents colDenomination As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTotalCaption As DCSCustomControls.LabelDCS
    Friend WithEvents lblTotal As DCSCustomControls.LabelDCS
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
