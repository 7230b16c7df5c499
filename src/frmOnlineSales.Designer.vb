<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnlineSales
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.rptShowJson = New System.Windows.Forms.RadioButton()
        Me.btnUploadToweb = New System.Windows.Forms.Button()
        Me.chkTimer = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBoxDCS1 = New DCSCustomControls.TextBoxDCS()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBoxDCS2 = New DCSCustomControls.TextBoxDCS()
        Me.lblError = New DCSCustomControls.LabelDCS()
        Me.txtUri = New DCSCustomControls.TextBoxDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkDaily = New System.Windows.Forms.CheckBox()
        Me.dtpdate = New System.Windows.Forms.DateTimePicker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 81.99718!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.00282!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS2, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnUploadToweb, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.chkTimer, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TabControl1, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblError, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtUri, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 5
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(711, 380)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 6
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.59722!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.67361!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.381945!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.rptShowJson, 0, 0)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 1
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(576, 34)
        Me.TableLayoutPanelDCS2.TabIndex = 3
        '
        'rptShowJson
        '
        Me.rptShowJson.AutoSize = True
        Me.rptShowJson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptShowJson.Location = New System.Drawing.Point(3, 3)
        Me.rptShowJson.Name = "rptShowJson"
        Me.rptShowJson.Size = New System.Drawing.Size(176, 28)
        Me.rptShowJson.TabIndex = 0
        Me.rptShowJson.TabStop = True
        Me.rptShowJson.Text = "Show Json"
        Me.rptShowJson.UseVisualStyleBackColor = True
        '
        'btnUploadToweb
        '
        Me.btnUploadToweb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnUploadToweb.Location = New System.Drawing.Point(585, 3)
        Me.btnUploadToweb.Name = "btnUploadToweb"
        Me.btnUploadToweb.Size = New System.Drawing.Size(123, 34)
        Me.btnUploadToweb.TabIndex = 1
        Me.btnUploadToweb.Text = "Upload To web"
        Me.btnUploadToweb.UseVisualStyleBackColor = True
        '
        'chkTimer
        '
        Me.chkTimer.AutoSize = True
        Me.chkTimer.Location = New System.Drawing.Point(585, 43)
        Me.chkTimer.Name = "chkTimer"
        Me.chkTimer.Size = New System.Drawing.Size(121, 17)
        Me.chkTimer.TabIndex = 4
        Me.chkTimer.Text = "Synch Automatically"
        Me.chkTimer.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 125)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(576, 220)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBoxDCS1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(568, 194)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Json"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBoxDCS1
        '
        Me.TextBoxDCS1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxDCS1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TYPE_STRING
        Me.TextBoxDCS1.DecimalPlaces = 0
        Me.TextBoxDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDCS1.FocusBackColor = System.Drawing.Color.White
        Me.TextBoxDCS1.FocusForeColor = System.Drawing.Color.Black
        Me.TextBoxDCS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.TextBoxDCS1.ForeColor = System.Drawing.Color.Silver
        Me.TextBoxDCS1.InlineText = Nothing
        Me.TextBoxDCS1.IsNegativeAllowed = False
        Me.TextBoxDCS1.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxDCS1.MaxLines = 0R
        Me.TextBoxDCS1.MaxValue = 0R
        Me.TextBoxDCS1.MinValue = 0R
        Me.TextBoxDCS1.Multiline = True
        Me.TextBoxDCS1.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDCS1.Name = "TextBoxDCS1"
        Me.TextBoxDCS1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxDCS1.ShowSearchButton = False
        Me.TextBoxDCS1.Size = New System.Drawing.Size(562, 188)
        Me.TextBoxDCS1.SuppressNavigation = False
        Me.TextBoxDCS1.TabIndex = 0
        Me.TextBoxDCS1.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TextBoxDCS2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(568, 194)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Response"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TextBoxDCS2
        '
        Me.TextBoxDCS2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxDCS2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TYPE_STRING
        Me.TextBoxDCS2.DecimalPlaces = 0
        Me.TextBoxDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDCS2.FocusBackColor = System.Drawing.Color.White
        Me.TextBoxDCS2.FocusForeColor = System.Drawing.Color.Black
        Me.TextBoxDCS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.TextBoxDCS2.ForeColor = System.Drawing.Color.Silver
        Me.TextBoxDCS2.InlineText = Nothing
        Me.TextBoxDCS2.IsNegativeAllowed = False
        Me.TextBoxDCS2.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxDCS2.MaxLines = 0R
        Me.TextBoxDCS2.MaxValue = 0R
        Me.TextBoxDCS2.MinValue = 0R
        Me.TextBoxDCS2.Multiline = True
        Me.TextBoxDCS2.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDCS2.Name = "TextBoxDCS2"
        Me.TextBoxDCS2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxDCS2.ShowSearchButton = False
        Me.TextBoxDCS2.Size = New System.Drawing.Size(562, 188)
        Me.TextBoxDCS2.SuppressNavigation = False
        Me.TextBoxDCS2.TabIndex = 1
        Me.TextBoxDCS2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        '
        'lblError
        '
        Me.lblError.DisableRightButtonSwap = False
        Me.lblError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblError.Location = New System.Drawing.Point(3, 348)
        Me.lblError.Name = "lblError"
        Me.lblError.SecondaryText = Nothing
        Me.lblError.Size = New System.Drawing.Size(576, 32)
        Me.lblError.TabIndex = 6
        '
        'txtUri
        '
        Me.txtUri.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.TYPE_STRING
        Me.txtUri.DecimalPlaces = 0
        Me.txtUri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUri.FocusBackColor = System.Drawing.Color.White
        Me.txtUri.FocusForeColor = System.Drawing.Color.Black
        Me.txtUri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtUri.ForeColor = System.Drawing.Color.Silver
        Me.txtUri.InlineText = "Enter your URL here"
        Me.txtUri.IsNegativeAllowed = False
        Me.txtUri.Location = New System.Drawing.Point(3, 43)
        Me.txtUri.MaxLines = 0R
        Me.txtUri.MaxValue = 0R
        Me.txtUri.MinValue = 0R
        Me.txtUri.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUri.Name = "txtUri"
        Me.txtUri.ShowSearchButton = False
        Me.txtUri.Size = New System.Drawing.Size(576, 20)
        Me.txtUri.SuppressNavigation = False
        Me.txtUri.TabIndex = 7
        Me.txtUri.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.chkDaily, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpdate, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 70)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 61.22449!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 38.77551!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(576, 49)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'chkDaily
        '
        Me.chkDaily.AutoSize = True
        Me.chkDaily.Checked = True
        Me.chkDaily.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDaily.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDaily.Location = New System.Drawing.Point(3, 3)
        Me.chkDaily.Name = "chkDaily"
        Me.chkDaily.Size = New System.Drawing.Size(282, 24)
        Me.chkDaily.TabIndex = 0
        Me.chkDaily.Text = "Synch Today's Stock changes only"
        Me.chkDaily.UseVisualStyleBackColor = True
        '
        'dtpdate
        '
        Me.dtpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpdate.Location = New System.Drawing.Point(291, 3)
        Me.dtpdate.Name = "dtpdate"
        Me.dtpdate.Size = New System.Drawing.Size(282, 20)
        Me.dtpdate.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'frmOnlineSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(711, 380)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Name = "frmOnlineSales"
        Me.Text = "E commerce Integration"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TextBoxDCS1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnUploadToweb As Button
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents rptShowJson As RadioButton
    Friend WithEvents chkTimer As CheckBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TextBoxDCS2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblError As DCSCustomControls.LabelDCS
    Friend WithEvents txtUri As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents chkDaily As CheckBox
    Friend WithEvents dtpdate As DateTimePicker
End Class
