Partial Class frmReportDesigner
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlProperties = New System.Windows.Forms.Panel()
        Me.lblHeader = New DCSCustomControls.LabelDCS()
        Me.chkHeader = New DCSCustomControls.CheckedListBoxDCS()
        Me.lblItemFields = New DCSCustomControls.LabelDCS()
        Me.chkFields = New DCSCustomControls.CheckedListBoxDCS()
        Me.lblTotalFields = New DCSCustomControls.LabelDCS()
        Me.chkTotalFields = New DCSCustomControls.CheckedListBoxDCS()
        Me.chkFooter = New DCSCustomControls.CheckedListBoxDCS()
        Me.tab = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgvSettings = New System.Windows.Forms.DataGridView()
        Me.lblRuler = New DCSCustomControls.LabelDCS()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlPageHeader = New ReportPanelDCS()
        Me.pnlBody = New ReportPanelDCS()
        Me.pnlPageFooter = New ReportPanelDCS()
        Me.txtPoweredBy = New ReportTextBoxDCS()
        Me.picTemp = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.pnlProperties.SuspendLayout()
        Me.tab.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.pnlPageFooter.SuspendLayout()
        CType(Me.picTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDesigner, Me.mnuPreview, Me.SaveAsToolStripMenuItem, Me.ExportImportToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuDesigner
        '
        Me.mnuDesigner.Name = "mnuDesigner"
        Me.mnuDesigner.Text = "Designer"
        '
        'mnuPreview
        '
        Me.mnuPreview.Name = "mnuPreview"
        Me.mnuPreview.Text = "Save && Preview"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ExportImportToolStripMenuItem
        '
        Me.ExportImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportDesignToolStripMenuItem, Me.ImportDesignToolStripMenuItem})
        Me.ExportImportToolStripMenuItem.Name = "ExportImportToolStripMenuItem"
        Me.ExportImportToolStripMenuItem.Text = "Export / Import"
        '
        'ExportDesignToolStripMenuItem
        '
        Me.ExportDesignToolStripMenuItem.Name = "ExportDesignToolStripMenuItem"
        Me.ExportDesignToolStripMenuItem.Text = "Export Design"
        '
        'ImportDesignToolStripMenuItem
        '
        Me.ImportDesignToolStripMenuItem.Name = "ImportDesignToolStripMenuItem"
        Me.ImportDesignToolStripMenuItem.Text = "Import Design"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'pnlProperties
        '
        Me.pnlProperties.Controls.Add(Me.tab)
        Me.pnlProperties.Controls.Add(Me.chkFooter)
        Me.pnlProperties.Controls.Add(Me.chkTotalFields)
        Me.pnlProperties.Controls.Add(Me.lblTotalFields)
        Me.pnlProperties.Controls.Add(Me.chkFields)
        Me.pnlProperties.Controls.Add(Me.lblItemFields)
        Me.pnlProperties.Controls.Add(Me.chkHeader)
        Me.pnlProperties.Controls.Add(Me.lblHeader)
        Me.pnlProperties.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Size = New System.Drawing.Size(280, 656)
        Me.pnlProperties.TabIndex = 1
        '
        'lblHeader
        '
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(280, 20)
        Me.lblHeader.Text = "Header Fields"
        '
        'chkHeader
        '
        Me.chkHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkHeader.Name = "chkHeader"
        Me.chkHeader.Size = New System.Drawing.Size(280, 130)
        Me.chkHeader.TabIndex = 0
        '
        'lblItemFields
        '
        Me.lblItemFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblItemFields.Name = "lblItemFields"
        Me.lblItemFields.Size = New System.Drawing.Size(280, 20)
        Me.lblItemFields.Text = "Item Fields"
        '
        'chkFields
        '
        Me.chkFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkFields.Name = "chkFields"
        Me.chkFields.Size = New System.Drawing.Size(280, 110)
        Me.chkFields.TabIndex = 1
        '
        'lblTotalFields
        '
        Me.lblTotalFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTotalFields.Name = "lblTotalFields"
        Me.lblTotalFields.Size = New System.Drawing.Size(280, 20)
        Me.lblTotalFields.Text = "Total Fields / Footer Fields"
        '
        'chkTotalFields
        '
        Me.chkTotalFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTotalFields.Name = "chkTotalFields"
        Me.chkTotalFields.Size = New System.Drawing.Size(280, 80)
        Me.chkTotalFields.TabIndex = 2
        '
        'chkFooter
        '
        Me.chkFooter.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkFooter.Name = "chkFooter"
        Me.chkFooter.Size = New System.Drawing.Size(280, 110)
        Me.chkFooter.TabIndex = 3
        '
        'tab
        '
        Me.tab.Controls.Add(Me.TabPage4)
        Me.tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab.Name = "tab"
        Me.tab.SelectedIndex = 0
        Me.tab.TabIndex = 4
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvSettings)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Page Settings"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvSettings
        '
        Me.dgvSettings.AllowUserToAddRows = False
        Me.dgvSettings.AllowUserToDeleteRows = False
        Me.dgvSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSettings.Name = "dgvSettings"
        Me.dgvSettings.RowHeadersVisible = False
        Me.dgvSettings.TabIndex = 0
        '
        'lblRuler
        '
        Me.lblRuler.BackColor = System.Drawing.Color.White
        Me.lblRuler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRuler.Location = New System.Drawing.Point(290, 30)
        Me.lblRuler.Name = "lblRuler"
        Me.lblRuler.Size = New System.Drawing.Size(674, 20)
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.DarkGray
        Me.pnlMain.Controls.Add(Me.pnlPageHeader)
        Me.pnlMain.Controls.Add(Me.pnlBody)
        Me.pnlMain.Controls.Add(Me.pnlPageFooter)
        Me.pnlMain.Location = New System.Drawing.Point(290, 52)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(674, 380)
        Me.pnlMain.TabIndex = 2
        '
        'pnlPageHeader
        '
        Me.pnlPageHeader.BackColor = System.Drawing.Color.White
        Me.pnlPageHeader.Location = New System.Drawing.Point(1, 1)
        Me.pnlPageHeader.Name = "pnlPageHeader"
        Me.pnlPageHeader.Size = New System.Drawing.Size(672, 180)
        Me.pnlPageHeader.TabIndex = 0
        '
        'pnlBody
        '
        Me.pnlBody.BackColor = System.Drawing.Color.White
        Me.pnlBody.Location = New System.Drawing.Point(1, 181)
        Me.pnlBody.Name = "pnlBody"
        Me.pnlBody.Size = New System.Drawing.Size(672, 40)
        Me.pnlBody.TabIndex = 1
        '
        'pnlPageFooter
        '
        Me.pnlPageFooter.BackColor = System.Drawing.Color.White
        Me.pnlPageFooter.Controls.Add(Me.txtPoweredBy)
        Me.pnlPageFooter.Location = New System.Drawing.Point(1, 221)
        Me.pnlPageFooter.Name = "pnlPageFooter"
        Me.pnlPageFooter.Size = New System.Drawing.Size(672, 144)
        Me.pnlPageFooter.TabIndex = 2
        '
        'txtPoweredBy
        '
        Me.txtPoweredBy.Location = New System.Drawing.Point(0, 130)
        Me.txtPoweredBy.Name = "txtPoweredBy"
        Me.txtPoweredBy.Size = New System.Drawing.Size(135, 12)
        Me.txtPoweredBy.TabIndex = 0
        '
        'picTemp
        '
        Me.picTemp.Location = New System.Drawing.Point(290, 440)
        Me.picTemp.Name = "picTemp"
        Me.picTemp.Size = New System.Drawing.Size(100, 50)
        Me.picTemp.TabStop = False
        Me.picTemp.Visible = False
        '
        'frmReportDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.picTemp)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.lblRuler)
        Me.Controls.Add(Me.pnlProperties)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmReportDesigner"
        Me.ShowIcon = False
        Me.Text = "Flexi Print"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pnlProperties.ResumeLayout(False)
        Me.tab.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlPageFooter.ResumeLayout(False)
        Me.pnlPageFooter.PerformLayout()
        CType(Me.picTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents tab As System.Windows.Forms.TabControl

    Private mReportName As String
    Private mVchtypeID As Integer
    Private mReportType As String
    Private mparams As List(Of Microsoft.Reporting.WinForms.ReportParameter)
    Private mSQL As String
    Private mNoOfItems As Integer
    Private mblnNew As Boolean
    Private mblnFirstTimeReportDesign As Boolean
    Private FileNameDesign As String
    Private bolDesignMode As Boolean
    Private objCD As ControlDesigner
End Class
