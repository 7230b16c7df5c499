<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackupManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackupManager))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tlpBackup = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblrestoreCompanyName = New DCSCustomControls.LabelDCS()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.Label1 = New DCSCustomControls.LabelDCS()
        Me.cmbBackupDatabase = New DCSCustomControls.ComboBoxDCS()
        Me.cmdBackup = New System.Windows.Forms.Button()
        Me.btnBrowseBackupPath = New System.Windows.Forms.Button()
        Me.lblBackupCompanyName = New DCSCustomControls.LabelDCS()
        Me.Label2 = New DCSCustomControls.LabelDCS()
        Me.txtBackupPath = New DCSCustomControls.TextBoxDCS()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label5 = New DCSCustomControls.LabelDCS()
        Me.Label4 = New DCSCustomControls.LabelDCS()
        Me.txtRestorePath = New DCSCustomControls.TextBoxDCS()
        Me.txtRestoreFilePath = New DCSCustomControls.TextBoxDCS()
        Me.cmbRestoreDatabase = New DCSCustomControls.ComboBoxDCS()
        Me.Label3 = New DCSCustomControls.LabelDCS()
        Me.dgvSettings = New System.Windows.Forms.DataGridView()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.lblCompanyCode = New DCSCustomControls.LabelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.lblCompanyName = New DCSCustomControls.LabelDCS()
        Me.IBizERPDemo36DataSet1 = New IBizERPDemo36DataSet()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSettingsbackup = New System.Windows.Forms.Button()
        Me.btnSettingsRestore = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabControl1 = New TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TextBoxDCS2 = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBoxDCS1 = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnBrowseRestorePath = New System.Windows.Forms.Button()
        Me.btnBrowseRestoreFile = New System.Windows.Forms.Button()
        Me.cmdrestore = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblHeader = New DCSCustomControls.LabelDCS()
        Me.tabMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        CType(Me.dgvSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IBizERPDemo36DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Bakup files (*.Bak)|*.Bak"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Bakup files (*.Bak)|*.Bak"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.TabPage1)
        Me.tabMain.Controls.Add(Me.TabPage2)
        Me.tabMain.Controls.Add(Me.TabPage3)
        Me.tabMain.Location = New System.Drawing.Point(-45, -80)
        Me.tabMain.Margin = New System.Windows.Forms.Padding(4)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(794, 371)
        Me.tabMain.TabIndex = 27
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tlpBackup)
        Me.TabPage1.Location = New System.Drawing.Point(4, 30)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(786, 337)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Backup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tlpBackup
        '
        Me.tlpBackup.ColumnCount = 2
        Me.tlpBackup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.14745!))
        Me.tlpBackup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.85255!))
        Me.tlpBackup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBackup.Location = New System.Drawing.Point(4, 4)
        Me.tlpBackup.Name = "tlpBackup"
        Me.tlpBackup.RowCount = 7
        Me.tlpBackup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.307693!))
        Me.tlpBackup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.38461!))
        Me.tlpBackup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.69231!))
        Me.tlpBackup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tlpBackup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.615385!))
        Me.tlpBackup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.53846!))
        Me.tlpBackup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.tlpBackup.Size = New System.Drawing.Size(778, 329)
        Me.tlpBackup.TabIndex = 24
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblrestoreCompanyName)
        Me.TabPage2.Location = New System.Drawing.Point(4, 30)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(786, 337)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Restore"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblrestoreCompanyName
        '
        Me.lblrestoreCompanyName.AutoSize = True
        Me.lblrestoreCompanyName.DisableRightButtonSwap = False
        Me.lblrestoreCompanyName.Location = New System.Drawing.Point(174, 351)
        Me.lblrestoreCompanyName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblrestoreCompanyName.Name = "lblrestoreCompanyName"
        Me.lblrestoreCompanyName.SecondaryText = Nothing
        Me.lblrestoreCompanyName.Size = New System.Drawing.Size(16, 21)
        Me.lblrestoreCompanyName.TabIndex = 27
        Me.lblrestoreCompanyName.Text = ".."
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 30)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(786, 337)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Settings"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 78.87324!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.12676!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS2, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS3, 1, 1)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 2
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(786, 337)
        Me.TableLayoutPanelDCS1.TabIndex = 1
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 1
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(623, 4)
        Me.TableLayoutPanelDCS2.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 4
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(159, 160)
        Me.TableLayoutPanelDCS2.TabIndex = 1
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 1
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(623, 172)
        Me.TableLayoutPanelDCS3.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 5
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(159, 161)
        Me.TableLayoutPanelDCS3.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.DisableRightButtonSwap = False
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(58, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.SecondaryText = Nothing
        Me.Label1.Size = New System.Drawing.Size(97, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "CompanyCode:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBackupDatabase
        '
        Me.cmbBackupDatabase.BackColor = System.Drawing.Color.White
        Me.cmbBackupDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBackupDatabase.FocusBackColor = System.Drawing.Color.White
        Me.cmbBackupDatabase.FocusForeColor = System.Drawing.Color.Black
        Me.cmbBackupDatabase.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBackupDatabase.ForeColor = System.Drawing.Color.Black
        Me.cmbBackupDatabase.FormattingEnabled = True
        Me.cmbBackupDatabase.Location = New System.Drawing.Point(58, 41)
        Me.cmbBackupDatabase.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbBackupDatabase.Name = "cmbBackupDatabase"
        Me.cmbBackupDatabase.Size = New System.Drawing.Size(311, 25)
        Me.cmbBackupDatabase.StrictItemSelect = False
        Me.cmbBackupDatabase.SuppressNavigation = False
        Me.cmbBackupDatabase.TabIndex = 16
        '
        'cmdBackup
        '
        Me.cmdBackup.BackColor = System.Drawing.Color.LightGray
        Me.cmdBackup.FlatAppearance.BorderSize = 0
        Me.cmdBackup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.cmdBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBackup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBackup.Image = CType(resources.GetObject("cmdBackup.Image"), System.Drawing.Image)
        Me.cmdBackup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBackup.Location = New System.Drawing.Point(394, 41)
        Me.cmdBackup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdBackup.Name = "cmdBackup"
        Me.cmdBackup.Size = New System.Drawing.Size(138, 57)
        Me.cmdBackup.TabIndex = 18
        Me.cmdBackup.Text = "Backup"
        Me.cmdBackup.UseVisualStyleBackColor = False
        '
        'btnBrowseBackupPath
        '
        Me.btnBrowseBackupPath.BackColor = System.Drawing.Color.LightGray
        Me.btnBrowseBackupPath.FlatAppearance.BorderSize = 0
        Me.btnBrowseBackupPath.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnBrowseBackupPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseBackupPath.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseBackupPath.Image = CType(resources.GetObject("btnBrowseBackupPath.Image"), System.Drawing.Image)
        Me.btnBrowseBackupPath.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowseBackupPath.Location = New System.Drawing.Point(394, 153)
        Me.btnBrowseBackupPath.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBrowseBackupPath.Name = "btnBrowseBackupPath"
        Me.btnBrowseBackupPath.Size = New System.Drawing.Size(138, 25)
        Me.btnBrowseBackupPath.TabIndex = 21
        Me.btnBrowseBackupPath.Text = "Browse"
        Me.btnBrowseBackupPath.UseVisualStyleBackColor = False
        '
        'lblBackupCompanyName
        '
        Me.lblBackupCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackupCompanyName.DisableRightButtonSwap = False
        Me.lblBackupCompanyName.Location = New System.Drawing.Point(58, 95)
        Me.lblBackupCompanyName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBackupCompanyName.Name = "lblBackupCompanyName"
        Me.lblBackupCompanyName.SecondaryText = Nothing
        Me.lblBackupCompanyName.Size = New System.Drawing.Size(311, 26)
        Me.lblBackupCompanyName.TabIndex = 22
        Me.lblBackupCompanyName.Text = ".."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.DisableRightButtonSwap = False
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(58, 132)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.SecondaryText = Nothing
        Me.Label2.Size = New System.Drawing.Size(77, 17)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "BackupPath:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBackupPath
        '
        Me.txtBackupPath.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.CharacterOnly
        Me.txtBackupPath.DecimalPlaces = 0
        Me.txtBackupPath.FocusBackColor = System.Drawing.Color.White
        Me.txtBackupPath.FocusForeColor = System.Drawing.Color.Black
        Me.txtBackupPath.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBackupPath.ForeColor = System.Drawing.Color.Silver
        Me.txtBackupPath.InlineText = Nothing
        Me.txtBackupPath.IsNegativeAllowed = False
        Me.txtBackupPath.Location = New System.Drawing.Point(58, 154)
        Me.txtBackupPath.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBackupPath.MaxLines = 0R
        Me.txtBackupPath.MaxValue = 0R
        Me.txtBackupPath.MinValue = 0R
        Me.txtBackupPath.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.ShowSearchButton = False
        Me.txtBackupPath.Size = New System.Drawing.Size(311, 25)
        Me.txtBackupPath.SuppressNavigation = False
        Me.txtBackupPath.TabIndex = 19
        Me.txtBackupPath.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.General
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(61, 309)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(471, 14)
        Me.ProgressBar1.TabIndex = 23
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(53, 266)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(311, 17)
        Me.ProgressBar2.TabIndex = 28
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.DisableRightButtonSwap = False
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(49, 132)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.SecondaryText = Nothing
        Me.Label5.Size = New System.Drawing.Size(85, 17)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Restore Path:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.DisableRightButtonSwap = False
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(49, 16)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.SecondaryText = Nothing
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "CompanyCode:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRestorePath
        '
        Me.txtRestorePath.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.CharacterOnly
        Me.txtRestorePath.DecimalPlaces = 0
        Me.txtRestorePath.FocusBackColor = System.Drawing.Color.White
        Me.txtRestorePath.FocusForeColor = System.Drawing.Color.Black
        Me.txtRestorePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtRestorePath.ForeColor = System.Drawing.Color.Silver
        Me.txtRestorePath.InlineText = Nothing
        Me.txtRestorePath.IsNegativeAllowed = False
        Me.txtRestorePath.Location = New System.Drawing.Point(49, 158)
        Me.txtRestorePath.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRestorePath.MaxLines = 0R
        Me.txtRestorePath.MaxValue = 0R
        Me.txtRestorePath.MinValue = 0R
        Me.txtRestorePath.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRestorePath.Name = "txtRestorePath"
        Me.txtRestorePath.ShowSearchButton = False
        Me.txtRestorePath.Size = New System.Drawing.Size(344, 20)
        Me.txtRestorePath.SuppressNavigation = False
        Me.txtRestorePath.TabIndex = 24
        Me.txtRestorePath.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.General
        '
        'txtRestoreFilePath
        '
        Me.txtRestoreFilePath.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.CharacterOnly
        Me.txtRestoreFilePath.DecimalPlaces = 0
        Me.txtRestoreFilePath.FocusBackColor = System.Drawing.Color.White
        Me.txtRestoreFilePath.FocusForeColor = System.Drawing.Color.Black
        Me.txtRestoreFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtRestoreFilePath.ForeColor = System.Drawing.Color.Silver
        Me.txtRestoreFilePath.InlineText = Nothing
        Me.txtRestoreFilePath.IsNegativeAllowed = False
        Me.txtRestoreFilePath.Location = New System.Drawing.Point(49, 99)
        Me.txtRestoreFilePath.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRestoreFilePath.MaxLines = 0R
        Me.txtRestoreFilePath.MaxValue = 0R
        Me.txtRestoreFilePath.MinValue = 0R
        Me.txtRestoreFilePath.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRestoreFilePath.Name = "txtRestoreFilePath"
        Me.txtRestoreFilePath.ShowSearchButton = False
        Me.txtRestoreFilePath.Size = New System.Drawing.Size(344, 20)
        Me.txtRestoreFilePath.SuppressNavigation = False
        Me.txtRestoreFilePath.TabIndex = 19
        Me.txtRestoreFilePath.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.General
        '
        'cmbRestoreDatabase
        '
        Me.cmbRestoreDatabase.BackColor = System.Drawing.Color.White
        Me.cmbRestoreDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRestoreDatabase.FocusBackColor = System.Drawing.Color.White
        Me.cmbRestoreDatabase.FocusForeColor = System.Drawing.Color.Black
        Me.cmbRestoreDatabase.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRestoreDatabase.ForeColor = System.Drawing.Color.Black
        Me.cmbRestoreDatabase.FormattingEnabled = True
        Me.cmbRestoreDatabase.Location = New System.Drawing.Point(49, 42)
        Me.cmbRestoreDatabase.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbRestoreDatabase.Name = "cmbRestoreDatabase"
        Me.cmbRestoreDatabase.Size = New System.Drawing.Size(344, 25)
        Me.cmbRestoreDatabase.StrictItemSelect = False
        Me.cmbRestoreDatabase.SuppressNavigation = False
        Me.cmbRestoreDatabase.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.DisableRightButtonSwap = False
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(49, 73)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.SecondaryText = Nothing
        Me.Label3.Size = New System.Drawing.Size(75, 17)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Backup File:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvSettings
        '
        Me.dgvSettings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSettings.Location = New System.Drawing.Point(20, 26)
        Me.dgvSettings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvSettings.Name = "dgvSettings"
        Me.dgvSettings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSettings.Size = New System.Drawing.Size(518, 197)
        Me.dgvSettings.TabIndex = 0
        '
        'btnDelete
        '
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelete.Location = New System.Drawing.Point(380, 245)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(158, 81)
        Me.btnDelete.TabIndex = 0
        Me.btnDelete.Text = "Delete Company"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'LabelDCS1
        '
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS1.Location = New System.Drawing.Point(20, 224)
        Me.LabelDCS1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(191, 21)
        Me.LabelDCS1.TabIndex = 0
        Me.LabelDCS1.Text = "Company Code"
        '
        'lblCompanyCode
        '
        Me.lblCompanyCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCompanyCode.DisableRightButtonSwap = False
        Me.lblCompanyCode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyCode.ForeColor = System.Drawing.Color.Blue
        Me.lblCompanyCode.Location = New System.Drawing.Point(20, 245)
        Me.lblCompanyCode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCompanyCode.Name = "lblCompanyCode"
        Me.lblCompanyCode.SecondaryText = Nothing
        Me.lblCompanyCode.Size = New System.Drawing.Size(352, 31)
        Me.lblCompanyCode.TabIndex = 1
        Me.lblCompanyCode.Text = "[]"
        '
        'LabelDCS2
        '
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS2.Location = New System.Drawing.Point(20, 276)
        Me.LabelDCS2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(197, 21)
        Me.LabelDCS2.TabIndex = 2
        Me.LabelDCS2.Text = "Company Name"
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCompanyName.DisableRightButtonSwap = False
        Me.lblCompanyName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.Blue
        Me.lblCompanyName.Location = New System.Drawing.Point(20, 295)
        Me.lblCompanyName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.SecondaryText = Nothing
        Me.lblCompanyName.Size = New System.Drawing.Size(352, 31)
        Me.lblCompanyName.TabIndex = 3
        Me.lblCompanyName.Text = "[]"
        '
        'IBizERPDemo36DataSet1
        '
        Me.IBizERPDemo36DataSet1.DataSetName = "IBizERPDemo36DataSet"
        Me.IBizERPDemo36DataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 2
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.60367!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.39632!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.FlowLayoutPanel1, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.TabControl1, 1, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblHeader, 0, 0)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 2
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.565657!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 93.43434!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(726, 396)
        Me.TableLayoutPanelDCS4.TabIndex = 28
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSettingsbackup)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSettingsRestore)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 29)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(143, 364)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'btnSettingsbackup
        '
        Me.btnSettingsbackup.FlatAppearance.BorderSize = 0
        Me.btnSettingsbackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettingsbackup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettingsbackup.Image = CType(resources.GetObject("btnSettingsbackup.Image"), System.Drawing.Image)
        Me.btnSettingsbackup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSettingsbackup.Location = New System.Drawing.Point(4, 5)
        Me.btnSettingsbackup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSettingsbackup.Name = "btnSettingsbackup"
        Me.btnSettingsbackup.Size = New System.Drawing.Size(139, 57)
        Me.btnSettingsbackup.TabIndex = 19
        Me.btnSettingsbackup.Text = "Backup"
        Me.btnSettingsbackup.UseVisualStyleBackColor = True
        '
        'btnSettingsRestore
        '
        Me.btnSettingsRestore.FlatAppearance.BorderSize = 0
        Me.btnSettingsRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettingsRestore.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettingsRestore.Image = CType(resources.GetObject("btnSettingsRestore.Image"), System.Drawing.Image)
        Me.btnSettingsRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSettingsRestore.Location = New System.Drawing.Point(4, 72)
        Me.btnSettingsRestore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSettingsRestore.Name = "btnSettingsRestore"
        Me.btnSettingsRestore.Size = New System.Drawing.Size(139, 57)
        Me.btnSettingsRestore.TabIndex = 20
        Me.btnSettingsRestore.Text = "Restore"
        Me.btnSettingsRestore.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(4, 139)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(139, 57)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = "Settings"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(152, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(571, 364)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button2)
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.PictureBox3)
        Me.TabPage4.Controls.Add(Me.TextBoxDCS2)
        Me.TabPage4.Controls.Add(Me.LabelDCS6)
        Me.TabPage4.Controls.Add(Me.PictureBox2)
        Me.TabPage4.Controls.Add(Me.PictureBox1)
        Me.TabPage4.Controls.Add(Me.TextBoxDCS1)
        Me.TabPage4.Controls.Add(Me.LabelDCS5)
        Me.TabPage4.Controls.Add(Me.LabelDCS3)
        Me.TabPage4.Controls.Add(Me.cmdBackup)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.btnBrowseBackupPath)
        Me.TabPage4.Controls.Add(Me.cmbBackupDatabase)
        Me.TabPage4.Controls.Add(Me.ProgressBar1)
        Me.TabPage4.Controls.Add(Me.txtBackupPath)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.lblBackupCompanyName)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 31)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(563, 329)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.LightGray
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(394, 257)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(138, 25)
        Me.Button2.TabIndex = 34
        Me.Button2.Text = "Login Details"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightGray
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(394, 205)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(138, 25)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "Browse"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(22, 260)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(29, 23)
        Me.PictureBox3.TabIndex = 32
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'TextBoxDCS2
        '
        Me.TextBoxDCS2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.CharacterOnly
        Me.TextBoxDCS2.DecimalPlaces = 0
        Me.TextBoxDCS2.FocusBackColor = System.Drawing.Color.White
        Me.TextBoxDCS2.FocusForeColor = System.Drawing.Color.Black
        Me.TextBoxDCS2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.TextBoxDCS2.ForeColor = System.Drawing.Color.Silver
        Me.TextBoxDCS2.InlineText = Nothing
        Me.TextBoxDCS2.IsNegativeAllowed = False
        Me.TextBoxDCS2.Location = New System.Drawing.Point(58, 258)
        Me.TextBoxDCS2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBoxDCS2.MaxLines = 0R
        Me.TextBoxDCS2.MaxValue = 0R
        Me.TextBoxDCS2.MinValue = 0R
        Me.TextBoxDCS2.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TextBoxDCS2.Name = "TextBoxDCS2"
        Me.TextBoxDCS2.ShowSearchButton = False
        Me.TextBoxDCS2.Size = New System.Drawing.Size(311, 25)
        Me.TextBoxDCS2.SuppressNavigation = False
        Me.TextBoxDCS2.TabIndex = 30
        Me.TextBoxDCS2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.General
        Me.TextBoxDCS2.Visible = False
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS6.Location = New System.Drawing.Point(58, 236)
        Me.LabelDCS6.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(135, 17)
        Me.LabelDCS6.TabIndex = 31
        Me.LabelDCS6.Text = "FTP Drive BackupPath:"
        Me.LabelDCS6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDCS6.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(22, 208)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(29, 23)
        Me.PictureBox2.TabIndex = 29
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(22, 155)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(29, 23)
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'TextBoxDCS1
        '
        Me.TextBoxDCS1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.CharacterOnly
        Me.TextBoxDCS1.DecimalPlaces = 0
        Me.TextBoxDCS1.FocusBackColor = System.Drawing.Color.White
        Me.TextBoxDCS1.FocusForeColor = System.Drawing.Color.Black
        Me.TextBoxDCS1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.TextBoxDCS1.ForeColor = System.Drawing.Color.Silver
        Me.TextBoxDCS1.InlineText = Nothing
        Me.TextBoxDCS1.IsNegativeAllowed = False
        Me.TextBoxDCS1.Location = New System.Drawing.Point(58, 206)
        Me.TextBoxDCS1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBoxDCS1.MaxLines = 0R
        Me.TextBoxDCS1.MaxValue = 0R
        Me.TextBoxDCS1.MinValue = 0R
        Me.TextBoxDCS1.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TextBoxDCS1.Name = "TextBoxDCS1"
        Me.TextBoxDCS1.ShowSearchButton = False
        Me.TextBoxDCS1.Size = New System.Drawing.Size(311, 25)
        Me.TextBoxDCS1.SuppressNavigation = False
        Me.TextBoxDCS1.TabIndex = 26
        Me.TextBoxDCS1.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.General
        Me.TextBoxDCS1.Visible = False
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS5.Location = New System.Drawing.Point(58, 184)
        Me.LabelDCS5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(158, 17)
        Me.LabelDCS5.TabIndex = 27
        Me.LabelDCS5.Text = "Google Drive BackupPath:"
        Me.LabelDCS5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelDCS5.Visible = False
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS3.Location = New System.Drawing.Point(58, 71)
        Me.LabelDCS3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(102, 17)
        Me.LabelDCS3.TabIndex = 24
        Me.LabelDCS3.Text = "Company Name"
        Me.LabelDCS3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(9, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(546, 335)
        Me.Label6.TabIndex = 25
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btnBrowseRestorePath)
        Me.TabPage5.Controls.Add(Me.btnBrowseRestoreFile)
        Me.TabPage5.Controls.Add(Me.cmdrestore)
        Me.TabPage5.Controls.Add(Me.ProgressBar2)
        Me.TabPage5.Controls.Add(Me.cmbRestoreDatabase)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.txtRestoreFilePath)
        Me.TabPage5.Controls.Add(Me.txtRestorePath)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Controls.Add(Me.Label7)
        Me.TabPage5.Location = New System.Drawing.Point(4, 31)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(563, 329)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnBrowseRestorePath
        '
        Me.btnBrowseRestorePath.FlatAppearance.BorderSize = 0
        Me.btnBrowseRestorePath.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnBrowseRestorePath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseRestorePath.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseRestorePath.Image = CType(resources.GetObject("btnBrowseRestorePath.Image"), System.Drawing.Image)
        Me.btnBrowseRestorePath.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowseRestorePath.Location = New System.Drawing.Point(409, 154)
        Me.btnBrowseRestorePath.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBrowseRestorePath.Name = "btnBrowseRestorePath"
        Me.btnBrowseRestorePath.Size = New System.Drawing.Size(121, 24)
        Me.btnBrowseRestorePath.TabIndex = 31
        Me.btnBrowseRestorePath.Text = "Browse"
        Me.btnBrowseRestorePath.UseVisualStyleBackColor = True
        '
        'btnBrowseRestoreFile
        '
        Me.btnBrowseRestoreFile.FlatAppearance.BorderSize = 0
        Me.btnBrowseRestoreFile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnBrowseRestoreFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseRestoreFile.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseRestoreFile.Image = CType(resources.GetObject("btnBrowseRestoreFile.Image"), System.Drawing.Image)
        Me.btnBrowseRestoreFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowseRestoreFile.Location = New System.Drawing.Point(409, 93)
        Me.btnBrowseRestoreFile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBrowseRestoreFile.Name = "btnBrowseRestoreFile"
        Me.btnBrowseRestoreFile.Size = New System.Drawing.Size(121, 28)
        Me.btnBrowseRestoreFile.TabIndex = 29
        Me.btnBrowseRestoreFile.Text = "Browse"
        Me.btnBrowseRestoreFile.UseVisualStyleBackColor = True
        '
        'cmdrestore
        '
        Me.cmdrestore.FlatAppearance.BorderSize = 0
        Me.cmdrestore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.cmdrestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdrestore.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdrestore.Image = CType(resources.GetObject("cmdrestore.Image"), System.Drawing.Image)
        Me.cmdrestore.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdrestore.Location = New System.Drawing.Point(409, 16)
        Me.cmdrestore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdrestore.Name = "cmdrestore"
        Me.cmdrestore.Size = New System.Drawing.Size(121, 62)
        Me.cmdrestore.TabIndex = 30
        Me.cmdrestore.Text = "Restore"
        Me.cmdrestore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdrestore.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(546, 335)
        Me.Label7.TabIndex = 32
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.LabelDCS7)
        Me.TabPage6.Controls.Add(Me.lblCompanyName)
        Me.TabPage6.Controls.Add(Me.LabelDCS2)
        Me.TabPage6.Controls.Add(Me.lblCompanyCode)
        Me.TabPage6.Controls.Add(Me.LabelDCS1)
        Me.TabPage6.Controls.Add(Me.btnDelete)
        Me.TabPage6.Controls.Add(Me.dgvSettings)
        Me.TabPage6.Controls.Add(Me.Label8)
        Me.TabPage6.Location = New System.Drawing.Point(4, 31)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(563, 329)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'LabelDCS7
        '
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDCS7.Location = New System.Drawing.Point(16, 4)
        Me.LabelDCS7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(191, 21)
        Me.LabelDCS7.TabIndex = 4
        Me.LabelDCS7.Text = "Available Companies"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(6, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(546, 335)
        Me.Label8.TabIndex = 33
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.lblHeader, 2)
        Me.lblHeader.DisableRightButtonSwap = False
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeader.Location = New System.Drawing.Point(3, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.SecondaryText = Nothing
        Me.lblHeader.Size = New System.Drawing.Size(720, 26)
        Me.lblHeader.TabIndex = 2
        Me.lblHeader.Text = "Database Configuration Tool"
        '
        'frmBackupManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(726, 396)
        Me.Controls.Add(Me.TableLayoutPanelDCS4)
        Me.Controls.Add(Me.tabMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "frmBackupManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backup / Restore / Settings"
        Me.tabMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        CType(Me.dgvSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IBizERPDemo36DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents IBizERPDemo36DataSet1 As IBizERPDemo36DataSet
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnBrowseBackupPath As System.Windows.Forms.Button
    Friend WithEvents Label1 As DCSCustomControls.LabelDCS
    Friend WithEvents Label2 As DCSCustomControls.LabelDCS
    Friend WithEvents cmdBackup As System.Windows.Forms.Button
    Friend WithEvents txtBackupPath As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbBackupDatabase As DCSCustomControls.ComboBoxDCS
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As DCSCustomControls.LabelDCS
    Friend WithEvents Label4 As DCSCustomControls.LabelDCS
    Friend WithEvents txtRestorePath As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtRestoreFilePath As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbRestoreDatabase As DCSCustomControls.ComboBoxDCS
    Friend WithEvents Label3 As DCSCustomControls.LabelDCS
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dgvSettings As System.Windows.Forms.DataGridView
    Friend WithEvents lblBackupCompanyName As DCSCustomControls.LabelDCS
    Friend WithEvents lblrestoreCompanyName As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblCompanyCode As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents lblCompanyName As DCSCustomControls.LabelDCS
    Friend WithEvents tlpBackup As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents TableLayoutPanelDCS4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TabControl1 As TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents btnBrowseRestorePath As System.Windows.Forms.Button
    Friend WithEvents btnBrowseRestoreFile As System.Windows.Forms.Button
    Friend WithEvents cmdrestore As System.Windows.Forms.Button
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents btnSettingsbackup As System.Windows.Forms.Button
    Friend WithEvents btnSettingsRestore As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblHeader As DCSCustomControls.LabelDCS
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDCS1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBoxDCS2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
