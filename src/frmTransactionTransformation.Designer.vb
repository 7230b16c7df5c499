<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransactionTransformation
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
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tpgExport = New System.Windows.Forms.TabPage()
        Me.btnSelectExportFolder = New System.Windows.Forms.Button()
        Me.lblExportPath = New DCSCustomControls.LabelDCS()
        Me.txtExportPath = New DCSCustomControls.TextBoxDCS()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.dgvTransactions = New System.Windows.Forms.DataGridView()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.btnSyncAll = New System.Windows.Forms.Button()
        Me.tabImport = New System.Windows.Forms.TabPage()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnImportAllTransactions = New System.Windows.Forms.Button()
        Me.txtJSONFileName = New DCSCustomControls.TextBoxDCS()
        Me.tpgLog = New System.Windows.Forms.TabPage()
        Me.txtLog = New DCSCustomControls.TextBoxDCS()
        Me.cboVchtype = New DCSCustomControls.ComboBoxDCS()
        Me.tabMain.SuspendLayout()
        Me.tpgExport.SuspendLayout()
        CType(Me.dgvTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabImport.SuspendLayout()
        Me.tpgLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tpgExport)
        Me.tabMain.Controls.Add(Me.tabImport)
        Me.tabMain.Controls.Add(Me.tpgLog)
        Me.tabMain.Location = New System.Drawing.Point(3, 3)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(797, 450)
        Me.tabMain.TabIndex = 13
        '
        'tpgExport
        '
        Me.tpgExport.Controls.Add(Me.cboVchtype)
        Me.tpgExport.Controls.Add(Me.btnSelectExportFolder)
        Me.tpgExport.Controls.Add(Me.lblExportPath)
        Me.tpgExport.Controls.Add(Me.txtExportPath)
        Me.tpgExport.Controls.Add(Me.chkSelectAll)
        Me.tpgExport.Controls.Add(Me.btnRefresh)
        Me.tpgExport.Controls.Add(Me.dgvTransactions)
        Me.tpgExport.Controls.Add(Me.dtpTo)
        Me.tpgExport.Controls.Add(Me.dtpFrom)
        Me.tpgExport.Controls.Add(Me.btnSyncAll)
        Me.tpgExport.Location = New System.Drawing.Point(4, 22)
        Me.tpgExport.Name = "tpgExport"
        Me.tpgExport.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgExport.Size = New System.Drawing.Size(789, 424)
        Me.tpgExport.TabIndex = 0
        Me.tpgExport.Text = "Export"
        Me.tpgExport.UseVisualStyleBackColor = True
        '
        'btnSelectExportFolder
        '
        Me.btnSelectExportFolder.Location = New System.Drawing.Point(570, 370)
        Me.btnSelectExportFolder.Name = "btnSelectExportFolder"
        Me.btnSelectExportFolder.Size = New System.Drawing.Size(29, 38)
        Me.btnSelectExportFolder.TabIndex = 18
        Me.btnSelectExportFolder.Text = ":::"
        Me.btnSelectExportFolder.UseVisualStyleBackColor = True
        '
        'lblExportPath
        '
        Me.lblExportPath.AutoSize = True
        Me.lblExportPath.DisableRightButtonSwap = False
        Me.lblExportPath.Location = New System.Drawing.Point(3, 364)
        Me.lblExportPath.Name = "lblExportPath"
        Me.lblExportPath.SecondaryText = Nothing
        Me.lblExportPath.Size = New System.Drawing.Size(65, 13)
        Me.lblExportPath.TabIndex = 17
        Me.lblExportPath.Text = "Export Path:"
        '
        'txtExportPath
        '
        Me.txtExportPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtExportPath.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NormalText
        Me.txtExportPath.DecimalPlaces = 0
        Me.txtExportPath.FocusBackColor = System.Drawing.Color.White
        Me.txtExportPath.FocusForeColor = System.Drawing.Color.Black
        Me.txtExportPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtExportPath.ForeColor = System.Drawing.Color.Silver
        Me.txtExportPath.InlineText = Nothing
        Me.txtExportPath.IsNegativeAllowed = False
        Me.txtExportPath.Location = New System.Drawing.Point(6, 380)
        Me.txtExportPath.MaxLines = 0R
        Me.txtExportPath.MaxValue = 0R
        Me.txtExportPath.MinValue = 0R
        Me.txtExportPath.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExportPath.Name = "txtExportPath"
        Me.txtExportPath.ShowSearchButton = False
        Me.txtExportPath.Size = New System.Drawing.Size(558, 20)
        Me.txtExportPath.SuppressNavigation = False
        Me.txtExportPath.TabIndex = 16
        Me.txtExportPath.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnFormat
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(6, 30)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(123, 17)
        Me.chkSelectAll.TabIndex = 15
        Me.chkSelectAll.Text = "Select / Deselect All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(693, 5)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(93, 42)
        Me.btnRefresh.TabIndex = 14
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'dgvTransactions
        '
        Me.dgvTransactions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTransactions.Location = New System.Drawing.Point(5, 53)
        Me.dgvTransactions.Name = "dgvTransactions"
        Me.dgvTransactions.Size = New System.Drawing.Size(781, 301)
        Me.dgvTransactions.TabIndex = 13
        '
        'dtpTo
        '
        Me.dtpTo.Location = New System.Drawing.Point(356, 25)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(132, 20)
        Me.dtpTo.TabIndex = 12
        '
        'dtpFrom
        '
        Me.dtpFrom.Location = New System.Drawing.Point(218, 25)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(132, 20)
        Me.dtpFrom.TabIndex = 11
        '
        'btnSyncAll
        '
        Me.btnSyncAll.Location = New System.Drawing.Point(653, 360)
        Me.btnSyncAll.Name = "btnSyncAll"
        Me.btnSyncAll.Size = New System.Drawing.Size(133, 58)
        Me.btnSyncAll.TabIndex = 10
        Me.btnSyncAll.Text = "Export All Transactions"
        Me.btnSyncAll.UseVisualStyleBackColor = True
        '
        'tabImport
        '
        Me.tabImport.Controls.Add(Me.btnSearch)
        Me.tabImport.Controls.Add(Me.btnImportAllTransactions)
        Me.tabImport.Controls.Add(Me.txtJSONFileName)
        Me.tabImport.Location = New System.Drawing.Point(4, 22)
        Me.tabImport.Name = "tabImport"
        Me.tabImport.Padding = New System.Windows.Forms.Padding(3)
        Me.tabImport.Size = New System.Drawing.Size(789, 424)
        Me.tabImport.TabIndex = 1
        Me.tabImport.Text = "Import"
        Me.tabImport.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(410, 15)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(66, 58)
        Me.btnSearch.TabIndex = 15
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnImportAllTransactions
        '
        Me.btnImportAllTransactions.Location = New System.Drawing.Point(502, 15)
        Me.btnImportAllTransactions.Name = "btnImportAllTransactions"
        Me.btnImportAllTransactions.Size = New System.Drawing.Size(133, 58)
        Me.btnImportAllTransactions.TabIndex = 14
        Me.btnImportAllTransactions.Text = "Import All Transactions"
        Me.btnImportAllTransactions.UseVisualStyleBackColor = True
        '
        'txtJSONFileName
        '
        Me.txtJSONFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtJSONFileName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NormalText
        Me.txtJSONFileName.DecimalPlaces = 0
        Me.txtJSONFileName.FocusBackColor = System.Drawing.Color.White
        Me.txtJSONFileName.FocusForeColor = System.Drawing.Color.Black
        Me.txtJSONFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtJSONFileName.ForeColor = System.Drawing.Color.Silver
        Me.txtJSONFileName.InlineText = Nothing
        Me.txtJSONFileName.IsNegativeAllowed = False
        Me.txtJSONFileName.Location = New System.Drawing.Point(15, 35)
        Me.txtJSONFileName.MaxLines = 0R
        Me.txtJSONFileName.MaxValue = 0R
        Me.txtJSONFileName.MinValue = 0R
        Me.txtJSONFileName.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJSONFileName.Name = "txtJSONFileName"
        Me.txtJSONFileName.ShowSearchButton = False
        Me.txtJSONFileName.Size = New System.Drawing.Size(373, 20)
        Me.txtJSONFileName.SuppressNavigation = False
        Me.txtJSONFileName.TabIndex = 13
        Me.txtJSONFileName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnFormat
        '
        'tpgLog
        '
        Me.tpgLog.Controls.Add(Me.txtLog)
        Me.tpgLog.Location = New System.Drawing.Point(4, 22)
        Me.tpgLog.Name = "tpgLog"
        Me.tpgLog.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgLog.Size = New System.Drawing.Size(789, 424)
        Me.tpgLog.TabIndex = 2
        Me.tpgLog.Text = "Log"
        Me.tpgLog.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.BackColor = System.Drawing.SystemColors.Window
        Me.txtLog.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NormalText
        Me.txtLog.DecimalPlaces = 0
        Me.txtLog.FocusBackColor = System.Drawing.Color.White
        Me.txtLog.FocusForeColor = System.Drawing.Color.Black
        Me.txtLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtLog.ForeColor = System.Drawing.Color.Silver
        Me.txtLog.InlineText = Nothing
        Me.txtLog.IsNegativeAllowed = False
        Me.txtLog.Location = New System.Drawing.Point(6, 6)
        Me.txtLog.MaxLines = 0R
        Me.txtLog.MaxValue = 0R
        Me.txtLog.MinValue = 0R
        Me.txtLog.Multiline = True
        Me.txtLog.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ShowSearchButton = False
        Me.txtLog.Size = New System.Drawing.Size(777, 412)
        Me.txtLog.SuppressNavigation = False
        Me.txtLog.TabIndex = 0
        Me.txtLog.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.UnFormat
        '
        'cboVchtype
        '
        Me.cboVchtype.FocusBackColor = System.Drawing.Color.White
        Me.cboVchtype.FocusForeColor = System.Drawing.Color.Black
        Me.cboVchtype.FormattingEnabled = True
        Me.cboVchtype.Location = New System.Drawing.Point(509, 19)
        Me.cboVchtype.Name = "cboVchtype"
        Me.cboVchtype.Size = New System.Drawing.Size(174, 21)
        Me.cboVchtype.StrictItemSelect = False
        Me.cboVchtype.SuppressNavigation = False
        Me.cboVchtype.TabIndex = 19
        '
        'frmTransactionTransformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 453)
        Me.Controls.Add(Me.tabMain)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransactionTransformation"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmTransactionTransformation"
        Me.tabMain.ResumeLayout(False)
        Me.tpgExport.ResumeLayout(False)
        Me.tpgExport.PerformLayout()
        CType(Me.dgvTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabImport.ResumeLayout(False)
        Me.tabImport.PerformLayout()
        Me.tpgLog.ResumeLayout(False)
        Me.tpgLog.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As TabControl
    Friend WithEvents tpgExport As TabPage
    Friend WithEvents lblExportPath As DCSCustomControls.LabelDCS
    Friend WithEvents txtExportPath As DCSCustomControls.TextBoxDCS
    Friend WithEvents chkSelectAll As CheckBox
    Friend WithEvents btnRefresh As Button
    Friend WithEvents dgvTransactions As DataGridView
    Friend WithEvents dtpTo As DateTimePicker
    Friend WithEvents dtpFrom As DateTimePicker
    Friend WithEvents btnSyncAll As Button
    Friend WithEvents tabImport As TabPage
    Friend WithEvents btnSearch As Button
    Friend WithEvents btnImportAllTransactions As Button
    Friend WithEvents txtJSONFileName As DCSCustomControls.TextBoxDCS
    Friend WithEvents tpgLog As TabPage
    Friend WithEvents txtLog As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnSelectExportFolder As Button
    Friend WithEvents cboVchtype As DCSCustomControls.ComboBoxDCS
End Class
