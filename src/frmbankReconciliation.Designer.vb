<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmbankReconciliation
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
        Me.tlpGrid = New DCSCustomControls.TableLayoutPanelDCS()
        Me.dgvDetails = New System.Windows.Forms.DataGridView()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.dgvICICI = New System.Windows.Forms.DataGridView()
        Me.txtSearch = New DCSCustomControls.TextBoxDCS()
        Me.btnImportBankStatement = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.trvMain = New System.Windows.Forms.TreeView()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.cbolistcriteria = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.lbllistcri = New DCSCustomControls.LabelDCS()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.dtpto = New DCSCustomControls.DateTimePickerDCS()
        Me.cboLedger = New DCSCustomControls.ComboBoxDCS()
        Me.dtpfrom = New DCSCustomControls.DateTimePickerDCS()
        Me.lblIFSCCode = New DCSCustomControls.LabelDCS()
        Me.lblAccountNo = New DCSCustomControls.LabelDCS()
        Me.lblMatching = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtSWClosingBalance = New DCSCustomControls.LabelDCS()
        Me.txtSWOpeningBalance = New DCSCustomControls.LabelDCS()
        Me.txtSWClosingBalanceLabel = New DCSCustomControls.LabelDCS()
        Me.LabelDCS10 = New DCSCustomControls.LabelDCS()
        Me.txtOpeningBalance = New DCSCustomControls.LabelDCS()
        Me.LabelDCS5 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS6 = New DCSCustomControls.LabelDCS()
        Me.txtclosingBalance = New DCSCustomControls.LabelDCS()
        Me.LabelDCS8 = New DCSCustomControls.LabelDCS()
        Me.txtPending = New DCSCustomControls.LabelDCS()
        Me.LabelDCS7 = New DCSCustomControls.LabelDCS()
        Me.txtTotalReconciled = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.tlpGrid.SuspendLayout()
        CType(Me.dgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvICICI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDCS3.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 5
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.88014!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.06111!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.02938!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.02938!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 124.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tlpGrid, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.trvMain, 4, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.BtnClose, 4, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnSave, 4, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS3, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS4, 0, 2)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 4
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(852, 511)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'tlpGrid
        '
        Me.tlpGrid.ColumnCount = 2
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.tlpGrid, 4)
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.33333!))
        Me.tlpGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.66667!))
        Me.tlpGrid.Controls.Add(Me.dgvDetails, 0, 1)
        Me.tlpGrid.Controls.Add(Me.LabelDCS4, 0, 0)
        Me.tlpGrid.Controls.Add(Me.dgvICICI, 0, 3)
        Me.tlpGrid.Controls.Add(Me.txtSearch, 1, 0)
        Me.tlpGrid.Controls.Add(Me.btnImportBankStatement, 1, 2)
        Me.tlpGrid.Controls.Add(Me.LinkLabel1, 0, 2)
        Me.tlpGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpGrid.Location = New System.Drawing.Point(3, 58)
        Me.tlpGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpGrid.Name = "tlpGrid"
        Me.tlpGrid.RowCount = 4
        Me.tlpGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.tlpGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpGrid.Size = New System.Drawing.Size(720, 382)
        Me.tlpGrid.TabIndex = 0
        '
        'dgvDetails
        '
        Me.dgvDetails.AllowUserToAddRows = False
        Me.dgvDetails.AllowUserToDeleteRows = False
        Me.dgvDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDetails.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlpGrid.SetColumnSpan(Me.dgvDetails, 2)
        Me.dgvDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvDetails.Location = New System.Drawing.Point(3, 32)
        Me.dgvDetails.MultiSelect = False
        Me.dgvDetails.Name = "dgvDetails"
        Me.dgvDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetails.Size = New System.Drawing.Size(714, 154)
        Me.dgvDetails.TabIndex = 5
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS4.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(413, 29)
        Me.LabelDCS4.TabIndex = 6
        Me.LabelDCS4.Text = "Bank Statement as per Our Books"
        Me.LabelDCS4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'dgvICICI
        '
        Me.dgvICICI.AllowUserToAddRows = False
        Me.dgvICICI.AllowUserToDeleteRows = False
        Me.dgvICICI.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvICICI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tlpGrid.SetColumnSpan(Me.dgvICICI, 2)
        Me.dgvICICI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvICICI.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvICICI.Location = New System.Drawing.Point(3, 225)
        Me.dgvICICI.MultiSelect = False
        Me.dgvICICI.Name = "dgvICICI"
        Me.dgvICICI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvICICI.Size = New System.Drawing.Size(714, 154)
        Me.dgvICICI.TabIndex = 8
        '
        'txtSearch
        '
        Me.txtSearch.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.NoControl
        Me.txtSearch.DecimalPlaces = 0
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtSearch.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.txtSearch.FocusForeColor = System.Drawing.Color.Black
        Me.txtSearch.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSearch.ForeColor = System.Drawing.Color.Silver
        Me.txtSearch.InlineText = "Search in All bank statements Anywhere"
        Me.txtSearch.IsNegativeAllowed = False
        Me.txtSearch.Location = New System.Drawing.Point(422, 3)
        Me.txtSearch.MaxLines = 0.0R
        Me.txtSearch.MaxValue = 0.0R
        Me.txtSearch.MinValue = 0.0R
        Me.txtSearch.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.ShowSearchButton = False
        Me.txtSearch.Size = New System.Drawing.Size(295, 25)
        Me.txtSearch.SuppressNavigation = False
        Me.txtSearch.TabIndex = 9
        Me.txtSearch.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'btnImportBankStatement
        '
        Me.btnImportBankStatement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImportBankStatement.FlatAppearance.BorderSize = 0
        Me.btnImportBankStatement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportBankStatement.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportBankStatement.Location = New System.Drawing.Point(419, 189)
        Me.btnImportBankStatement.Margin = New System.Windows.Forms.Padding(0)
        Me.btnImportBankStatement.Name = "btnImportBankStatement"
        Me.btnImportBankStatement.Size = New System.Drawing.Size(301, 33)
        Me.btnImportBankStatement.TabIndex = 10
        Me.btnImportBankStatement.Text = "Import Bank Statement from Excel"
        Me.btnImportBankStatement.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LinkLabel1.Location = New System.Drawing.Point(3, 205)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(413, 17)
        Me.LinkLabel1.TabIndex = 11
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Bank Statement as per Bank Books"
        '
        'trvMain
        '
        Me.trvMain.BackColor = System.Drawing.Color.MediumTurquoise
        Me.trvMain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvMain.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvMain.FullRowSelect = True
        Me.trvMain.HideSelection = False
        Me.trvMain.HotTracking = True
        Me.trvMain.Location = New System.Drawing.Point(729, 57)
        Me.trvMain.Name = "trvMain"
        Me.trvMain.ShowLines = False
        Me.trvMain.ShowRootLines = False
        Me.trvMain.Size = New System.Drawing.Size(120, 384)
        Me.trvMain.TabIndex = 21
        '
        'BtnClose
        '
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnClose.FlatAppearance.BorderSize = 0
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClose.Location = New System.Drawing.Point(729, 481)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(120, 27)
        Me.BtnClose.TabIndex = 15
        Me.BtnClose.Text = "Close"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(729, 447)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(120, 28)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 6
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanelDCS3, 5)
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 202.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 201.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.LabelDCS1, 0, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.cbolistcriteria, 4, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.LabelDCS3, 3, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lbllistcri, 4, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.btnShow, 5, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.LabelDCS2, 2, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.dtpto, 3, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.cboLedger, 0, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.dtpfrom, 2, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblIFSCCode, 1, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblAccountNo, 1, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblMatching, 5, 0)
        Me.TableLayoutPanelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 2
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.48387!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 64.51613!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(846, 48)
        Me.TableLayoutPanelDCS3.TabIndex = 22
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(3, 0)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(196, 17)
        Me.LabelDCS1.TabIndex = 1
        Me.LabelDCS1.Text = "Bank Name"
        '
        'cbolistcriteria
        '
        Me.cbolistcriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbolistcriteria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbolistcriteria.Enabled = False
        Me.cbolistcriteria.FocusBackColor = System.Drawing.Color.White
        Me.cbolistcriteria.FocusForeColor = System.Drawing.Color.Black
        Me.cbolistcriteria.FormattingEnabled = True
        Me.cbolistcriteria.Location = New System.Drawing.Point(729, 21)
        Me.cbolistcriteria.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbolistcriteria.Name = "cbolistcriteria"
        Me.cbolistcriteria.Size = New System.Drawing.Size(1, 25)
        Me.cbolistcriteria.StrictItemSelect = False
        Me.cbolistcriteria.SuppressNavigation = False
        Me.cbolistcriteria.TabIndex = 4
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS3.Location = New System.Drawing.Point(528, 0)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(195, 17)
        Me.LabelDCS3.TabIndex = 3
        Me.LabelDCS3.Text = "ToDate"
        '
        'lbllistcri
        '
        Me.lbllistcri.AutoSize = True
        Me.lbllistcri.DisableRightButtonSwap = False
        Me.lbllistcri.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbllistcri.Location = New System.Drawing.Point(729, 0)
        Me.lbllistcri.Name = "lbllistcri"
        Me.lbllistcri.SecondaryText = Nothing
        Me.lbllistcri.Size = New System.Drawing.Size(1, 17)
        Me.lbllistcri.TabIndex = 5
        Me.lbllistcri.Text = "List Criteria"
        '
        'btnShow
        '
        Me.btnShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShow.FlatAppearance.BorderSize = 0
        Me.btnShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShow.Location = New System.Drawing.Point(729, 21)
        Me.btnShow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(114, 23)
        Me.btnShow.TabIndex = 13
        Me.btnShow.Text = "Show"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Location = New System.Drawing.Point(362, 0)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(160, 17)
        Me.LabelDCS2.TabIndex = 2
        Me.LabelDCS2.Text = "From Date"
        '
        'dtpto
        '
        Me.dtpto.CustomFormat = "dd-MMM-yyyy"
        Me.dtpto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpto.FocusBackColor = System.Drawing.Color.White
        Me.dtpto.FocusForeColor = System.Drawing.Color.Black
        Me.dtpto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpto.Location = New System.Drawing.Point(528, 21)
        Me.dtpto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpto.Name = "dtpto"
        Me.dtpto.Size = New System.Drawing.Size(195, 25)
        Me.dtpto.TabIndex = 8
        Me.dtpto.Value = New Date(2018, 12, 30, 0, 0, 0, 0)
        Me.dtpto.ValueFormatted = New Date(2018, 12, 30, 0, 0, 0, 0)
        '
        'cboLedger
        '
        Me.cboLedger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLedger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLedger.FocusBackColor = System.Drawing.Color.White
        Me.cboLedger.FocusForeColor = System.Drawing.Color.Black
        Me.cboLedger.FormattingEnabled = True
        Me.cboLedger.Location = New System.Drawing.Point(3, 21)
        Me.cboLedger.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboLedger.Name = "cboLedger"
        Me.cboLedger.Size = New System.Drawing.Size(196, 25)
        Me.cboLedger.StrictItemSelect = False
        Me.cboLedger.SuppressNavigation = False
        Me.cboLedger.TabIndex = 6
        '
        'dtpfrom
        '
        Me.dtpfrom.CustomFormat = "dd-MMM-yyyy"
        Me.dtpfrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpfrom.FocusBackColor = System.Drawing.Color.White
        Me.dtpfrom.FocusForeColor = System.Drawing.Color.Black
        Me.dtpfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfrom.Location = New System.Drawing.Point(362, 21)
        Me.dtpfrom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpfrom.Name = "dtpfrom"
        Me.dtpfrom.Size = New System.Drawing.Size(160, 25)
        Me.dtpfrom.TabIndex = 7
        Me.dtpfrom.Value = New Date(2018, 12, 30, 0, 0, 0, 0)
        Me.dtpfrom.ValueFormatted = New Date(2018, 12, 30, 0, 0, 0, 0)
        '
        'lblIFSCCode
        '
        Me.lblIFSCCode.AutoSize = True
        Me.lblIFSCCode.BackColor = System.Drawing.Color.DimGray
        Me.lblIFSCCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIFSCCode.DisableRightButtonSwap = False
        Me.lblIFSCCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIFSCCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIFSCCode.Location = New System.Drawing.Point(205, 20)
        Me.lblIFSCCode.Margin = New System.Windows.Forms.Padding(3)
        Me.lblIFSCCode.Name = "lblIFSCCode"
        Me.lblIFSCCode.SecondaryText = Nothing
        Me.lblIFSCCode.Size = New System.Drawing.Size(151, 25)
        Me.lblIFSCCode.TabIndex = 14
        Me.lblIFSCCode.Text = "Account Details"
        Me.lblIFSCCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAccountNo
        '
        Me.lblAccountNo.AutoSize = True
        Me.lblAccountNo.DisableRightButtonSwap = False
        Me.lblAccountNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAccountNo.Location = New System.Drawing.Point(205, 0)
        Me.lblAccountNo.Name = "lblAccountNo"
        Me.lblAccountNo.SecondaryText = Nothing
        Me.lblAccountNo.Size = New System.Drawing.Size(151, 17)
        Me.lblAccountNo.TabIndex = 15
        Me.lblAccountNo.Text = "Bank Account  Details"
        Me.lblAccountNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMatching
        '
        Me.lblMatching.AutoSize = True
        Me.lblMatching.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMatching.Location = New System.Drawing.Point(729, 0)
        Me.lblMatching.Name = "lblMatching"
        Me.lblMatching.Size = New System.Drawing.Size(114, 17)
        Me.lblMatching.TabIndex = 16
        Me.lblMatching.TabStop = True
        Me.lblMatching.Text = "Match Entries"
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 6
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanelDCS4, 4)
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtSWClosingBalance, 3, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtSWOpeningBalance, 2, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtSWClosingBalanceLabel, 3, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS10, 2, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtOpeningBalance, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS5, 1, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS6, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtclosingBalance, 1, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS8, 5, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtPending, 5, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.LabelDCS7, 4, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtTotalReconciled, 4, 1)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(3, 447)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 2
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.TableLayoutPanelDCS4, 2)
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.01639!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.98361!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(720, 61)
        Me.TableLayoutPanelDCS4.TabIndex = 23
        '
        'txtSWClosingBalance
        '
        Me.txtSWClosingBalance.AutoSize = True
        Me.txtSWClosingBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSWClosingBalance.DisableRightButtonSwap = False
        Me.txtSWClosingBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSWClosingBalance.Location = New System.Drawing.Point(360, 35)
        Me.txtSWClosingBalance.Name = "txtSWClosingBalance"
        Me.txtSWClosingBalance.SecondaryText = Nothing
        Me.txtSWClosingBalance.Size = New System.Drawing.Size(113, 26)
        Me.txtSWClosingBalance.TabIndex = 24
        Me.txtSWClosingBalance.Text = "00"
        Me.txtSWClosingBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSWOpeningBalance
        '
        Me.txtSWOpeningBalance.AutoSize = True
        Me.txtSWOpeningBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSWOpeningBalance.DisableRightButtonSwap = False
        Me.txtSWOpeningBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSWOpeningBalance.Location = New System.Drawing.Point(241, 35)
        Me.txtSWOpeningBalance.Name = "txtSWOpeningBalance"
        Me.txtSWOpeningBalance.SecondaryText = Nothing
        Me.txtSWOpeningBalance.Size = New System.Drawing.Size(113, 26)
        Me.txtSWOpeningBalance.TabIndex = 23
        Me.txtSWOpeningBalance.Text = "00"
        Me.txtSWOpeningBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSWClosingBalanceLabel
        '
        Me.txtSWClosingBalanceLabel.AutoSize = True
        Me.txtSWClosingBalanceLabel.DisableRightButtonSwap = False
        Me.txtSWClosingBalanceLabel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtSWClosingBalanceLabel.Location = New System.Drawing.Point(360, 1)
        Me.txtSWClosingBalanceLabel.Name = "txtSWClosingBalanceLabel"
        Me.txtSWClosingBalanceLabel.SecondaryText = Nothing
        Me.txtSWClosingBalanceLabel.Size = New System.Drawing.Size(113, 34)
        Me.txtSWClosingBalanceLabel.TabIndex = 22
        Me.txtSWClosingBalanceLabel.Text = "Sw Statement Closing"
        Me.txtSWClosingBalanceLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LabelDCS10
        '
        Me.LabelDCS10.AutoSize = True
        Me.LabelDCS10.DisableRightButtonSwap = False
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS10.Location = New System.Drawing.Point(241, 1)
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.SecondaryText = Nothing
        Me.LabelDCS10.Size = New System.Drawing.Size(113, 34)
        Me.LabelDCS10.TabIndex = 21
        Me.LabelDCS10.Text = "SW Statement Opening"
        Me.LabelDCS10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtOpeningBalance
        '
        Me.txtOpeningBalance.AutoSize = True
        Me.txtOpeningBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOpeningBalance.DisableRightButtonSwap = False
        Me.txtOpeningBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOpeningBalance.Location = New System.Drawing.Point(3, 35)
        Me.txtOpeningBalance.Name = "txtOpeningBalance"
        Me.txtOpeningBalance.SecondaryText = Nothing
        Me.txtOpeningBalance.Size = New System.Drawing.Size(113, 26)
        Me.txtOpeningBalance.TabIndex = 17
        Me.txtOpeningBalance.Text = "00"
        Me.txtOpeningBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDCS5
        '
        Me.LabelDCS5.AutoSize = True
        Me.LabelDCS5.DisableRightButtonSwap = False
        Me.LabelDCS5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS5.Location = New System.Drawing.Point(122, 1)
        Me.LabelDCS5.Name = "LabelDCS5"
        Me.LabelDCS5.SecondaryText = Nothing
        Me.LabelDCS5.Size = New System.Drawing.Size(113, 34)
        Me.LabelDCS5.TabIndex = 10
        Me.LabelDCS5.Text = "Bank Statement Closing"
        Me.LabelDCS5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LabelDCS6
        '
        Me.LabelDCS6.AutoSize = True
        Me.LabelDCS6.DisableRightButtonSwap = False
        Me.LabelDCS6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS6.Location = New System.Drawing.Point(3, 1)
        Me.LabelDCS6.Name = "LabelDCS6"
        Me.LabelDCS6.SecondaryText = Nothing
        Me.LabelDCS6.Size = New System.Drawing.Size(113, 34)
        Me.LabelDCS6.TabIndex = 11
        Me.LabelDCS6.Text = "Bank Statement Opening"
        Me.LabelDCS6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtclosingBalance
        '
        Me.txtclosingBalance.AutoSize = True
        Me.txtclosingBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtclosingBalance.DisableRightButtonSwap = False
        Me.txtclosingBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtclosingBalance.Location = New System.Drawing.Point(122, 35)
        Me.txtclosingBalance.Name = "txtclosingBalance"
        Me.txtclosingBalance.SecondaryText = Nothing
        Me.txtclosingBalance.Size = New System.Drawing.Size(113, 26)
        Me.txtclosingBalance.TabIndex = 18
        Me.txtclosingBalance.Text = "00"
        Me.txtclosingBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS8.Location = New System.Drawing.Point(598, 18)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(119, 17)
        Me.LabelDCS8.TabIndex = 16
        Me.LabelDCS8.Text = "Pending Total"
        Me.LabelDCS8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtPending
        '
        Me.txtPending.AutoSize = True
        Me.txtPending.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPending.DisableRightButtonSwap = False
        Me.txtPending.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPending.Location = New System.Drawing.Point(598, 35)
        Me.txtPending.Name = "txtPending"
        Me.txtPending.SecondaryText = Nothing
        Me.txtPending.Size = New System.Drawing.Size(119, 26)
        Me.txtPending.TabIndex = 20
        Me.txtPending.Text = "00"
        Me.txtPending.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS7.Location = New System.Drawing.Point(479, 18)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(113, 17)
        Me.LabelDCS7.TabIndex = 12
        Me.LabelDCS7.Text = "Reconciled Total"
        Me.LabelDCS7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtTotalReconciled
        '
        Me.txtTotalReconciled.AutoSize = True
        Me.txtTotalReconciled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalReconciled.DisableRightButtonSwap = False
        Me.txtTotalReconciled.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTotalReconciled.Location = New System.Drawing.Point(479, 35)
        Me.txtTotalReconciled.Name = "txtTotalReconciled"
        Me.txtTotalReconciled.SecondaryText = Nothing
        Me.txtTotalReconciled.Size = New System.Drawing.Size(113, 26)
        Me.txtTotalReconciled.TabIndex = 19
        Me.txtTotalReconciled.Text = "00"
        Me.txtTotalReconciled.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmbankReconciliation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 511)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbankReconciliation"
        Me.Text = "BankReconciliation"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.tlpGrid.ResumeLayout(False)
        Me.tlpGrid.PerformLayout()
        CType(Me.dgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvICICI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpGrid As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents cbolistcriteria As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lbllistcri As DCSCustomControls.LabelDCS
    Friend WithEvents cboLedger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents dtpfrom As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpto As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    Friend WithEvents txtOpeningBalance As DCSCustomControls.LabelDCS
    Friend WithEvents txtclosingBalance As DCSCustomControls.LabelDCS
    Friend WithEvents txtTotalReconciled As DCSCustomControls.LabelDCS
    Friend WithEvents txtPending As DCSCustomControls.LabelDCS
    Friend WithEvents trvMain As System.Windows.Forms.TreeView
    Friend WithEvents dgvDetails As System.Windows.Forms.DataGridView
    Friend WithEvents dgvICICI As System.Windows.Forms.DataGridView
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblAccountNo As DCSCustomControls.LabelDCS
    Friend WithEvents lblIFSCCode As DCSCustomControls.LabelDCS
    Friend WithEvents txtSearch As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanelDCS4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtSWClosingBalance As DCSCustomControls.LabelDCS
    Friend WithEvents txtSWOpeningBalance As DCSCustomControls.LabelDCS
    Friend WithEvents txtSWClosingBalanceLabel As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS10 As DCSCustomControls.LabelDCS
    Friend WithEvents lblMatching As System.Windows.Forms.LinkLabel
    Friend WithEvents btnImportBankStatement As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
