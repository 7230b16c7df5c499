<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEndOfYear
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
        Me.lblCurrentYear = New DCSCustomControls.LabelDCS()
        Me.lblNewStart = New DCSCustomControls.LabelDCS()
        Me.lblNewEnd = New DCSCustomControls.LabelDCS()
        Me.dtpNewStart = New DCSCustomControls.DateTimePickerDCS()
        Me.dtpNewEnd = New DCSCustomControls.DateTimePickerDCS()
        Me.lblBalances = New DCSCustomControls.LabelDCS()
        Me.dgvBalances = New System.Windows.Forms.DataGridView()
        Me.lblStock = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanelCust1.SuspendLayout()
        CType(Me.dgvBalances, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelCust1
        '
        Me.TableLayoutPanelCust1.ColumnCount = 2
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblCurrentYear, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblNewStart, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblNewEnd, 1, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.dtpNewStart, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.dtpNewEnd, 1, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblBalances, 0, 3)
        Me.TableLayoutPanelCust1.Controls.Add(Me.dgvBalances, 0, 4)
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblStock, 0, 5)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel1, 0, 6)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 7
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(480, 480)
        Me.TableLayoutPanelCust1.TabIndex = 0
        '
        'lblCurrentYear
        '
        Me.lblCurrentYear.AutoSize = True
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.lblCurrentYear, 2)
        Me.lblCurrentYear.DisableRightButtonSwap = False
        Me.lblCurrentYear.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCurrentYear.Name = "lblCurrentYear"
        Me.lblCurrentYear.SecondaryText = Nothing
        Me.lblCurrentYear.TabIndex = 0
        Me.lblCurrentYear.Text = "Current financial year"
        '
        'lblNewStart
        '
        Me.lblNewStart.AutoSize = True
        Me.lblNewStart.DisableRightButtonSwap = False
        Me.lblNewStart.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNewStart.Name = "lblNewStart"
        Me.lblNewStart.SecondaryText = Nothing
        Me.lblNewStart.TabIndex = 1
        Me.lblNewStart.Text = "New Year From"
        '
        'lblNewEnd
        '
        Me.lblNewEnd.AutoSize = True
        Me.lblNewEnd.DisableRightButtonSwap = False
        Me.lblNewEnd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNewEnd.Name = "lblNewEnd"
        Me.lblNewEnd.SecondaryText = Nothing
        Me.lblNewEnd.TabIndex = 2
        Me.lblNewEnd.Text = "To"
        '
        'dtpNewStart
        '
        Me.dtpNewStart.CustomFormat = "dd/MMM/yyyy"
        Me.dtpNewStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpNewStart.Enabled = False
        Me.dtpNewStart.FocusBackColor = System.Drawing.Color.White
        Me.dtpNewStart.FocusForeColor = System.Drawing.Color.Black
        Me.dtpNewStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNewStart.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.dtpNewStart.Name = "dtpNewStart"
        Me.dtpNewStart.TabStop = False
        Me.dtpNewStart.TabIndex = 3
        '
        'dtpNewEnd
        '
        Me.dtpNewEnd.CustomFormat = "dd/MMM/yyyy"
        Me.dtpNewEnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpNewEnd.FocusBackColor = System.Drawing.Color.White
        Me.dtpNewEnd.FocusForeColor = System.Drawing.Color.Black
        Me.dtpNewEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNewEnd.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.dtpNewEnd.Name = "dtpNewEnd"
        Me.dtpNewEnd.TabIndex = 4
        '
        'lblBalances
        '
        Me.lblBalances.AutoSize = True
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.lblBalances, 2)
        Me.lblBalances.DisableRightButtonSwap = False
        Me.lblBalances.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblBalances.Name = "lblBalances"
        Me.lblBalances.SecondaryText = Nothing
        Me.lblBalances.TabIndex = 5
        Me.lblBalances.Text = "Closing balances carried to the new year"
        '
        'dgvBalances
        '
        Me.dgvBalances.AllowUserToAddRows = False
        Me.dgvBalances.AllowUserToDeleteRows = False
        Me.dgvBalances.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvBalances.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.dgvBalances, 2)
        Me.dgvBalances.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBalances.Name = "dgvBalances"
        Me.dgvBalances.ReadOnly = True
        Me.dgvBalances.RowHeadersVisible = False
        Me.dgvBalances.TabIndex = 6
        '
        'lblStock
        '
        Me.lblStock.AutoSize = True
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.lblStock, 2)
        Me.lblStock.DisableRightButtonSwap = False
        Me.lblStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStock.Name = "lblStock"
        Me.lblStock.SecondaryText = Nothing
        Me.lblStock.TabIndex = 7
        Me.lblStock.Text = "Closing stock value"
        Me.lblStock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(300, 52)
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
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Close &Year [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmEndOfYear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 480)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmEndOfYear"
        Me.Text = "End Of Year"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        CType(Me.dgvBalances, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblCurrentYear As DCSCustomControls.LabelDCS
    Friend WithEvents lblNewStart As DCSCustomControls.LabelDCS
    Friend WithEvents lblNewEnd As DCSCustomControls.LabelDCS
    Friend WithEvents dtpNewStart As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpNewEnd As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents lblBalances As DCSCustomControls.LabelDCS
    Friend WithEvents dgvBalances As System.Windows.Forms.DataGridView
    Friend WithEvents lblStock As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
