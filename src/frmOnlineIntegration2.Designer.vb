<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnlineIntegration2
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
        Me.tlpMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblUri = New DCSCustomControls.LabelDCS()
        Me.txtUri = New DCSCustomControls.TextBoxDCS()
        Me.lblPriceList = New DCSCustomControls.LabelDCS()
        Me.cmbPriceList = New DCSCustomControls.ComboBoxDCS()
        Me.lblCategory = New DCSCustomControls.LabelDCS()
        Me.cmbCategory = New DCSCustomControls.ComboBoxDCS()
        Me.dgvItems = New System.Windows.Forms.DataGridView()
        Me.lblStatus = New DCSCustomControls.LabelDCS()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tlpMain.SuspendLayout()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 4
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.Controls.Add(Me.lblUri, 0, 0)
        Me.tlpMain.Controls.Add(Me.txtUri, 1, 0)
        Me.tlpMain.Controls.Add(Me.lblPriceList, 0, 1)
        Me.tlpMain.Controls.Add(Me.cmbPriceList, 1, 1)
        Me.tlpMain.Controls.Add(Me.lblCategory, 2, 1)
        Me.tlpMain.Controls.Add(Me.cmbCategory, 3, 1)
        Me.tlpMain.Controls.Add(Me.dgvItems, 0, 2)
        Me.tlpMain.Controls.Add(Me.lblStatus, 0, 3)
        Me.tlpMain.Controls.Add(Me.btnUpload, 2, 3)
        Me.tlpMain.Controls.Add(Me.btnClose, 3, 3)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 4
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tlpMain.Size = New System.Drawing.Size(884, 561)
        Me.tlpMain.TabIndex = 0
        '
        'lblUri
        '
        Me.lblUri.AutoSize = True
        Me.lblUri.DisableRightButtonSwap = False
        Me.lblUri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUri.Name = "lblUri"
        Me.lblUri.SecondaryText = Nothing
        Me.lblUri.TabIndex = 0
        Me.lblUri.Text = "E-store Address"
        Me.lblUri.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUri
        '
        Me.tlpMain.SetColumnSpan(Me.txtUri, 3)
        Me.txtUri.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtUri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUri.InlineText = "http://..."
        Me.txtUri.Name = "txtUri"
        Me.txtUri.ShowSearchButton = False
        Me.txtUri.TabIndex = 1
        Me.txtUri.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        '
        'lblPriceList
        '
        Me.lblPriceList.AutoSize = True
        Me.lblPriceList.DisableRightButtonSwap = False
        Me.lblPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPriceList.Name = "lblPriceList"
        Me.lblPriceList.SecondaryText = Nothing
        Me.lblPriceList.TabIndex = 2
        Me.lblPriceList.Text = "E-store Rate"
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
        Me.cmbPriceList.TabIndex = 3
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.DisableRightButtonSwap = False
        Me.lblCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.SecondaryText = Nothing
        Me.lblCategory.TabIndex = 4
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
        Me.cmbCategory.TabIndex = 5
        '
        'dgvItems
        '
        Me.dgvItems.AllowUserToAddRows = False
        Me.dgvItems.AllowUserToDeleteRows = False
        Me.dgvItems.AllowUserToResizeRows = False
        Me.dgvItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlpMain.SetColumnSpan(Me.dgvItems, 4)
        Me.dgvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.ReadOnly = True
        Me.dgvItems.RowHeadersVisible = False
        Me.dgvItems.TabIndex = 6
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.DisableRightButtonSwap = False
        Me.tlpMain.SetColumnSpan(Me.lblStatus, 2)
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.SecondaryText = Nothing
        Me.lblStatus.TabIndex = 7
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnUpload
        '
        Me.btnUpload.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnUpload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpload.Image = My.Resources.Resources.save211
        Me.btnUpload.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpload.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.TabIndex = 8
        Me.btnUpload.Text = "&Upload to E-store"
        Me.btnUpload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpload.UseVisualStyleBackColor = True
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
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmOnlineIntegration2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(884, 561)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmOnlineIntegration2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-store"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblUri As DCSCustomControls.LabelDCS
    Friend WithEvents txtUri As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblPriceList As DCSCustomControls.LabelDCS
    Friend WithEvents cmbPriceList As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblCategory As DCSCustomControls.LabelDCS
    Friend WithEvents cmbCategory As DCSCustomControls.ComboBoxDCS
    Friend WithEvents dgvItems As System.Windows.Forms.DataGridView
    Friend WithEvents lblStatus As DCSCustomControls.LabelDCS
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
