<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportExportJson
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
        Me.btnExport = New System.Windows.Forms.Button()
        Me.txtBackupPath = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.btnbrowsebackup1 = New System.Windows.Forms.Button()
        Me.dgvfiles = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS9 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS11 = New DCSCustomControls.LabelDCS()
        Me.txtSourceCompany = New DCSCustomControls.LabelDCS()
        Me.txtExeVErsion = New DCSCustomControls.LabelDCS()
        Me.txtVoucherType = New DCSCustomControls.LabelDCS()
        Me.txtFeatures = New DCSCustomControls.LabelDCS()
        Me.txtWarnings = New DCSCustomControls.LabelDCS()
        Me.txtVchDate = New DCSCustomControls.LabelDCS()
        Me.txtVchNo = New DCSCustomControls.LabelDCS()
        Me.txtNoOfItems = New DCSCustomControls.LabelDCS()
        Me.txtvchValue = New DCSCustomControls.LabelDCS()
        Me.txtCompatiable = New DCSCustomControls.LabelDCS()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblTimeOrder = New DCSCustomControls.LabelDCS()
        Me.chkSrateasPrate = New System.Windows.Forms.CheckBox()
        CType(Me.dgvfiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExport
        '
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Image = My.Resources.Resources.Export_01_WF
        Me.btnExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExport.Location = New System.Drawing.Point(429, 10)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(106, 37)
        Me.btnExport.TabIndex = 0
        Me.btnExport.Text = "Export"
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'txtBackupPath
        '
        Me.txtBackupPath.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.OnlyValue
        Me.txtBackupPath.DecimalPlaces = 0
        Me.txtBackupPath.FocusBackColor = System.Drawing.Color.White
        Me.txtBackupPath.FocusForeColor = System.Drawing.Color.Black
        Me.txtBackupPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtBackupPath.ForeColor = System.Drawing.Color.Silver
        Me.txtBackupPath.InlineText = Nothing
        Me.txtBackupPath.IsNegativeAllowed = False
        Me.txtBackupPath.Location = New System.Drawing.Point(11, 31)
        Me.txtBackupPath.MaxLines = 0R
        Me.txtBackupPath.MaxValue = 0R
        Me.txtBackupPath.MinValue = 0R
        Me.txtBackupPath.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.ShowSearchButton = False
        Me.txtBackupPath.Size = New System.Drawing.Size(328, 20)
        Me.txtBackupPath.SuppressNavigation = False
        Me.txtBackupPath.TabIndex = 1
        Me.txtBackupPath.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.AnyCase
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Location = New System.Drawing.Point(11, 10)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(59, 17)
        Me.LabelDCS1.TabIndex = 2
        Me.LabelDCS1.Text = "File Path:"
        '
        'btnbrowsebackup1
        '
        Me.btnbrowsebackup1.FlatAppearance.BorderSize = 0
        Me.btnbrowsebackup1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbrowsebackup1.Image = My.Resources.Resources.Folder_Search_WF
        Me.btnbrowsebackup1.Location = New System.Drawing.Point(336, 31)
        Me.btnbrowsebackup1.Name = "btnbrowsebackup1"
        Me.btnbrowsebackup1.Size = New System.Drawing.Size(43, 20)
        Me.btnbrowsebackup1.TabIndex = 12
        Me.btnbrowsebackup1.UseVisualStyleBackColor = True
        '
        'dgvfiles
        '
        Me.dgvfiles.AllowUserToAddRows = False
        Me.dgvfiles.AllowUserToDeleteRows = False
        Me.dgvfiles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvfiles.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvfiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvfiles.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvfiles.Location = New System.Drawing.Point(11, 78)
        Me.dgvfiles.MultiSelect = False
        Me.dgvfiles.Name = "dgvfiles"
        Me.dgvfiles.ReadOnly = True
        Me.dgvfiles.RowHeadersVisible = False
        Me.dgvfiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvfiles.ShowEditingIcon = False
        Me.dgvfiles.Size = New System.Drawing.Size(646, 198)
        Me.dgvfiles.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(368, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Pending Export / Import Files in the Directory && Sub Directory"
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanelDCS1.ColumnCount = 4
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS2, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS3, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS4, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS5, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS6, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS7, 2, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS8, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS9, 2, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS10, 2, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS11, 2, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtSourceCompany, 1, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtExeVErsion, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtVoucherType, 1, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtFeatures, 1, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtWarnings, 1, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtVchDate, 3, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtVchNo, 3, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtNoOfItems, 3, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtvchValue, 3, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtCompatiable, 3, 4)
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(11, 304)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 5
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(646, 154)
        Me.TableLayoutPanelDCS1.TabIndex = 15
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS2.Location = New System.Drawing.Point(1, 1)
        Me.LabelDCS2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(160, 29)
        Me.LabelDCS2.TabIndex = 0
        Me.LabelDCS2.Text = "Source Company"
        Me.LabelDCS2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS3.Location = New System.Drawing.Point(1, 31)
        Me.LabelDCS3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(160, 29)
        Me.LabelDCS3.TabIndex = 0
        Me.LabelDCS3.Text = "Source Exe Version"
        Me.LabelDCS3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS4.Location = New System.Drawing.Point(1, 61)
        Me.LabelDCS4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(160, 29)
        Me.LabelDCS4.TabIndex = 0
        Me.LabelDCS4.Text = "VoucherType"
        Me.LabelDCS4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS5.Location = New System.Drawing.Point(1, 91)
        Me.LabelDCS5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(160, 29)
        Me.LabelDCS5.TabIndex = 0
        Me.LabelDCS5.Text = "Status(Imported/Waiting)"
        Me.LabelDCS5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS6.Location = New System.Drawing.Point(1, 121)
        Me.LabelDCS6.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(160, 32)
        Me.LabelDCS6.TabIndex = 0
        Me.LabelDCS6.Text = "Warnings"
        Me.LabelDCS6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS7.Location = New System.Drawing.Point(323, 1)
        Me.LabelDCS7.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(160, 29)
        Me.LabelDCS7.TabIndex = 0
        Me.LabelDCS7.Text = "Vch Date"
        Me.LabelDCS7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS8.Location = New System.Drawing.Point(323, 31)
        Me.LabelDCS8.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(160, 29)
        Me.LabelDCS8.TabIndex = 0
        Me.LabelDCS8.Text = "Voucher No"
        Me.LabelDCS8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS9
        '
        Me.LabelDCS9.AutoSize = True
        Me.LabelDCS9.DisableRightButtonSwap = False
        Me.LabelDCS9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS9.Location = New System.Drawing.Point(323, 61)
        Me.LabelDCS9.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS9.Name = "LabelDCS9"
        Me.LabelDCS9.SecondaryText = Nothing
        Me.LabelDCS9.Size = New System.Drawing.Size(160, 29)
        Me.LabelDCS9.TabIndex = 0
        Me.LabelDCS9.Text = "Number Of Items"
        Me.LabelDCS9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS10
        '
        Me.LabelDCS10.AutoSize = True
        Me.LabelDCS10.DisableRightButtonSwap = False
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS10.Location = New System.Drawing.Point(323, 91)
        Me.LabelDCS10.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.SecondaryText = Nothing
        Me.LabelDCS10.Size = New System.Drawing.Size(160, 29)
        Me.LabelDCS10.TabIndex = 0
        Me.LabelDCS10.Text = "Voucher Value"
        Me.LabelDCS10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDCS11
        '
        Me.LabelDCS11.AutoSize = True
        Me.LabelDCS11.DisableRightButtonSwap = False
        Me.LabelDCS11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS11.Location = New System.Drawing.Point(323, 121)
        Me.LabelDCS11.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDCS11.Name = "LabelDCS11"
        Me.LabelDCS11.SecondaryText = Nothing
        Me.LabelDCS11.Size = New System.Drawing.Size(160, 32)
        Me.LabelDCS11.TabIndex = 0
        Me.LabelDCS11.Text = "..."
        Me.LabelDCS11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSourceCompany
        '
        Me.txtSourceCompany.AutoSize = True
        Me.txtSourceCompany.BackColor = System.Drawing.Color.White
        Me.txtSourceCompany.DisableRightButtonSwap = False
        Me.txtSourceCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSourceCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtSourceCompany.Location = New System.Drawing.Point(165, 4)
        Me.txtSourceCompany.Margin = New System.Windows.Forms.Padding(3)
        Me.txtSourceCompany.Name = "txtSourceCompany"
        Me.txtSourceCompany.SecondaryText = Nothing
        Me.txtSourceCompany.Size = New System.Drawing.Size(154, 23)
        Me.txtSourceCompany.TabIndex = 1
        Me.txtSourceCompany.Text = "00"
        Me.txtSourceCompany.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtExeVErsion
        '
        Me.txtExeVErsion.AutoSize = True
        Me.txtExeVErsion.BackColor = System.Drawing.Color.White
        Me.txtExeVErsion.DisableRightButtonSwap = False
        Me.txtExeVErsion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExeVErsion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtExeVErsion.Location = New System.Drawing.Point(165, 34)
        Me.txtExeVErsion.Margin = New System.Windows.Forms.Padding(3)
        Me.txtExeVErsion.Name = "txtExeVErsion"
        Me.txtExeVErsion.SecondaryText = Nothing
        Me.txtExeVErsion.Size = New System.Drawing.Size(154, 23)
        Me.txtExeVErsion.TabIndex = 1
        Me.txtExeVErsion.Text = "00"
        Me.txtExeVErsion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtVoucherType
        '
        Me.txtVoucherType.AutoSize = True
        Me.txtVoucherType.BackColor = System.Drawing.Color.White
        Me.txtVoucherType.DisableRightButtonSwap = False
        Me.txtVoucherType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVoucherType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtVoucherType.Location = New System.Drawing.Point(165, 64)
        Me.txtVoucherType.Margin = New System.Windows.Forms.Padding(3)
        Me.txtVoucherType.Name = "txtVoucherType"
        Me.txtVoucherType.SecondaryText = Nothing
        Me.txtVoucherType.Size = New System.Drawing.Size(154, 23)
        Me.txtVoucherType.TabIndex = 1
        Me.txtVoucherType.Text = "00"
        Me.txtVoucherType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFeatures
        '
        Me.txtFeatures.AutoSize = True
        Me.txtFeatures.BackColor = System.Drawing.Color.White
        Me.txtFeatures.DisableRightButtonSwap = False
        Me.txtFeatures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFeatures.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtFeatures.Location = New System.Drawing.Point(165, 94)
        Me.txtFeatures.Margin = New System.Windows.Forms.Padding(3)
        Me.txtFeatures.Name = "txtFeatures"
        Me.txtFeatures.SecondaryText = Nothing
        Me.txtFeatures.Size = New System.Drawing.Size(154, 23)
        Me.txtFeatures.TabIndex = 1
        Me.txtFeatures.Text = "00"
        Me.txtFeatures.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtWarnings
        '
        Me.txtWarnings.AutoSize = True
        Me.txtWarnings.BackColor = System.Drawing.Color.White
        Me.txtWarnings.DisableRightButtonSwap = False
        Me.txtWarnings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWarnings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtWarnings.Location = New System.Drawing.Point(165, 124)
        Me.txtWarnings.Margin = New System.Windows.Forms.Padding(3)
        Me.txtWarnings.Name = "txtWarnings"
        Me.txtWarnings.SecondaryText = Nothing
        Me.txtWarnings.Size = New System.Drawing.Size(154, 26)
        Me.txtWarnings.TabIndex = 1
        Me.txtWarnings.Text = "00"
        Me.txtWarnings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtVchDate
        '
        Me.txtVchDate.AutoSize = True
        Me.txtVchDate.BackColor = System.Drawing.Color.White
        Me.txtVchDate.DisableRightButtonSwap = False
        Me.txtVchDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVchDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtVchDate.Location = New System.Drawing.Point(487, 4)
        Me.txtVchDate.Margin = New System.Windows.Forms.Padding(3)
        Me.txtVchDate.Name = "txtVchDate"
        Me.txtVchDate.SecondaryText = Nothing
        Me.txtVchDate.Size = New System.Drawing.Size(155, 23)
        Me.txtVchDate.TabIndex = 1
        Me.txtVchDate.Text = "00"
        Me.txtVchDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtVchNo
        '
        Me.txtVchNo.AutoSize = True
        Me.txtVchNo.BackColor = System.Drawing.Color.White
        Me.txtVchNo.DisableRightButtonSwap = False
        Me.txtVchNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVchNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtVchNo.Location = New System.Drawing.Point(487, 34)
        Me.txtVchNo.Margin = New System.Windows.Forms.Padding(3)
        Me.txtVchNo.Name = "txtVchNo"
        Me.txtVchNo.SecondaryText = Nothing
        Me.txtVchNo.Size = New System.Drawing.Size(155, 23)
        Me.txtVchNo.TabIndex = 1
        Me.txtVchNo.Text = "00"
        Me.txtVchNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNoOfItems
        '
        Me.txtNoOfItems.AutoSize = True
        Me.txtNoOfItems.BackColor = System.Drawing.Color.White
        Me.txtNoOfItems.DisableRightButtonSwap = False
        Me.txtNoOfItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNoOfItems.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtNoOfItems.Location = New System.Drawing.Point(487, 64)
        Me.txtNoOfItems.Margin = New System.Windows.Forms.Padding(3)
        Me.txtNoOfItems.Name = "txtNoOfItems"
        Me.txtNoOfItems.SecondaryText = Nothing
        Me.txtNoOfItems.Size = New System.Drawing.Size(155, 23)
        Me.txtNoOfItems.TabIndex = 1
        Me.txtNoOfItems.Text = "00"
        Me.txtNoOfItems.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtvchValue
        '
        Me.txtvchValue.AutoSize = True
        Me.txtvchValue.BackColor = System.Drawing.Color.White
        Me.txtvchValue.DisableRightButtonSwap = False
        Me.txtvchValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvchValue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtvchValue.Location = New System.Drawing.Point(487, 94)
        Me.txtvchValue.Margin = New System.Windows.Forms.Padding(3)
        Me.txtvchValue.Name = "txtvchValue"
        Me.txtvchValue.SecondaryText = Nothing
        Me.txtvchValue.Size = New System.Drawing.Size(155, 23)
        Me.txtvchValue.TabIndex = 1
        Me.txtvchValue.Text = "00"
        Me.txtvchValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCompatiable
        '
        Me.txtCompatiable.AutoSize = True
        Me.txtCompatiable.BackColor = System.Drawing.Color.White
        Me.txtCompatiable.DisableRightButtonSwap = False
        Me.txtCompatiable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCompatiable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtCompatiable.Location = New System.Drawing.Point(487, 124)
        Me.txtCompatiable.Margin = New System.Windows.Forms.Padding(3)
        Me.txtCompatiable.Name = "txtCompatiable"
        Me.txtCompatiable.SecondaryText = Nothing
        Me.txtCompatiable.Size = New System.Drawing.Size(155, 26)
        Me.txtCompatiable.TabIndex = 1
        Me.txtCompatiable.Text = "00"
        Me.txtCompatiable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.CloseWF
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(541, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 37)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Close"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblTimeOrder
        '
        Me.lblTimeOrder.BackColor = System.Drawing.Color.Gray
        Me.lblTimeOrder.DisableRightButtonSwap = False
        Me.lblTimeOrder.ForeColor = System.Drawing.Color.White
        Me.lblTimeOrder.Location = New System.Drawing.Point(11, 284)
        Me.lblTimeOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTimeOrder.Name = "lblTimeOrder"
        Me.lblTimeOrder.SecondaryText = Nothing
        Me.lblTimeOrder.Size = New System.Drawing.Size(644, 18)
        Me.lblTimeOrder.TabIndex = 17
        Me.lblTimeOrder.Text = "Voucher Snapshot"
        '
        'chkSrateasPrate
        '
        Me.chkSrateasPrate.AutoSize = True
        Me.chkSrateasPrate.Location = New System.Drawing.Point(446, 51)
        Me.chkSrateasPrate.Name = "chkSrateasPrate"
        Me.chkSrateasPrate.Size = New System.Drawing.Size(171, 21)
        Me.chkSrateasPrate.TabIndex = 18
        Me.chkSrateasPrate.Text = "Convert S Rate as P Rate"
        Me.chkSrateasPrate.UseVisualStyleBackColor = True
        Me.chkSrateasPrate.Visible = False
        '
        'frmImportExportJson
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 470)
        Me.Controls.Add(Me.chkSrateasPrate)
        Me.Controls.Add(Me.lblTimeOrder)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.dgvfiles)
        Me.Controls.Add(Me.btnbrowsebackup1)
        Me.Controls.Add(Me.LabelDCS1)
        Me.Controls.Add(Me.txtBackupPath)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmImportExportJson"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmImportExportJson"
        CType(Me.dgvfiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtBackupPath As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents btnbrowsebackup1 As Button
    Friend WithEvents btnExport As Button
    Friend WithEvents dgvfiles As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS10 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents txtSourceCompany As DCSCustomControls.LabelDCS
    Friend WithEvents txtExeVErsion As DCSCustomControls.LabelDCS
    Friend WithEvents txtVoucherType As DCSCustomControls.LabelDCS
    Friend WithEvents txtFeatures As DCSCustomControls.LabelDCS
    Friend WithEvents txtWarnings As DCSCustomControls.LabelDCS
    Friend WithEvents txtVchDate As DCSCustomControls.LabelDCS
    Friend WithEvents txtVchNo As DCSCustomControls.LabelDCS
    Friend WithEvents txtNoOfItems As DCSCustomControls.LabelDCS
    Friend WithEvents txtvchValue As DCSCustomControls.LabelDCS
    Friend WithEvents txtCompatiable As DCSCustomControls.LabelDCS
    Friend WithEvents Button1 As Button
    Friend WithEvents lblTimeOrder As DCSCustomControls.LabelDCS
    Friend WithEvents chkSrateasPrate As CheckBox
End Class
