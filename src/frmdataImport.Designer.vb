<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdataImport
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
        Me.btnMigrate = New System.Windows.Forms.Button()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.cboMigrationTYpe = New DCSCustomControls.ComboBoxDCS()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvExcel = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvMigrationTable = New System.Windows.Forms.DataGridView()
        Me.btnExceltemplate = New System.Windows.Forms.Button()
        Me.PB = New System.Windows.Forms.ProgressBar()
        Me.lblProcess = New DCSCustomControls.LabelDCS()
        Me.btnImportToTempTable = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnImortData = New System.Windows.Forms.Button()
        Me.grpConnectionSettings = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtClientID = New DCSCustomControls.TextBoxDCS()
        Me.lblConnectionStatus = New System.Windows.Forms.Label()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbCompany = New DCSCustomControls.ComboBoxDCS()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbServer = New DCSCustomControls.ComboBoxDCS()
        Me.OP = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvMigrationTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpConnectionSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 4
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.58515!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.41485!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 314.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 194.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnMigrate, 0, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cboMigrationTYpe, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TabControl1, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnExceltemplate, 0, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.PB, 0, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblProcess, 0, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnImportToTempTable, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.Button1, 2, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnImortData, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.grpConnectionSettings, 0, 2)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 9
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.693141!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.317689!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.41877!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.303249!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.205776!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.761733!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.595668!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.6787!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.844766!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(909, 554)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'btnMigrate
        '
        Me.btnMigrate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMigrate.Location = New System.Drawing.Point(3, 507)
        Me.btnMigrate.Name = "btnMigrate"
        Me.btnMigrate.Size = New System.Drawing.Size(212, 44)
        Me.btnMigrate.TabIndex = 4
        Me.btnMigrate.Text = "Migrate"
        Me.btnMigrate.UseVisualStyleBackColor = True
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(3, 9)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(212, 17)
        Me.LabelDCS1.TabIndex = 0
        Me.LabelDCS1.Text = "Migration type"
        '
        'cboMigrationTYpe
        '
        Me.cboMigrationTYpe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboMigrationTYpe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMigrationTYpe.FocusBackColor = System.Drawing.Color.White
        Me.cboMigrationTYpe.FocusForeColor = System.Drawing.Color.Black
        Me.cboMigrationTYpe.FormattingEnabled = True
        Me.cboMigrationTYpe.Items.AddRange(New Object() {"Excel Migration", "STD 5.4 Migration"})
        Me.cboMigrationTYpe.Location = New System.Drawing.Point(3, 30)
        Me.cboMigrationTYpe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboMigrationTYpe.Name = "cboMigrationTYpe"
        Me.cboMigrationTYpe.Size = New System.Drawing.Size(212, 25)
        Me.cboMigrationTYpe.StrictItemSelect = False
        Me.cboMigrationTYpe.SuppressNavigation = False
        Me.cboMigrationTYpe.TabIndex = 1
        '
        'TabControl1
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TabControl1, 3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(221, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.TabControl1, 8)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(685, 486)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvExcel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(677, 456)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Temporary data"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvExcel
        '
        Me.dgvExcel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExcel.Location = New System.Drawing.Point(3, 3)
        Me.dgvExcel.Name = "dgvExcel"
        Me.dgvExcel.Size = New System.Drawing.Size(671, 450)
        Me.dgvExcel.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvMigrationTable)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(676, 456)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Data Loaded in Migration table"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvMigrationTable
        '
        Me.dgvMigrationTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMigrationTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMigrationTable.Location = New System.Drawing.Point(3, 3)
        Me.dgvMigrationTable.Name = "dgvMigrationTable"
        Me.dgvMigrationTable.Size = New System.Drawing.Size(670, 450)
        Me.dgvMigrationTable.TabIndex = 1
        '
        'btnExceltemplate
        '
        Me.btnExceltemplate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExceltemplate.Image = My.Resources.Resources.excel
        Me.btnExceltemplate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExceltemplate.Location = New System.Drawing.Point(3, 396)
        Me.btnExceltemplate.Name = "btnExceltemplate"
        Me.btnExceltemplate.Size = New System.Drawing.Size(212, 37)
        Me.btnExceltemplate.TabIndex = 3
        Me.btnExceltemplate.Text = "Excel Template"
        Me.btnExceltemplate.UseVisualStyleBackColor = True
        '
        'PB
        '
        Me.PB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PB.Location = New System.Drawing.Point(3, 470)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(212, 31)
        Me.PB.TabIndex = 7
        '
        'lblProcess
        '
        Me.lblProcess.AutoSize = True
        Me.lblProcess.DisableRightButtonSwap = False
        Me.lblProcess.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcess.Location = New System.Drawing.Point(3, 436)
        Me.lblProcess.Name = "lblProcess"
        Me.lblProcess.SecondaryText = Nothing
        Me.lblProcess.Size = New System.Drawing.Size(16, 17)
        Me.lblProcess.TabIndex = 8
        Me.lblProcess.Text = "{}"
        '
        'btnImportToTempTable
        '
        Me.btnImportToTempTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImportToTempTable.Image = My.Resources.Resources.import
        Me.btnImportToTempTable.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportToTempTable.Location = New System.Drawing.Point(3, 345)
        Me.btnImportToTempTable.Name = "btnImportToTempTable"
        Me.btnImportToTempTable.Size = New System.Drawing.Size(212, 45)
        Me.btnImportToTempTable.TabIndex = 9
        Me.btnImportToTempTable.Text = "Import Data to temporary Table"
        Me.btnImportToTempTable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportToTempTable.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(403, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 20)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "fix"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnImortData
        '
        Me.btnImortData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImortData.Image = My.Resources.Resources.import
        Me.btnImortData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImortData.Location = New System.Drawing.Point(3, 299)
        Me.btnImortData.Name = "btnImortData"
        Me.btnImortData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnImortData.Size = New System.Drawing.Size(212, 40)
        Me.btnImortData.TabIndex = 6
        Me.btnImortData.Text = "Import Data"
        Me.btnImortData.UseVisualStyleBackColor = True
        '
        'grpConnectionSettings
        '
        Me.grpConnectionSettings.Controls.Add(Me.Label3)
        Me.grpConnectionSettings.Controls.Add(Me.txtClientID)
        Me.grpConnectionSettings.Controls.Add(Me.lblConnectionStatus)
        Me.grpConnectionSettings.Controls.Add(Me.btnConnect)
        Me.grpConnectionSettings.Controls.Add(Me.Label2)
        Me.grpConnectionSettings.Controls.Add(Me.cmbCompany)
        Me.grpConnectionSettings.Controls.Add(Me.Label1)
        Me.grpConnectionSettings.Controls.Add(Me.cmbServer)
        Me.grpConnectionSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpConnectionSettings.Location = New System.Drawing.Point(3, 64)
        Me.grpConnectionSettings.Name = "grpConnectionSettings"
        Me.grpConnectionSettings.Size = New System.Drawing.Size(212, 229)
        Me.grpConnectionSettings.TabIndex = 11
        Me.grpConnectionSettings.TabStop = False
        Me.grpConnectionSettings.Text = "Connection"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Client ID:"
        '
        'txtClientID
        '
        Me.txtClientID.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Varchar
        Me.txtClientID.DecimalPlaces = 0
        Me.txtClientID.FocusBackColor = System.Drawing.Color.White
        Me.txtClientID.FocusForeColor = System.Drawing.Color.Black
        Me.txtClientID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtClientID.ForeColor = System.Drawing.Color.Silver
        Me.txtClientID.InlineText = Nothing
        Me.txtClientID.IsNegativeAllowed = False
        Me.txtClientID.Location = New System.Drawing.Point(0, 86)
        Me.txtClientID.MaxLines = 0R
        Me.txtClientID.MaxValue = 0R
        Me.txtClientID.MinValue = 0R
        Me.txtClientID.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientID.Name = "txtClientID"
        Me.txtClientID.ShowSearchButton = False
        Me.txtClientID.Size = New System.Drawing.Size(225, 20)
        Me.txtClientID.SuppressNavigation = False
        Me.txtClientID.TabIndex = 9
        Me.txtClientID.Text = "DEFAULT"
        Me.txtClientID.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Upper
        '
        'lblConnectionStatus
        '
        Me.lblConnectionStatus.BackColor = System.Drawing.Color.Red
        Me.lblConnectionStatus.Font = New System.Drawing.Font("Segoe UI", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectionStatus.ForeColor = System.Drawing.Color.White
        Me.lblConnectionStatus.Location = New System.Drawing.Point(0, 198)
        Me.lblConnectionStatus.Name = "lblConnectionStatus"
        Me.lblConnectionStatus.Size = New System.Drawing.Size(228, 28)
        Me.lblConnectionStatus.TabIndex = 8
        Me.lblConnectionStatus.Text = "Not Connected"
        '
        'btnConnect
        '
        Me.btnConnect.Image = My.Resources.Resources.DB_Connect
        Me.btnConnect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConnect.Location = New System.Drawing.Point(102, 112)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(121, 39)
        Me.btnConnect.TabIndex = 7
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Company:"
        '
        'cmbCompany
        '
        Me.cmbCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompany.FocusBackColor = System.Drawing.Color.White
        Me.cmbCompany.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCompany.FormattingEnabled = True
        Me.cmbCompany.Items.AddRange(New Object() {"Excel Migration", "STD 5.4 Migration"})
        Me.cmbCompany.Location = New System.Drawing.Point(0, 159)
        Me.cmbCompany.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbCompany.Name = "cmbCompany"
        Me.cmbCompany.Size = New System.Drawing.Size(225, 25)
        Me.cmbCompany.StrictItemSelect = False
        Me.cmbCompany.SuppressNavigation = False
        Me.cmbCompany.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Server:"
        '
        'cmbServer
        '
        Me.cmbServer.FocusBackColor = System.Drawing.Color.White
        Me.cmbServer.FocusForeColor = System.Drawing.Color.Black
        Me.cmbServer.FormattingEnabled = True
        Me.cmbServer.Location = New System.Drawing.Point(0, 38)
        Me.cmbServer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbServer.Name = "cmbServer"
        Me.cmbServer.Size = New System.Drawing.Size(225, 25)
        Me.cmbServer.StrictItemSelect = False
        Me.cmbServer.SuppressNavigation = False
        Me.cmbServer.TabIndex = 2
        '
        'OP
        '
        '
        'frmdataImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(909, 554)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmdataImport"
        Me.Text = "Data Import"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvExcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvMigrationTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpConnectionSettings.ResumeLayout(False)
        Me.grpConnectionSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents cboMigrationTYpe As DCSCustomControls.ComboBoxDCS
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvExcel As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnExceltemplate As System.Windows.Forms.Button
    Friend WithEvents btnMigrate As System.Windows.Forms.Button
    Friend WithEvents btnImortData As System.Windows.Forms.Button
    Friend WithEvents OP As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PB As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProcess As DCSCustomControls.LabelDCS
    Friend WithEvents btnImportToTempTable As System.Windows.Forms.Button
    Friend WithEvents dgvMigrationTable As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents grpConnectionSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbCompany As DCSCustomControls.ComboBoxDCS
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbServer As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblConnectionStatus As System.Windows.Forms.Label
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents txtClientID As DCSCustomControls.TextBoxDCS
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
