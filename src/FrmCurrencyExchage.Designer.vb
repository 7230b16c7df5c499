<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCurrencyExchage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dgvExchange = New System.Windows.Forms.DataGridView()
        Me.Currency = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Conversion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExchangeRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.DtpDate = New DCSCustomControls.DateTimePickerDCS()
        Me.lblDate = New DCSCustomControls.LabelDCS()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.CmdClose = New System.Windows.Forms.Button()
        CType(Me.dgvExchange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvExchange
        '
        Me.dgvExchange.AllowUserToAddRows = False
        Me.dgvExchange.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExchange.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Currency, Me.Conversion, Me.ExchangeRate})
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.dgvExchange, 3)
        Me.dgvExchange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExchange.Location = New System.Drawing.Point(3, 101)
        Me.dgvExchange.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvExchange.Name = "dgvExchange"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.dgvExchange, 7)
        Me.dgvExchange.Size = New System.Drawing.Size(447, 381)
        Me.dgvExchange.TabIndex = 63
        '
        'Currency
        '
        Me.Currency.HeaderText = "Currency"
        Me.Currency.Name = "Currency"
        Me.Currency.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Currency.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Conversion
        '
        Me.Conversion.HeaderText = "Conversion"
        Me.Conversion.MaxInputLength = 50
        Me.Conversion.Name = "Conversion"
        '
        'ExchangeRate
        '
        Me.ExchangeRate.HeaderText = "Exchange Rate"
        Me.ExchangeRate.MaxInputLength = 50
        Me.ExchangeRate.Name = "ExchangeRate"
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 3
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.87859!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.55408!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.78808!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.DtpDate, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblDate, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.BtnSearch, 2, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnSave, 0, 10)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.dgvExchange, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.CmdClose, 1, 10)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 11
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.069767!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.209302!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.93023!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(453, 599)
        Me.TableLayoutPanelDCS1.TabIndex = 2
        '
        'DtpDate
        '
        Me.DtpDate.CustomFormat = "dd-MMM-yyyy"
        Me.DtpDate.FocusBackColor = System.Drawing.Color.White
        Me.DtpDate.FocusForeColor = System.Drawing.Color.Black
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Location = New System.Drawing.Point(3, 58)
        Me.DtpDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DtpDate.Name = "DtpDate"
        Me.DtpDate.Size = New System.Drawing.Size(151, 25)
        Me.DtpDate.TabIndex = 0
        Me.DtpDate.Value = New Date(2017, 3, 2, 0, 0, 0, 0)
        Me.DtpDate.ValueFormatted = New Date(2017, 3, 2, 0, 0, 0, 0)
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDate.Location = New System.Drawing.Point(3, 37)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(151, 17)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "Date :"
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSearch.Image = My.Resources.Resources.search21
        Me.BtnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSearch.Location = New System.Drawing.Point(311, 4)
        Me.BtnSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(139, 46)
        Me.BtnSearch.TabIndex = 59
        Me.BtnSearch.Text = "Search"
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 544)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(151, 51)
        Me.btnSave.TabIndex = 61
        Me.btnSave.Text = "Save [F5]"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'CmdClose
        '
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdClose.Image = My.Resources.Resources.close21
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(160, 544)
        Me.CmdClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(145, 51)
        Me.CmdClose.TabIndex = 62
        Me.CmdClose.Text = "Close"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'FrmCurrencyExchage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(453, 599)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmCurrencyExchage"
        Me.Text = "Currency Exchange"
        CType(Me.dgvExchange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvExchange As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents DtpDate As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents Currency As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Conversion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExchangeRate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
