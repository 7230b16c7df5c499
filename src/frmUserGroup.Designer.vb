<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserGroup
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
        Me.lblGroupName = New DCSCustomControls.LabelDCS()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtGroupName = New DCSCustomControls.TextBoxDCS()
        Me.dgvRights = New System.Windows.Forms.DataGridView()
        Me.WindowKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWindow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BlnDisplay = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BlnNew = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BlnUpdate = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BlnDelete = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BlnCancel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BlnPrint = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BlnDateChange = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanelCust1.SuspendLayout()
        CType(Me.dgvRights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelCust1
        '
        Me.TableLayoutPanelCust1.ColumnCount = 2
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCust1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanelCust1.Controls.Add(Me.lblGroupName, 0, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.btnSearch, 1, 0)
        Me.TableLayoutPanelCust1.Controls.Add(Me.txtGroupName, 0, 1)
        Me.TableLayoutPanelCust1.Controls.Add(Me.dgvRights, 0, 2)
        Me.TableLayoutPanelCust1.Controls.Add(Me.TableLayoutPanel1, 0, 3)
        Me.TableLayoutPanelCust1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCust1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCust1.Name = "TableLayoutPanelCust1"
        Me.TableLayoutPanelCust1.RowCount = 4
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCust1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanelCust1.Size = New System.Drawing.Size(640, 520)
        Me.TableLayoutPanelCust1.TabIndex = 0
        '
        'lblGroupName
        '
        Me.lblGroupName.AutoSize = True
        Me.lblGroupName.DisableRightButtonSwap = False
        Me.lblGroupName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGroupName.Location = New System.Drawing.Point(3, 14)
        Me.lblGroupName.Name = "lblGroupName"
        Me.lblGroupName.SecondaryText = Nothing
        Me.lblGroupName.Size = New System.Drawing.Size(591, 17)
        Me.lblGroupName.TabIndex = 0
        Me.lblGroupName.Text = "Group Name"
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.Location = New System.Drawing.Point(600, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(37, 25)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtGroupName
        '
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.txtGroupName, 2)
        Me.txtGroupName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtGroupName.DecimalPlaces = 0
        Me.txtGroupName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGroupName.FocusBackColor = System.Drawing.Color.White
        Me.txtGroupName.FocusForeColor = System.Drawing.Color.Black
        Me.txtGroupName.InlineText = "Enter Group Name"
        Me.txtGroupName.IsNegativeAllowed = False
        Me.txtGroupName.Location = New System.Drawing.Point(3, 38)
        Me.txtGroupName.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.txtGroupName.MaxLength = 100
        Me.txtGroupName.MaxLines = 0R
        Me.txtGroupName.MaxValue = 0R
        Me.txtGroupName.MinValue = 0R
        Me.txtGroupName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.ShowSearchButton = False
        Me.txtGroupName.Size = New System.Drawing.Size(634, 25)
        Me.txtGroupName.SuppressNavigation = False
        Me.txtGroupName.TabIndex = 1
        Me.txtGroupName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AlphaNumericOnly
        '
        'dgvRights
        '
        Me.dgvRights.AllowUserToAddRows = False
        Me.dgvRights.AllowUserToDeleteRows = False
        Me.dgvRights.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRights.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRights.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WindowKey, Me.colWindow, Me.BlnDisplay, Me.BlnNew, Me.BlnUpdate, Me.BlnDelete, Me.BlnCancel, Me.BlnPrint, Me.BlnDateChange})
        Me.TableLayoutPanelCust1.SetColumnSpan(Me.dgvRights, 2)
        Me.dgvRights.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRights.Location = New System.Drawing.Point(3, 73)
        Me.dgvRights.Name = "dgvRights"
        Me.dgvRights.RowHeadersVisible = False
        Me.dgvRights.Size = New System.Drawing.Size(634, 382)
        Me.dgvRights.TabIndex = 2
        '
        'WindowKey
        '
        Me.WindowKey.HeaderText = "Key"
        Me.WindowKey.Name = "WindowKey"
        Me.WindowKey.Visible = False
        '
        'colWindow
        '
        Me.colWindow.FillWeight = 300.0!
        Me.colWindow.HeaderText = "Window"
        Me.colWindow.Name = "Window"
        Me.colWindow.ReadOnly = True
        '
        'BlnDisplay
        '
        Me.BlnDisplay.HeaderText = "Display"
        Me.BlnDisplay.Name = "BlnDisplay"
        '
        'BlnNew
        '
        Me.BlnNew.HeaderText = "New"
        Me.BlnNew.Name = "BlnNew"
        '
        'BlnUpdate
        '
        Me.BlnUpdate.HeaderText = "Edit"
        Me.BlnUpdate.Name = "BlnUpdate"
        '
        'BlnDelete
        '
        Me.BlnDelete.HeaderText = "Delete"
        Me.BlnDelete.Name = "BlnDelete"
        '
        'BlnCancel
        '
        Me.BlnCancel.HeaderText = "Cancel"
        Me.BlnCancel.Name = "BlnCancel"
        '
        'BlnPrint
        '
        Me.BlnPrint.HeaderText = "Print"
        Me.BlnPrint.Name = "BlnPrint"
        '
        'BlnDateChange
        '
        Me.BlnDateChange.HeaderText = "Date Change"
        Me.BlnDateChange.Name = "BlnDateChange"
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(355, 463)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(282, 52)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 5)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(135, 42)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Save [F5]"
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
        Me.btnClose.Location = New System.Drawing.Point(144, 5)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(135, 42)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmUserGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 520)
        Me.Controls.Add(Me.TableLayoutPanelCust1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmUserGroup"
        Me.Text = "User Group"
        Me.TableLayoutPanelCust1.ResumeLayout(False)
        Me.TableLayoutPanelCust1.PerformLayout()
        CType(Me.dgvRights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelCust1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblGroupName As DCSCustomControls.LabelDCS
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtGroupName As DCSCustomControls.TextBoxDCS
    Friend WithEvents dgvRights As System.Windows.Forms.DataGridView
    Friend WithEvents WindowKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWindow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BlnDisplay As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BlnNew As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BlnUpdate As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BlnDelete As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BlnCancel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BlnPrint As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BlnDateChange As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
