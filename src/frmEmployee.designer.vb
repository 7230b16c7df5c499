Partial Class frmEmployee
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tblMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TableLayoutPanelDCS5 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.tgsDeactivate = New JCS.ToggleSwitch()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lbtnCreateUserAccount = New System.Windows.Forms.LinkLabel()
        Me.tbcEmployee = New System.Windows.Forms.TabControl()
        Me.tbpGeneral = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblName = New DCSCustomControls.LabelDCS()
        Me.txtName = New DCSCustomControls.TextBoxDCS()
        Me.lblEmpcode = New DCSCustomControls.LabelDCS()
        Me.txtAddress = New DCSCustomControls.TextBoxDCS()
        Me.lblAddress = New DCSCustomControls.LabelDCS()
        Me.txtEmpCode = New DCSCustomControls.TextBoxDCS()
        Me.lblPhoneNumber = New DCSCustomControls.LabelDCS()
        Me.txtPhone = New DCSCustomControls.TextBoxDCS()
        Me.lblPassword = New DCSCustomControls.LabelDCS()
        Me.txtpwd = New DCSCustomControls.TextBoxDCS()
        Me.lblCategory = New DCSCustomControls.LabelDCS()
        Me.cmbEmployeeeCategory = New DCSCustomControls.ComboBoxDCS()
        Me.lblCreateStaffLedger = New DCSCustomControls.LabelDCS()
        Me.tgsStaffLedger = New JCS.ToggleSwitch()
        Me.lblSalesMan = New DCSCustomControls.LabelDCS()
        Me.tgsSalesMan = New JCS.ToggleSwitch()
        Me.lblDesignation = New DCSCustomControls.LabelDCS()
        Me.txtDesignation = New DCSCustomControls.TextBoxDCS()
        Me.btnDeletePhoto = New System.Windows.Forms.Button()
        Me.lblEnrollNo = New DCSCustomControls.LabelDCS()
        Me.txtEnrollment = New DCSCustomControls.TextBoxDCS()
        Me.pbEmployee = New System.Windows.Forms.PictureBox()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.tbpofficial = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblPensionAccNo = New DCSCustomControls.LabelDCS()
        Me.txtPensionAccNo = New DCSCustomControls.TextBoxDCS()
        Me.lblGSLIAccNo = New DCSCustomControls.LabelDCS()
        Me.txtGSLIAccNo = New DCSCustomControls.TextBoxDCS()
        Me.lblGPFAccNo = New DCSCustomControls.LabelDCS()
        Me.txtGpfAccNo = New DCSCustomControls.TextBoxDCS()
        Me.lblInsuranceCompany = New DCSCustomControls.LabelDCS()
        Me.txtInsuranceCompany = New DCSCustomControls.TextBoxDCS()
        Me.lblInsuranceDateOfMaturity = New DCSCustomControls.LabelDCS()
        Me.dtpInsDateofMaturity = New DCSCustomControls.DateTimePickerDCS()
        Me.lblDateOFINcriment = New DCSCustomControls.LabelDCS()
        Me.dtpDOI = New DCSCustomControls.DateTimePickerDCS()
        Me.lblDateofRetirement = New DCSCustomControls.LabelDCS()
        Me.dtpDateofRetirement = New DCSCustomControls.DateTimePickerDCS()
        Me.txtGroupInsSchedNo = New DCSCustomControls.TextBoxDCS()
        Me.lblGroupInsSchedNo = New DCSCustomControls.LabelDCS()
        Me.txtInsurancemonthlypremium = New DCSCustomControls.TextBoxDCS()
        Me.lblInsMonthlyPremium = New DCSCustomControls.LabelDCS()
        Me.lblInsurancePolicyNo = New DCSCustomControls.LabelDCS()
        Me.lblDateOfJoin = New DCSCustomControls.LabelDCS()
        Me.dtpDOJ = New DCSCustomControls.DateTimePickerDCS()
        Me.lblDOB = New DCSCustomControls.LabelDCS()
        Me.dtpDOB = New DCSCustomControls.DateTimePickerDCS()
        Me.txtInsurancePolicyNo = New DCSCustomControls.TextBoxDCS()
        Me.lblDateofPromotion = New DCSCustomControls.LabelDCS()
        Me.dtpDateOfPromtotion = New DCSCustomControls.DateTimePickerDCS()
        Me.lblRetiredEmployeescant = New DCSCustomControls.LabelDCS()
        Me.tbpPayterms = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtCommissionAmt = New DCSCustomControls.TextBoxDCS()
        Me.txtCommision = New DCSCustomControls.TextBoxDCS()
        Me.txtTargetAmountForIncentive = New DCSCustomControls.TextBoxDCS()
        Me.cmbEmployeeLedger = New DCSCustomControls.ComboBoxDCS()
        Me.txtSortID = New DCSCustomControls.TextBoxDCS()
        Me.txtPermissibleHolidays = New DCSCustomControls.TextBoxDCS()
        Me.lblSalaryPerMonth = New DCSCustomControls.LabelDCS()
        Me.lblPermissibleHolyday = New DCSCustomControls.LabelDCS()
        Me.lblSortID = New DCSCustomControls.LabelDCS()
        Me.lblEmployeeLedger = New DCSCustomControls.LabelDCS()
        Me.lblTargetAmountForIncentive = New DCSCustomControls.LabelDCS()
        Me.lblIncentive = New DCSCustomControls.LabelDCS()
        Me.txtSalaryPerMonth = New DCSCustomControls.TextBoxDCS()
        Me.txtIncentives = New DCSCustomControls.TextBoxDCS()
        Me.lblCommission = New DCSCustomControls.LabelDCS()
        Me.lblCommisionAmount = New DCSCustomControls.LabelDCS()
        Me.tbpPersonal = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblQualification = New DCSCustomControls.LabelDCS()
        Me.txtQualification = New DCSCustomControls.TextBoxDCS()
        Me.tgsMaritalStatus = New JCS.ToggleSwitch()
        Me.lblMaritalstatus = New DCSCustomControls.LabelDCS()
        Me.lblSex = New DCSCustomControls.LabelDCS()
        Me.txtNoOfFamilyMembers = New DCSCustomControls.TextBoxDCS()
        Me.lblNominee = New DCSCustomControls.LabelDCS()
        Me.txtNominee = New DCSCustomControls.TextBoxDCS()
        Me.lblNoOFFamilyMembers = New DCSCustomControls.LabelDCS()
        Me.lblFathersName = New DCSCustomControls.LabelDCS()
        Me.lblSpouse = New DCSCustomControls.LabelDCS()
        Me.txtFathersName = New DCSCustomControls.TextBoxDCS()
        Me.txtSpouseName = New DCSCustomControls.TextBoxDCS()
        Me.lblSpouseEmployed = New DCSCustomControls.LabelDCS()
        Me.lblOwnerOfResidence = New DCSCustomControls.LabelDCS()
        Me.tgsOwnerOfResidence = New JCS.ToggleSwitch()
        Me.tgsSpouseEmployed = New JCS.ToggleSwitch()
        Me.lblBloddGroup = New DCSCustomControls.LabelDCS()
        Me.txtBloodGroup = New DCSCustomControls.TextBoxDCS()
        Me.lblPanNo = New DCSCustomControls.LabelDCS()
        Me.txtPanNo = New DCSCustomControls.TextBoxDCS()
        Me.lblBankAccNo = New DCSCustomControls.LabelDCS()
        Me.txtBankAccNo = New DCSCustomControls.TextBoxDCS()
        Me.lblDrivingLicenceNumber = New DCSCustomControls.LabelDCS()
        Me.txtDrivingLicenceNumber = New DCSCustomControls.TextBoxDCS()
        Me.lblDrivingLicenceExpiry = New DCSCustomControls.LabelDCS()
        Me.dtpDrivingLicenceNo = New DCSCustomControls.DateTimePickerDCS()
        Me.lblPassportNo = New DCSCustomControls.LabelDCS()
        Me.txtPassportNumber = New DCSCustomControls.TextBoxDCS()
        Me.lblPassportExpiry = New DCSCustomControls.LabelDCS()
        Me.dtpPassportExpiry = New DCSCustomControls.DateTimePickerDCS()
        Me.cmbgender = New DCSCustomControls.ComboBoxDCS()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tblMain.SuspendLayout()
        Me.TableLayoutPanelDCS5.SuspendLayout()
        Me.tbcEmployee.SuspendLayout()
        Me.tbpGeneral.SuspendLayout()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        CType(Me.pbEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpofficial.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.tbpPayterms.SuspendLayout()
        Me.TableLayoutPanelDCS3.SuspendLayout()
        Me.tbpPersonal.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblMain
        '
        Me.tblMain.ColumnCount = 1
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.Controls.Add(Me.TableLayoutPanelDCS5, 0, 1)
        Me.tblMain.Controls.Add(Me.tbcEmployee, 0, 0)
        Me.tblMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblMain.Location = New System.Drawing.Point(0, 0)
        Me.tblMain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tblMain.Name = "tblMain"
        Me.tblMain.RowCount = 2
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblMain.Size = New System.Drawing.Size(656, 605)
        Me.tblMain.TabIndex = 0
        '
        'TableLayoutPanelDCS5
        '
        Me.TableLayoutPanelDCS5.ColumnCount = 2
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.92738!))
        Me.TableLayoutPanelDCS5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.07262!))
        Me.TableLayoutPanelDCS5.Controls.Add(Me.tgsDeactivate, 0, 0)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnSave, 0, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.btnClose, 1, 1)
        Me.TableLayoutPanelDCS5.Controls.Add(Me.lbtnCreateUserAccount, 1, 0)
        Me.TableLayoutPanelDCS5.Location = New System.Drawing.Point(3, 488)
        Me.TableLayoutPanelDCS5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS5.Name = "TableLayoutPanelDCS5"
        Me.TableLayoutPanelDCS5.RowCount = 2
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.75!))
        Me.TableLayoutPanelDCS5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 56.25!))
        Me.TableLayoutPanelDCS5.Size = New System.Drawing.Size(301, 113)
        Me.TableLayoutPanelDCS5.TabIndex = 3
        '
        'tgsDeactivate
        '
        Me.tgsDeactivate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsDeactivate.Location = New System.Drawing.Point(3, 4)
        Me.tgsDeactivate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tgsDeactivate.Name = "tgsDeactivate"
        Me.tgsDeactivate.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsDeactivate.OffText = "Deactive"
        Me.tgsDeactivate.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsDeactivate.OnText = "Active"
        Me.tgsDeactivate.Size = New System.Drawing.Size(135, 41)
        Me.tgsDeactivate.TabIndex = 48
        Me.tgsDeactivate.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 54)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(135, 54)
        Me.btnSave.TabIndex = 50
        Me.btnSave.Text = "&Save[F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(144, 54)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(154, 54)
        Me.btnClose.TabIndex = 51
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lbtnCreateUserAccount
        '
        Me.lbtnCreateUserAccount.AutoSize = True
        Me.lbtnCreateUserAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbtnCreateUserAccount.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lbtnCreateUserAccount.LinkColor = System.Drawing.Color.Black
        Me.lbtnCreateUserAccount.Location = New System.Drawing.Point(141, 0)
        Me.lbtnCreateUserAccount.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.lbtnCreateUserAccount.Name = "lbtnCreateUserAccount"
        Me.lbtnCreateUserAccount.Size = New System.Drawing.Size(159, 49)
        Me.lbtnCreateUserAccount.TabIndex = 49
        Me.lbtnCreateUserAccount.TabStop = True
        Me.lbtnCreateUserAccount.Text = "Create User Account"
        '
        'tbcEmployee
        '
        Me.tbcEmployee.Controls.Add(Me.tbpGeneral)
        Me.tbcEmployee.Controls.Add(Me.tbpofficial)
        Me.tbcEmployee.Controls.Add(Me.tbpPayterms)
        Me.tbcEmployee.Controls.Add(Me.tbpPersonal)
        Me.tbcEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcEmployee.Location = New System.Drawing.Point(3, 4)
        Me.tbcEmployee.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbcEmployee.Name = "tbcEmployee"
        Me.tbcEmployee.SelectedIndex = 0
        Me.tbcEmployee.Size = New System.Drawing.Size(650, 476)
        Me.tbcEmployee.TabIndex = 2
        '
        'tbpGeneral
        '
        Me.tbpGeneral.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.tbpGeneral.Location = New System.Drawing.Point(4, 29)
        Me.tbpGeneral.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpGeneral.Name = "tbpGeneral"
        Me.tbpGeneral.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpGeneral.Size = New System.Drawing.Size(642, 443)
        Me.tbpGeneral.TabIndex = 0
        Me.tbpGeneral.Text = "General"
        Me.tbpGeneral.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 3
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnBrowse, 1, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnSearch, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblName, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtName, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblEmpcode, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtAddress, 0, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblAddress, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtEmpCode, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblPhoneNumber, 0, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtPhone, 0, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblPassword, 0, 11)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtpwd, 0, 12)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblCategory, 1, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbEmployeeeCategory, 1, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblCreateStaffLedger, 1, 9)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tgsStaffLedger, 1, 10)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSalesMan, 1, 11)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tgsSalesMan, 1, 12)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblDesignation, 0, 9)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtDesignation, 0, 10)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnDeletePhoto, 2, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblEnrollNo, 0, 13)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtEnrollment, 0, 14)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.pbEmployee, 1, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnSettings, 2, 10)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(3, 4)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 15
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.214338!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.321507!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.397306!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.23102!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.930693!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.920792!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.22112!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.710801!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.059234!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.60066!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.56106!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.930693!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(636, 435)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'btnBrowse
        '
        Me.btnBrowse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Image = My.Resources.Resources.image_upload
        Me.btnBrowse.Location = New System.Drawing.Point(594, 79)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.btnBrowse, 2)
        Me.btnBrowse.Size = New System.Drawing.Size(39, 50)
        Me.btnBrowse.TabIndex = 8
        Me.btnBrowse.TabStop = False
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.Location = New System.Drawing.Point(594, 27)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.btnSearch.Name = "btnSearch"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.btnSearch, 2)
        Me.btnSearch.Size = New System.Drawing.Size(39, 42)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.DisableRightButtonSwap = False
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblName.Location = New System.Drawing.Point(3, 1)
        Me.lblName.Name = "lblName"
        Me.lblName.SecondaryText = Nothing
        Me.lblName.Size = New System.Drawing.Size(439, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtName.DecimalPlaces = 0
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.FocusBackColor = System.Drawing.Color.White
        Me.txtName.FocusForeColor = System.Drawing.Color.Black
        Me.txtName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtName.ForeColor = System.Drawing.Color.Silver
        Me.txtName.InlineText = "Enter Employee Name(Eg:John)"
        Me.txtName.IsNegativeAllowed = False
        Me.txtName.Location = New System.Drawing.Point(3, 25)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtName.MaxLength = 30
        Me.txtName.MaxLines = 0R
        Me.txtName.MaxValue = 0R
        Me.txtName.MinValue = 0R
        Me.txtName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtName.Name = "txtName"
        Me.txtName.ShowSearchButton = False
        Me.txtName.Size = New System.Drawing.Size(439, 25)
        Me.txtName.SuppressNavigation = False
        Me.txtName.TabIndex = 1
        Me.txtName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblEmpcode
        '
        Me.lblEmpcode.AutoSize = True
        Me.lblEmpcode.DisableRightButtonSwap = False
        Me.lblEmpcode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEmpcode.Location = New System.Drawing.Point(3, 55)
        Me.lblEmpcode.Name = "lblEmpcode"
        Me.lblEmpcode.SecondaryText = Nothing
        Me.lblEmpcode.Size = New System.Drawing.Size(439, 20)
        Me.lblEmpcode.TabIndex = 1
        Me.lblEmpcode.Text = "Employee Code"
        '
        'txtAddress
        '
        Me.txtAddress.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtAddress.DecimalPlaces = 0
        Me.txtAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress.FocusBackColor = System.Drawing.Color.White
        Me.txtAddress.FocusForeColor = System.Drawing.Color.Black
        Me.txtAddress.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAddress.ForeColor = System.Drawing.Color.Silver
        Me.txtAddress.InlineText = "Enter Employee Address"
        Me.txtAddress.IsNegativeAllowed = False
        Me.txtAddress.Location = New System.Drawing.Point(3, 137)
        Me.txtAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAddress.MaxLength = 150
        Me.txtAddress.MaxLines = 0R
        Me.txtAddress.MaxValue = 0R
        Me.txtAddress.MinValue = 0R
        Me.txtAddress.Multiline = True
        Me.txtAddress.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAddress.Name = "txtAddress"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.txtAddress, 2)
        Me.txtAddress.ShowSearchButton = False
        Me.txtAddress.Size = New System.Drawing.Size(439, 57)
        Me.txtAddress.SuppressNavigation = False
        Me.txtAddress.TabIndex = 3
        Me.txtAddress.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.DisableRightButtonSwap = False
        Me.lblAddress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAddress.Location = New System.Drawing.Point(3, 113)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.SecondaryText = Nothing
        Me.lblAddress.Size = New System.Drawing.Size(439, 20)
        Me.lblAddress.TabIndex = 2
        Me.lblAddress.Text = "Address"
        '
        'txtEmpCode
        '
        Me.txtEmpCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtEmpCode.DecimalPlaces = 0
        Me.txtEmpCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmpCode.FocusBackColor = System.Drawing.Color.White
        Me.txtEmpCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtEmpCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtEmpCode.ForeColor = System.Drawing.Color.Silver
        Me.txtEmpCode.InlineText = "Enter Employee Code(Eg:J123)"
        Me.txtEmpCode.IsNegativeAllowed = False
        Me.txtEmpCode.Location = New System.Drawing.Point(3, 79)
        Me.txtEmpCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmpCode.MaxLength = 30
        Me.txtEmpCode.MaxLines = 0R
        Me.txtEmpCode.MaxValue = 0R
        Me.txtEmpCode.MinValue = 0R
        Me.txtEmpCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtEmpCode.Name = "txtEmpCode"
        Me.txtEmpCode.ShowSearchButton = False
        Me.txtEmpCode.Size = New System.Drawing.Size(439, 25)
        Me.txtEmpCode.SuppressNavigation = False
        Me.txtEmpCode.TabIndex = 2
        Me.txtEmpCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblPhoneNumber
        '
        Me.lblPhoneNumber.AutoSize = True
        Me.lblPhoneNumber.DisableRightButtonSwap = False
        Me.lblPhoneNumber.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPhoneNumber.Location = New System.Drawing.Point(3, 208)
        Me.lblPhoneNumber.Name = "lblPhoneNumber"
        Me.lblPhoneNumber.SecondaryText = Nothing
        Me.lblPhoneNumber.Size = New System.Drawing.Size(439, 20)
        Me.lblPhoneNumber.TabIndex = 7
        Me.lblPhoneNumber.Text = "Phone Number"
        '
        'txtPhone
        '
        Me.txtPhone.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtPhone.DecimalPlaces = 0
        Me.txtPhone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPhone.FocusBackColor = System.Drawing.Color.White
        Me.txtPhone.FocusForeColor = System.Drawing.Color.Black
        Me.txtPhone.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPhone.ForeColor = System.Drawing.Color.Silver
        Me.txtPhone.InlineText = "Enter Phone Number(Eg:911234567890)"
        Me.txtPhone.IsNegativeAllowed = False
        Me.txtPhone.Location = New System.Drawing.Point(3, 232)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPhone.MaxLength = 15
        Me.txtPhone.MaxLines = 0R
        Me.txtPhone.MaxValue = 0R
        Me.txtPhone.MinValue = 0R
        Me.txtPhone.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.ShowSearchButton = False
        Me.txtPhone.Size = New System.Drawing.Size(439, 25)
        Me.txtPhone.SuppressNavigation = False
        Me.txtPhone.TabIndex = 4
        Me.txtPhone.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.DisableRightButtonSwap = False
        Me.lblPassword.Location = New System.Drawing.Point(3, 317)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.SecondaryText = Nothing
        Me.lblPassword.Size = New System.Drawing.Size(70, 20)
        Me.lblPassword.TabIndex = 9
        Me.lblPassword.Text = "Password"
        '
        'txtpwd
        '
        Me.txtpwd.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtpwd.DecimalPlaces = 0
        Me.txtpwd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpwd.FocusBackColor = System.Drawing.Color.White
        Me.txtpwd.FocusForeColor = System.Drawing.Color.Black
        Me.txtpwd.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtpwd.ForeColor = System.Drawing.Color.Silver
        Me.txtpwd.InlineText = "Enter The Password to check the SalesMan"
        Me.txtpwd.IsNegativeAllowed = False
        Me.txtpwd.Location = New System.Drawing.Point(3, 344)
        Me.txtpwd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtpwd.MaxLength = 30
        Me.txtpwd.MaxLines = 0R
        Me.txtpwd.MaxValue = 0R
        Me.txtpwd.MinValue = 0R
        Me.txtpwd.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtpwd.Name = "txtpwd"
        Me.txtpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpwd.ShowSearchButton = False
        Me.txtpwd.Size = New System.Drawing.Size(439, 25)
        Me.txtpwd.SuppressNavigation = False
        Me.txtpwd.TabIndex = 6
        Me.txtpwd.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.DisableRightButtonSwap = False
        Me.lblCategory.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCategory.Location = New System.Drawing.Point(448, 208)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.SecondaryText = Nothing
        Me.lblCategory.Size = New System.Drawing.Size(140, 20)
        Me.lblCategory.TabIndex = 6
        Me.lblCategory.Text = "Category"
        '
        'cmbEmployeeeCategory
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.cmbEmployeeeCategory, 2)
        Me.cmbEmployeeeCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbEmployeeeCategory.FocusBackColor = System.Drawing.Color.White
        Me.cmbEmployeeeCategory.FocusForeColor = System.Drawing.Color.Black
        Me.cmbEmployeeeCategory.FormattingEnabled = True
        Me.cmbEmployeeeCategory.Location = New System.Drawing.Point(448, 232)
        Me.cmbEmployeeeCategory.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbEmployeeeCategory.Name = "cmbEmployeeeCategory"
        Me.cmbEmployeeeCategory.Size = New System.Drawing.Size(185, 28)
        Me.cmbEmployeeeCategory.StrictItemSelect = False
        Me.cmbEmployeeeCategory.SuppressNavigation = False
        Me.cmbEmployeeeCategory.TabIndex = 8
        '
        'lblCreateStaffLedger
        '
        Me.lblCreateStaffLedger.AutoSize = True
        Me.lblCreateStaffLedger.DisableRightButtonSwap = False
        Me.lblCreateStaffLedger.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCreateStaffLedger.Location = New System.Drawing.Point(448, 261)
        Me.lblCreateStaffLedger.Name = "lblCreateStaffLedger"
        Me.lblCreateStaffLedger.SecondaryText = Nothing
        Me.lblCreateStaffLedger.Size = New System.Drawing.Size(140, 20)
        Me.lblCreateStaffLedger.TabIndex = 4
        Me.lblCreateStaffLedger.Text = "Create Staff Ledger"
        '
        'tgsStaffLedger
        '
        Me.tgsStaffLedger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsStaffLedger.Location = New System.Drawing.Point(448, 285)
        Me.tgsStaffLedger.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tgsStaffLedger.Name = "tgsStaffLedger"
        Me.tgsStaffLedger.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsStaffLedger.OffText = "Disable"
        Me.tgsStaffLedger.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsStaffLedger.OnText = "Enable"
        Me.tgsStaffLedger.Size = New System.Drawing.Size(140, 28)
        Me.tgsStaffLedger.TabIndex = 9
        '
        'lblSalesMan
        '
        Me.lblSalesMan.AutoSize = True
        Me.lblSalesMan.DisableRightButtonSwap = False
        Me.lblSalesMan.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSalesMan.Location = New System.Drawing.Point(448, 320)
        Me.lblSalesMan.Name = "lblSalesMan"
        Me.lblSalesMan.SecondaryText = Nothing
        Me.lblSalesMan.Size = New System.Drawing.Size(140, 20)
        Me.lblSalesMan.TabIndex = 5
        Me.lblSalesMan.Text = "Sales Man"
        '
        'tgsSalesMan
        '
        Me.tgsSalesMan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsSalesMan.Location = New System.Drawing.Point(448, 344)
        Me.tgsSalesMan.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tgsSalesMan.Name = "tgsSalesMan"
        Me.tgsSalesMan.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsSalesMan.OffText = "Disable"
        Me.tgsSalesMan.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsSalesMan.OnText = "Enable"
        Me.tgsSalesMan.Size = New System.Drawing.Size(140, 32)
        Me.tgsSalesMan.TabIndex = 10
        '
        'lblDesignation
        '
        Me.lblDesignation.AutoSize = True
        Me.lblDesignation.DisableRightButtonSwap = False
        Me.lblDesignation.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDesignation.Location = New System.Drawing.Point(3, 261)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.SecondaryText = Nothing
        Me.lblDesignation.Size = New System.Drawing.Size(439, 20)
        Me.lblDesignation.TabIndex = 3
        Me.lblDesignation.Text = "Designation"
        '
        'txtDesignation
        '
        Me.txtDesignation.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtDesignation.DecimalPlaces = 0
        Me.txtDesignation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDesignation.FocusBackColor = System.Drawing.Color.White
        Me.txtDesignation.FocusForeColor = System.Drawing.Color.Black
        Me.txtDesignation.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDesignation.ForeColor = System.Drawing.Color.Silver
        Me.txtDesignation.InlineText = "Enter Designation of The Employee(Eg:SalesMan)"
        Me.txtDesignation.IsNegativeAllowed = False
        Me.txtDesignation.Location = New System.Drawing.Point(3, 285)
        Me.txtDesignation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDesignation.MaxLength = 30
        Me.txtDesignation.MaxLines = 0R
        Me.txtDesignation.MaxValue = 0R
        Me.txtDesignation.MinValue = 0R
        Me.txtDesignation.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.ShowSearchButton = False
        Me.txtDesignation.Size = New System.Drawing.Size(439, 25)
        Me.txtDesignation.SuppressNavigation = False
        Me.txtDesignation.TabIndex = 5
        Me.txtDesignation.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'btnDeletePhoto
        '
        Me.btnDeletePhoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDeletePhoto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeletePhoto.Image = My.Resources.Resources.Delete
        Me.btnDeletePhoto.Location = New System.Drawing.Point(594, 137)
        Me.btnDeletePhoto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDeletePhoto.Name = "btnDeletePhoto"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.btnDeletePhoto, 2)
        Me.btnDeletePhoto.Size = New System.Drawing.Size(39, 57)
        Me.btnDeletePhoto.TabIndex = 9
        Me.btnDeletePhoto.TabStop = False
        Me.btnDeletePhoto.UseVisualStyleBackColor = True
        '
        'lblEnrollNo
        '
        Me.lblEnrollNo.AutoSize = True
        Me.lblEnrollNo.DisableRightButtonSwap = False
        Me.lblEnrollNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEnrollNo.Location = New System.Drawing.Point(3, 382)
        Me.lblEnrollNo.Name = "lblEnrollNo"
        Me.lblEnrollNo.SecondaryText = Nothing
        Me.lblEnrollNo.Size = New System.Drawing.Size(439, 20)
        Me.lblEnrollNo.TabIndex = 8
        Me.lblEnrollNo.Text = "Enroll Number"
        '
        'txtEnrollment
        '
        Me.txtEnrollment.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtEnrollment.DecimalPlaces = 0
        Me.txtEnrollment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEnrollment.FocusBackColor = System.Drawing.Color.White
        Me.txtEnrollment.FocusForeColor = System.Drawing.Color.Black
        Me.txtEnrollment.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtEnrollment.InlineText = "Enter The EnrollNumber"
        Me.txtEnrollment.IsNegativeAllowed = False
        Me.txtEnrollment.Location = New System.Drawing.Point(3, 406)
        Me.txtEnrollment.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEnrollment.MaxLength = 30
        Me.txtEnrollment.MaxLines = 0R
        Me.txtEnrollment.MaxValue = 0R
        Me.txtEnrollment.MinValue = 0R
        Me.txtEnrollment.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtEnrollment.Name = "txtEnrollment"
        Me.txtEnrollment.ShowSearchButton = False
        Me.txtEnrollment.Size = New System.Drawing.Size(439, 25)
        Me.txtEnrollment.SuppressNavigation = False
        Me.txtEnrollment.TabIndex = 7
        Me.txtEnrollment.Text = "0"
        Me.txtEnrollment.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'pbEmployee
        '
        Me.pbEmployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbEmployee.Image = My.Resources.Resources.man
        Me.pbEmployee.Location = New System.Drawing.Point(448, 25)
        Me.pbEmployee.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbEmployee.Name = "pbEmployee"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.pbEmployee, 6)
        Me.pbEmployee.Size = New System.Drawing.Size(140, 169)
        Me.pbEmployee.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbEmployee.TabIndex = 72
        Me.pbEmployee.TabStop = False
        '
        'btnSettings
        '
        Me.btnSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.Image = My.Resources.Resources.setting
        Me.btnSettings.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnSettings.Location = New System.Drawing.Point(594, 285)
        Me.btnSettings.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSettings.Name = "btnSettings"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.btnSettings, 2)
        Me.btnSettings.Size = New System.Drawing.Size(39, 51)
        Me.btnSettings.TabIndex = 76
        Me.btnSettings.TabStop = False
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'tbpofficial
        '
        Me.tbpofficial.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.tbpofficial.Location = New System.Drawing.Point(4, 29)
        Me.tbpofficial.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpofficial.Name = "tbpofficial"
        Me.tbpofficial.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpofficial.Size = New System.Drawing.Size(642, 443)
        Me.tbpofficial.TabIndex = 1
        Me.tbpofficial.Text = "Official"
        Me.tbpofficial.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 3
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.24057!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.17295!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.71651!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblPensionAccNo, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtPensionAccNo, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblGSLIAccNo, 1, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtGSLIAccNo, 1, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblGPFAccNo, 1, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtGpfAccNo, 1, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInsuranceCompany, 0, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtInsuranceCompany, 0, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInsuranceDateOfMaturity, 1, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.dtpInsDateofMaturity, 1, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblDateOFINcriment, 1, 8)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.dtpDOI, 1, 9)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblDateofRetirement, 2, 8)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.dtpDateofRetirement, 2, 9)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtGroupInsSchedNo, 0, 9)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblGroupInsSchedNo, 0, 8)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtInsurancemonthlypremium, 0, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInsMonthlyPremium, 0, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInsurancePolicyNo, 0, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblDateOfJoin, 1, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.dtpDOJ, 1, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblDOB, 2, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.dtpDOB, 2, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtInsurancePolicyNo, 0, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblDateofPromotion, 2, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.dtpDateOfPromtotion, 2, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblRetiredEmployeescant, 0, 10)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 4)
        Me.TableLayoutPanelDCS2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 11
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.56031!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.597924!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.878307!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.16931!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.523809!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142857!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.994709!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.084656!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.90476!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.81481!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(636, 435)
        Me.TableLayoutPanelDCS2.TabIndex = 1
        '
        'lblPensionAccNo
        '
        Me.lblPensionAccNo.AutoSize = True
        Me.lblPensionAccNo.DisableRightButtonSwap = False
        Me.lblPensionAccNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPensionAccNo.Location = New System.Drawing.Point(3, 16)
        Me.lblPensionAccNo.Name = "lblPensionAccNo"
        Me.lblPensionAccNo.SecondaryText = Nothing
        Me.lblPensionAccNo.Size = New System.Drawing.Size(217, 20)
        Me.lblPensionAccNo.TabIndex = 0
        Me.lblPensionAccNo.Text = "Pension Account Number"
        '
        'txtPensionAccNo
        '
        Me.txtPensionAccNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtPensionAccNo.DecimalPlaces = 0
        Me.txtPensionAccNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPensionAccNo.FocusBackColor = System.Drawing.Color.White
        Me.txtPensionAccNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtPensionAccNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPensionAccNo.ForeColor = System.Drawing.Color.Silver
        Me.txtPensionAccNo.InlineText = "Enter The Pension Acc Number Of Employee"
        Me.txtPensionAccNo.IsNegativeAllowed = False
        Me.txtPensionAccNo.Location = New System.Drawing.Point(3, 40)
        Me.txtPensionAccNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPensionAccNo.MaxLength = 30
        Me.txtPensionAccNo.MaxLines = 0R
        Me.txtPensionAccNo.MaxValue = 0R
        Me.txtPensionAccNo.MinValue = 0R
        Me.txtPensionAccNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPensionAccNo.Name = "txtPensionAccNo"
        Me.txtPensionAccNo.ShowSearchButton = False
        Me.txtPensionAccNo.Size = New System.Drawing.Size(217, 25)
        Me.txtPensionAccNo.SuppressNavigation = False
        Me.txtPensionAccNo.TabIndex = 11
        Me.txtPensionAccNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblGSLIAccNo
        '
        Me.lblGSLIAccNo.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblGSLIAccNo, 2)
        Me.lblGSLIAccNo.DisableRightButtonSwap = False
        Me.lblGSLIAccNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGSLIAccNo.Location = New System.Drawing.Point(226, 85)
        Me.lblGSLIAccNo.Name = "lblGSLIAccNo"
        Me.lblGSLIAccNo.SecondaryText = Nothing
        Me.lblGSLIAccNo.Size = New System.Drawing.Size(407, 20)
        Me.lblGSLIAccNo.TabIndex = 2
        Me.lblGSLIAccNo.Text = "G S L I Account Number"
        '
        'txtGSLIAccNo
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtGSLIAccNo, 2)
        Me.txtGSLIAccNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtGSLIAccNo.DecimalPlaces = 0
        Me.txtGSLIAccNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGSLIAccNo.FocusBackColor = System.Drawing.Color.White
        Me.txtGSLIAccNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtGSLIAccNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGSLIAccNo.ForeColor = System.Drawing.Color.Silver
        Me.txtGSLIAccNo.InlineText = "Enter GSLI Account  Number"
        Me.txtGSLIAccNo.IsNegativeAllowed = False
        Me.txtGSLIAccNo.Location = New System.Drawing.Point(226, 109)
        Me.txtGSLIAccNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGSLIAccNo.MaxLength = 50
        Me.txtGSLIAccNo.MaxLines = 0R
        Me.txtGSLIAccNo.MaxValue = 0R
        Me.txtGSLIAccNo.MinValue = 0R
        Me.txtGSLIAccNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGSLIAccNo.Name = "txtGSLIAccNo"
        Me.txtGSLIAccNo.ShowSearchButton = False
        Me.txtGSLIAccNo.Size = New System.Drawing.Size(407, 25)
        Me.txtGSLIAccNo.SuppressNavigation = False
        Me.txtGSLIAccNo.TabIndex = 17
        Me.txtGSLIAccNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblGPFAccNo
        '
        Me.lblGPFAccNo.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblGPFAccNo, 2)
        Me.lblGPFAccNo.DisableRightButtonSwap = False
        Me.lblGPFAccNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGPFAccNo.Location = New System.Drawing.Point(226, 16)
        Me.lblGPFAccNo.Name = "lblGPFAccNo"
        Me.lblGPFAccNo.SecondaryText = Nothing
        Me.lblGPFAccNo.Size = New System.Drawing.Size(407, 20)
        Me.lblGPFAccNo.TabIndex = 1
        Me.lblGPFAccNo.Text = "General Provident Fund Account Number"
        '
        'txtGpfAccNo
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtGpfAccNo, 2)
        Me.txtGpfAccNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtGpfAccNo.DecimalPlaces = 0
        Me.txtGpfAccNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGpfAccNo.FocusBackColor = System.Drawing.Color.White
        Me.txtGpfAccNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtGpfAccNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGpfAccNo.ForeColor = System.Drawing.Color.Silver
        Me.txtGpfAccNo.InlineText = "Enter GPF Account Number"
        Me.txtGpfAccNo.IsNegativeAllowed = False
        Me.txtGpfAccNo.Location = New System.Drawing.Point(226, 40)
        Me.txtGpfAccNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGpfAccNo.MaxLength = 50
        Me.txtGpfAccNo.MaxLines = 0R
        Me.txtGpfAccNo.MaxValue = 0R
        Me.txtGpfAccNo.MinValue = 0R
        Me.txtGpfAccNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGpfAccNo.Name = "txtGpfAccNo"
        Me.txtGpfAccNo.ShowSearchButton = False
        Me.txtGpfAccNo.Size = New System.Drawing.Size(407, 25)
        Me.txtGpfAccNo.SuppressNavigation = False
        Me.txtGpfAccNo.TabIndex = 16
        Me.txtGpfAccNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblInsuranceCompany
        '
        Me.lblInsuranceCompany.AutoSize = True
        Me.lblInsuranceCompany.DisableRightButtonSwap = False
        Me.lblInsuranceCompany.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblInsuranceCompany.Location = New System.Drawing.Point(3, 85)
        Me.lblInsuranceCompany.Name = "lblInsuranceCompany"
        Me.lblInsuranceCompany.SecondaryText = Nothing
        Me.lblInsuranceCompany.Size = New System.Drawing.Size(217, 20)
        Me.lblInsuranceCompany.TabIndex = 3
        Me.lblInsuranceCompany.Text = "Insurance Company"
        '
        'txtInsuranceCompany
        '
        Me.txtInsuranceCompany.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtInsuranceCompany.DecimalPlaces = 0
        Me.txtInsuranceCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInsuranceCompany.FocusBackColor = System.Drawing.Color.White
        Me.txtInsuranceCompany.FocusForeColor = System.Drawing.Color.Black
        Me.txtInsuranceCompany.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtInsuranceCompany.ForeColor = System.Drawing.Color.Silver
        Me.txtInsuranceCompany.InlineText = "Enter Insurance Company Name"
        Me.txtInsuranceCompany.IsNegativeAllowed = False
        Me.txtInsuranceCompany.Location = New System.Drawing.Point(3, 109)
        Me.txtInsuranceCompany.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtInsuranceCompany.MaxLength = 50
        Me.txtInsuranceCompany.MaxLines = 0R
        Me.txtInsuranceCompany.MaxValue = 0R
        Me.txtInsuranceCompany.MinValue = 0R
        Me.txtInsuranceCompany.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtInsuranceCompany.Name = "txtInsuranceCompany"
        Me.txtInsuranceCompany.ShowSearchButton = False
        Me.txtInsuranceCompany.Size = New System.Drawing.Size(217, 25)
        Me.txtInsuranceCompany.SuppressNavigation = False
        Me.txtInsuranceCompany.TabIndex = 12
        Me.txtInsuranceCompany.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblInsuranceDateOfMaturity
        '
        Me.lblInsuranceDateOfMaturity.AutoSize = True
        Me.lblInsuranceDateOfMaturity.DisableRightButtonSwap = False
        Me.lblInsuranceDateOfMaturity.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblInsuranceDateOfMaturity.Location = New System.Drawing.Point(226, 236)
        Me.lblInsuranceDateOfMaturity.Name = "lblInsuranceDateOfMaturity"
        Me.lblInsuranceDateOfMaturity.SecondaryText = Nothing
        Me.lblInsuranceDateOfMaturity.Size = New System.Drawing.Size(268, 20)
        Me.lblInsuranceDateOfMaturity.TabIndex = 7
        Me.lblInsuranceDateOfMaturity.Text = "Insurance Date Of Maturity"
        '
        'dtpInsDateofMaturity
        '
        Me.dtpInsDateofMaturity.CustomFormat = "dd-MMM-yyyy"
        Me.dtpInsDateofMaturity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpInsDateofMaturity.FocusBackColor = System.Drawing.Color.White
        Me.dtpInsDateofMaturity.FocusForeColor = System.Drawing.Color.Black
        Me.dtpInsDateofMaturity.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpInsDateofMaturity.Location = New System.Drawing.Point(226, 260)
        Me.dtpInsDateofMaturity.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpInsDateofMaturity.Name = "dtpInsDateofMaturity"
        Me.dtpInsDateofMaturity.Size = New System.Drawing.Size(268, 27)
        Me.dtpInsDateofMaturity.TabIndex = 19
        Me.dtpInsDateofMaturity.Value = New Date(2017, 2, 1, 0, 0, 0, 0)
        Me.dtpInsDateofMaturity.ValueFormatted = New Date(2017, 2, 1, 0, 0, 0, 0)
        '
        'lblDateOFINcriment
        '
        Me.lblDateOFINcriment.AutoSize = True
        Me.lblDateOFINcriment.DisableRightButtonSwap = False
        Me.lblDateOFINcriment.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDateOFINcriment.Location = New System.Drawing.Point(226, 299)
        Me.lblDateOFINcriment.Name = "lblDateOFINcriment"
        Me.lblDateOFINcriment.SecondaryText = Nothing
        Me.lblDateOFINcriment.Size = New System.Drawing.Size(268, 20)
        Me.lblDateOFINcriment.TabIndex = 76
        Me.lblDateOFINcriment.Text = "Date Of Increment"
        '
        'dtpDOI
        '
        Me.dtpDOI.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDOI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDOI.FocusBackColor = System.Drawing.Color.White
        Me.dtpDOI.FocusForeColor = System.Drawing.Color.Black
        Me.dtpDOI.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDOI.Location = New System.Drawing.Point(226, 323)
        Me.dtpDOI.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDOI.Name = "dtpDOI"
        Me.dtpDOI.Size = New System.Drawing.Size(268, 27)
        Me.dtpDOI.TabIndex = 20
        Me.dtpDOI.Value = New Date(2017, 2, 1, 0, 0, 0, 0)
        Me.dtpDOI.ValueFormatted = New Date(2017, 2, 1, 0, 0, 0, 0)
        '
        'lblDateofRetirement
        '
        Me.lblDateofRetirement.AutoSize = True
        Me.lblDateofRetirement.DisableRightButtonSwap = False
        Me.lblDateofRetirement.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDateofRetirement.Location = New System.Drawing.Point(500, 294)
        Me.lblDateofRetirement.Name = "lblDateofRetirement"
        Me.lblDateofRetirement.SecondaryText = Nothing
        Me.lblDateofRetirement.Size = New System.Drawing.Size(133, 25)
        Me.lblDateofRetirement.TabIndex = 79
        Me.lblDateofRetirement.Text = "Date Of Retirement"
        '
        'dtpDateofRetirement
        '
        Me.dtpDateofRetirement.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDateofRetirement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDateofRetirement.FocusBackColor = System.Drawing.Color.White
        Me.dtpDateofRetirement.FocusForeColor = System.Drawing.Color.Black
        Me.dtpDateofRetirement.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateofRetirement.Location = New System.Drawing.Point(500, 323)
        Me.dtpDateofRetirement.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDateofRetirement.Name = "dtpDateofRetirement"
        Me.dtpDateofRetirement.Size = New System.Drawing.Size(133, 27)
        Me.dtpDateofRetirement.TabIndex = 23
        Me.dtpDateofRetirement.Value = New Date(2017, 2, 1, 0, 0, 0, 0)
        Me.dtpDateofRetirement.ValueFormatted = New Date(2017, 2, 1, 0, 0, 0, 0)
        '
        'txtGroupInsSchedNo
        '
        Me.txtGroupInsSchedNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtGroupInsSchedNo.DecimalPlaces = 0
        Me.txtGroupInsSchedNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGroupInsSchedNo.FocusBackColor = System.Drawing.Color.White
        Me.txtGroupInsSchedNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtGroupInsSchedNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGroupInsSchedNo.ForeColor = System.Drawing.Color.Silver
        Me.txtGroupInsSchedNo.InlineText = "Enter Group Insurance Schedule No"
        Me.txtGroupInsSchedNo.IsNegativeAllowed = False
        Me.txtGroupInsSchedNo.Location = New System.Drawing.Point(3, 323)
        Me.txtGroupInsSchedNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGroupInsSchedNo.MaxLength = 50
        Me.txtGroupInsSchedNo.MaxLines = 0R
        Me.txtGroupInsSchedNo.MaxValue = 0R
        Me.txtGroupInsSchedNo.MinValue = 0R
        Me.txtGroupInsSchedNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGroupInsSchedNo.Name = "txtGroupInsSchedNo"
        Me.txtGroupInsSchedNo.ShowSearchButton = False
        Me.txtGroupInsSchedNo.Size = New System.Drawing.Size(217, 25)
        Me.txtGroupInsSchedNo.SuppressNavigation = False
        Me.txtGroupInsSchedNo.TabIndex = 15
        Me.txtGroupInsSchedNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblGroupInsSchedNo
        '
        Me.lblGroupInsSchedNo.AutoSize = True
        Me.lblGroupInsSchedNo.DisableRightButtonSwap = False
        Me.lblGroupInsSchedNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGroupInsSchedNo.Location = New System.Drawing.Point(3, 294)
        Me.lblGroupInsSchedNo.Name = "lblGroupInsSchedNo"
        Me.lblGroupInsSchedNo.SecondaryText = Nothing
        Me.lblGroupInsSchedNo.Size = New System.Drawing.Size(217, 25)
        Me.lblGroupInsSchedNo.TabIndex = 83
        Me.lblGroupInsSchedNo.Text = "Group Insurance Schedule Number"
        '
        'txtInsurancemonthlypremium
        '
        Me.txtInsurancemonthlypremium.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtInsurancemonthlypremium.DecimalPlaces = 2
        Me.txtInsurancemonthlypremium.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInsurancemonthlypremium.FocusBackColor = System.Drawing.Color.White
        Me.txtInsurancemonthlypremium.FocusForeColor = System.Drawing.Color.Black
        Me.txtInsurancemonthlypremium.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtInsurancemonthlypremium.InlineText = "Enter Employee Designation(Eg:Software Programmer)"
        Me.txtInsurancemonthlypremium.IsNegativeAllowed = False
        Me.txtInsurancemonthlypremium.Location = New System.Drawing.Point(3, 260)
        Me.txtInsurancemonthlypremium.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtInsurancemonthlypremium.MaxLength = 10
        Me.txtInsurancemonthlypremium.MaxLines = 0R
        Me.txtInsurancemonthlypremium.MaxValue = 0R
        Me.txtInsurancemonthlypremium.MinValue = 0R
        Me.txtInsurancemonthlypremium.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtInsurancemonthlypremium.Name = "txtInsurancemonthlypremium"
        Me.txtInsurancemonthlypremium.ShowSearchButton = False
        Me.txtInsurancemonthlypremium.Size = New System.Drawing.Size(217, 25)
        Me.txtInsurancemonthlypremium.SuppressNavigation = False
        Me.txtInsurancemonthlypremium.TabIndex = 14
        Me.txtInsurancemonthlypremium.Text = "0"
        Me.txtInsurancemonthlypremium.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblInsMonthlyPremium
        '
        Me.lblInsMonthlyPremium.AutoSize = True
        Me.lblInsMonthlyPremium.DisableRightButtonSwap = False
        Me.lblInsMonthlyPremium.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblInsMonthlyPremium.Location = New System.Drawing.Point(3, 236)
        Me.lblInsMonthlyPremium.Name = "lblInsMonthlyPremium"
        Me.lblInsMonthlyPremium.SecondaryText = Nothing
        Me.lblInsMonthlyPremium.Size = New System.Drawing.Size(217, 20)
        Me.lblInsMonthlyPremium.TabIndex = 6
        Me.lblInsMonthlyPremium.Text = "Insurance Monthly Premium"
        '
        'lblInsurancePolicyNo
        '
        Me.lblInsurancePolicyNo.AutoSize = True
        Me.lblInsurancePolicyNo.DisableRightButtonSwap = False
        Me.lblInsurancePolicyNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblInsurancePolicyNo.Location = New System.Drawing.Point(3, 166)
        Me.lblInsurancePolicyNo.Name = "lblInsurancePolicyNo"
        Me.lblInsurancePolicyNo.SecondaryText = Nothing
        Me.lblInsurancePolicyNo.Size = New System.Drawing.Size(217, 20)
        Me.lblInsurancePolicyNo.TabIndex = 4
        Me.lblInsurancePolicyNo.Text = "Insurance Policy Number"
        '
        'lblDateOfJoin
        '
        Me.lblDateOfJoin.AutoSize = True
        Me.lblDateOfJoin.DisableRightButtonSwap = False
        Me.lblDateOfJoin.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDateOfJoin.Location = New System.Drawing.Point(226, 166)
        Me.lblDateOfJoin.Name = "lblDateOfJoin"
        Me.lblDateOfJoin.SecondaryText = Nothing
        Me.lblDateOfJoin.Size = New System.Drawing.Size(268, 20)
        Me.lblDateOfJoin.TabIndex = 8
        Me.lblDateOfJoin.Text = "Date Of Join"
        '
        'dtpDOJ
        '
        Me.dtpDOJ.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDOJ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDOJ.FocusBackColor = System.Drawing.Color.White
        Me.dtpDOJ.FocusForeColor = System.Drawing.Color.Black
        Me.dtpDOJ.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDOJ.Location = New System.Drawing.Point(226, 190)
        Me.dtpDOJ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDOJ.Name = "dtpDOJ"
        Me.dtpDOJ.Size = New System.Drawing.Size(268, 27)
        Me.dtpDOJ.TabIndex = 18
        Me.dtpDOJ.Value = New Date(2017, 2, 1, 0, 0, 0, 0)
        Me.dtpDOJ.ValueFormatted = New Date(2017, 2, 1, 0, 0, 0, 0)
        '
        'lblDOB
        '
        Me.lblDOB.AutoSize = True
        Me.lblDOB.DisableRightButtonSwap = False
        Me.lblDOB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDOB.Location = New System.Drawing.Point(500, 166)
        Me.lblDOB.Name = "lblDOB"
        Me.lblDOB.SecondaryText = Nothing
        Me.lblDOB.Size = New System.Drawing.Size(133, 20)
        Me.lblDOB.TabIndex = 73
        Me.lblDOB.Text = "Date Of Birth"
        '
        'dtpDOB
        '
        Me.dtpDOB.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDOB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDOB.FocusBackColor = System.Drawing.Color.White
        Me.dtpDOB.FocusForeColor = System.Drawing.Color.Black
        Me.dtpDOB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDOB.Location = New System.Drawing.Point(500, 190)
        Me.dtpDOB.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDOB.Name = "dtpDOB"
        Me.dtpDOB.Size = New System.Drawing.Size(133, 27)
        Me.dtpDOB.TabIndex = 21
        Me.dtpDOB.Value = New Date(2017, 2, 1, 0, 0, 0, 0)
        Me.dtpDOB.ValueFormatted = New Date(2017, 2, 1, 0, 0, 0, 0)
        '
        'txtInsurancePolicyNo
        '
        Me.txtInsurancePolicyNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtInsurancePolicyNo.DecimalPlaces = 0
        Me.txtInsurancePolicyNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInsurancePolicyNo.FocusBackColor = System.Drawing.Color.White
        Me.txtInsurancePolicyNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtInsurancePolicyNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtInsurancePolicyNo.ForeColor = System.Drawing.Color.Silver
        Me.txtInsurancePolicyNo.InlineText = "Enter Insurance Policy Number"
        Me.txtInsurancePolicyNo.IsNegativeAllowed = False
        Me.txtInsurancePolicyNo.Location = New System.Drawing.Point(3, 190)
        Me.txtInsurancePolicyNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtInsurancePolicyNo.MaxLength = 50
        Me.txtInsurancePolicyNo.MaxLines = 0R
        Me.txtInsurancePolicyNo.MaxValue = 0R
        Me.txtInsurancePolicyNo.MinValue = 0R
        Me.txtInsurancePolicyNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtInsurancePolicyNo.Name = "txtInsurancePolicyNo"
        Me.txtInsurancePolicyNo.ShowSearchButton = False
        Me.txtInsurancePolicyNo.Size = New System.Drawing.Size(217, 25)
        Me.txtInsurancePolicyNo.SuppressNavigation = False
        Me.txtInsurancePolicyNo.TabIndex = 13
        Me.txtInsurancePolicyNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblDateofPromotion
        '
        Me.lblDateofPromotion.AutoSize = True
        Me.lblDateofPromotion.DisableRightButtonSwap = False
        Me.lblDateofPromotion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDateofPromotion.Location = New System.Drawing.Point(500, 226)
        Me.lblDateofPromotion.Name = "lblDateofPromotion"
        Me.lblDateofPromotion.SecondaryText = Nothing
        Me.lblDateofPromotion.Size = New System.Drawing.Size(133, 30)
        Me.lblDateofPromotion.TabIndex = 9
        Me.lblDateofPromotion.Text = "Date Of Promtotion"
        '
        'dtpDateOfPromtotion
        '
        Me.dtpDateOfPromtotion.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDateOfPromtotion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDateOfPromtotion.FocusBackColor = System.Drawing.Color.White
        Me.dtpDateOfPromtotion.FocusForeColor = System.Drawing.Color.Black
        Me.dtpDateOfPromtotion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateOfPromtotion.Location = New System.Drawing.Point(500, 260)
        Me.dtpDateOfPromtotion.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDateOfPromtotion.Name = "dtpDateOfPromtotion"
        Me.dtpDateOfPromtotion.Size = New System.Drawing.Size(133, 27)
        Me.dtpDateOfPromtotion.TabIndex = 22
        Me.dtpDateOfPromtotion.Value = New Date(2017, 2, 1, 0, 0, 0, 0)
        Me.dtpDateOfPromtotion.ValueFormatted = New Date(2017, 2, 1, 0, 0, 0, 0)
        '
        'lblRetiredEmployeescant
        '
        Me.lblRetiredEmployeescant.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblRetiredEmployeescant, 2)
        Me.lblRetiredEmployeescant.DisableRightButtonSwap = False
        Me.lblRetiredEmployeescant.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRetiredEmployeescant.Location = New System.Drawing.Point(3, 369)
        Me.lblRetiredEmployeescant.Name = "lblRetiredEmployeescant"
        Me.lblRetiredEmployeescant.SecondaryText = Nothing
        Me.lblRetiredEmployeescant.Size = New System.Drawing.Size(491, 20)
        Me.lblRetiredEmployeescant.TabIndex = 82
        Me.lblRetiredEmployeescant.Text = "Retired Employees Can't Make Any Transactions"
        '
        'tbpPayterms
        '
        Me.tbpPayterms.Controls.Add(Me.TableLayoutPanelDCS3)
        Me.tbpPayterms.Location = New System.Drawing.Point(4, 29)
        Me.tbpPayterms.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpPayterms.Name = "tbpPayterms"
        Me.tbpPayterms.Size = New System.Drawing.Size(642, 443)
        Me.tbpPayterms.TabIndex = 2
        Me.tbpPayterms.Text = "Payterms"
        Me.tbpPayterms.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 2
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.txtCommissionAmt, 0, 15)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.txtCommision, 0, 13)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.txtTargetAmountForIncentive, 0, 9)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.cmbEmployeeLedger, 0, 7)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.txtSortID, 0, 5)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.txtPermissibleHolidays, 0, 3)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblSalaryPerMonth, 0, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblPermissibleHolyday, 0, 2)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblSortID, 0, 4)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblEmployeeLedger, 0, 6)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblTargetAmountForIncentive, 0, 8)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblIncentive, 0, 10)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.txtSalaryPerMonth, 0, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.txtIncentives, 0, 11)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblCommission, 0, 12)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.lblCommisionAmount, 0, 14)
        Me.TableLayoutPanelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 16
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.944445!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.722222!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.944445!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.722222!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.41667!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.291667!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.375!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(642, 443)
        Me.TableLayoutPanelDCS3.TabIndex = 1
        '
        'txtCommissionAmt
        '
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.txtCommissionAmt, 2)
        Me.txtCommissionAmt.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtCommissionAmt.DecimalPlaces = 2
        Me.txtCommissionAmt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCommissionAmt.FocusBackColor = System.Drawing.Color.White
        Me.txtCommissionAmt.FocusForeColor = System.Drawing.Color.Black
        Me.txtCommissionAmt.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCommissionAmt.InlineText = "Enter Phone Number(Eg:911234567890)"
        Me.txtCommissionAmt.IsNegativeAllowed = False
        Me.txtCommissionAmt.Location = New System.Drawing.Point(3, 407)
        Me.txtCommissionAmt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCommissionAmt.MaxLength = 10
        Me.txtCommissionAmt.MaxLines = 0R
        Me.txtCommissionAmt.MaxValue = 0R
        Me.txtCommissionAmt.MinValue = 0R
        Me.txtCommissionAmt.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCommissionAmt.Name = "txtCommissionAmt"
        Me.txtCommissionAmt.ShowSearchButton = False
        Me.txtCommissionAmt.Size = New System.Drawing.Size(636, 25)
        Me.txtCommissionAmt.SuppressNavigation = False
        Me.txtCommissionAmt.TabIndex = 31
        Me.txtCommissionAmt.Tag = "33"
        Me.txtCommissionAmt.Text = "0"
        Me.txtCommissionAmt.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtCommision
        '
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.txtCommision, 2)
        Me.txtCommision.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtCommision.DecimalPlaces = 2
        Me.txtCommision.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCommision.FocusBackColor = System.Drawing.Color.White
        Me.txtCommision.FocusForeColor = System.Drawing.Color.Black
        Me.txtCommision.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCommision.InlineText = "Enter Phone Number(Eg:911234567890)"
        Me.txtCommision.IsNegativeAllowed = False
        Me.txtCommision.Location = New System.Drawing.Point(3, 351)
        Me.txtCommision.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCommision.MaxLength = 10
        Me.txtCommision.MaxLines = 0R
        Me.txtCommision.MaxValue = 0R
        Me.txtCommision.MinValue = 0R
        Me.txtCommision.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCommision.Name = "txtCommision"
        Me.txtCommision.ShowSearchButton = False
        Me.txtCommision.Size = New System.Drawing.Size(636, 25)
        Me.txtCommision.SuppressNavigation = False
        Me.txtCommision.TabIndex = 30
        Me.txtCommision.Text = "0"
        Me.txtCommision.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtTargetAmountForIncentive
        '
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.txtTargetAmountForIncentive, 2)
        Me.txtTargetAmountForIncentive.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtTargetAmountForIncentive.DecimalPlaces = 2
        Me.txtTargetAmountForIncentive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTargetAmountForIncentive.FocusBackColor = System.Drawing.Color.White
        Me.txtTargetAmountForIncentive.FocusForeColor = System.Drawing.Color.Black
        Me.txtTargetAmountForIncentive.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtTargetAmountForIncentive.InlineText = "Enter The Monthly Salary Of Employee"
        Me.txtTargetAmountForIncentive.IsNegativeAllowed = False
        Me.txtTargetAmountForIncentive.Location = New System.Drawing.Point(3, 242)
        Me.txtTargetAmountForIncentive.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTargetAmountForIncentive.MaxLength = 10
        Me.txtTargetAmountForIncentive.MaxLines = 0R
        Me.txtTargetAmountForIncentive.MaxValue = 0R
        Me.txtTargetAmountForIncentive.MinValue = 0R
        Me.txtTargetAmountForIncentive.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtTargetAmountForIncentive.Name = "txtTargetAmountForIncentive"
        Me.txtTargetAmountForIncentive.ShowSearchButton = False
        Me.txtTargetAmountForIncentive.Size = New System.Drawing.Size(636, 25)
        Me.txtTargetAmountForIncentive.SuppressNavigation = False
        Me.txtTargetAmountForIncentive.TabIndex = 28
        Me.txtTargetAmountForIncentive.Text = "0"
        Me.txtTargetAmountForIncentive.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'cmbEmployeeLedger
        '
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.cmbEmployeeLedger, 2)
        Me.cmbEmployeeLedger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbEmployeeLedger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmployeeLedger.Enabled = False
        Me.cmbEmployeeLedger.FocusBackColor = System.Drawing.Color.White
        Me.cmbEmployeeLedger.FocusForeColor = System.Drawing.Color.Black
        Me.cmbEmployeeLedger.FormattingEnabled = True
        Me.cmbEmployeeLedger.Items.AddRange(New Object() {"Employee Ledger"})
        Me.cmbEmployeeLedger.Location = New System.Drawing.Point(3, 190)
        Me.cmbEmployeeLedger.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbEmployeeLedger.Name = "cmbEmployeeLedger"
        Me.cmbEmployeeLedger.Size = New System.Drawing.Size(636, 28)
        Me.cmbEmployeeLedger.StrictItemSelect = False
        Me.cmbEmployeeLedger.SuppressNavigation = False
        Me.cmbEmployeeLedger.TabIndex = 27
        '
        'txtSortID
        '
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.txtSortID, 2)
        Me.txtSortID.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtSortID.DecimalPlaces = 0
        Me.txtSortID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSortID.FocusBackColor = System.Drawing.Color.White
        Me.txtSortID.FocusForeColor = System.Drawing.Color.Black
        Me.txtSortID.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSortID.InlineText = "Enter SortID Of The Employee"
        Me.txtSortID.IsNegativeAllowed = False
        Me.txtSortID.Location = New System.Drawing.Point(3, 135)
        Me.txtSortID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSortID.MaxLength = 10
        Me.txtSortID.MaxLines = 0R
        Me.txtSortID.MaxValue = 0R
        Me.txtSortID.MinValue = 0R
        Me.txtSortID.Multiline = True
        Me.txtSortID.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSortID.Name = "txtSortID"
        Me.txtSortID.ShowSearchButton = False
        Me.txtSortID.Size = New System.Drawing.Size(636, 24)
        Me.txtSortID.SuppressNavigation = False
        Me.txtSortID.TabIndex = 26
        Me.txtSortID.Text = "0"
        Me.txtSortID.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtPermissibleHolidays
        '
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.txtPermissibleHolidays, 2)
        Me.txtPermissibleHolidays.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtPermissibleHolidays.DecimalPlaces = 0
        Me.txtPermissibleHolidays.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPermissibleHolidays.FocusBackColor = System.Drawing.Color.White
        Me.txtPermissibleHolidays.FocusForeColor = System.Drawing.Color.Black
        Me.txtPermissibleHolidays.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPermissibleHolidays.ForeColor = System.Drawing.Color.Silver
        Me.txtPermissibleHolidays.InlineText = "Enter the Permitted Mothly Holidays  Of An Employee"
        Me.txtPermissibleHolidays.IsNegativeAllowed = False
        Me.txtPermissibleHolidays.Location = New System.Drawing.Point(3, 85)
        Me.txtPermissibleHolidays.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPermissibleHolidays.MaxLength = 10
        Me.txtPermissibleHolidays.MaxLines = 0R
        Me.txtPermissibleHolidays.MaxValue = 0R
        Me.txtPermissibleHolidays.MinValue = 0R
        Me.txtPermissibleHolidays.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPermissibleHolidays.Name = "txtPermissibleHolidays"
        Me.txtPermissibleHolidays.ShowSearchButton = False
        Me.txtPermissibleHolidays.Size = New System.Drawing.Size(636, 25)
        Me.txtPermissibleHolidays.SuppressNavigation = False
        Me.txtPermissibleHolidays.TabIndex = 25
        Me.txtPermissibleHolidays.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblSalaryPerMonth
        '
        Me.lblSalaryPerMonth.AutoSize = True
        Me.lblSalaryPerMonth.DisableRightButtonSwap = False
        Me.lblSalaryPerMonth.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSalaryPerMonth.Location = New System.Drawing.Point(3, 7)
        Me.lblSalaryPerMonth.Name = "lblSalaryPerMonth"
        Me.lblSalaryPerMonth.SecondaryText = Nothing
        Me.lblSalaryPerMonth.Size = New System.Drawing.Size(315, 20)
        Me.lblSalaryPerMonth.TabIndex = 0
        Me.lblSalaryPerMonth.Text = "Salary Per Month"
        '
        'lblPermissibleHolyday
        '
        Me.lblPermissibleHolyday.AutoSize = True
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.lblPermissibleHolyday, 2)
        Me.lblPermissibleHolyday.DisableRightButtonSwap = False
        Me.lblPermissibleHolyday.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPermissibleHolyday.Location = New System.Drawing.Point(3, 61)
        Me.lblPermissibleHolyday.Name = "lblPermissibleHolyday"
        Me.lblPermissibleHolyday.SecondaryText = Nothing
        Me.lblPermissibleHolyday.Size = New System.Drawing.Size(636, 20)
        Me.lblPermissibleHolyday.TabIndex = 1
        Me.lblPermissibleHolyday.Text = "Permissible Holidays In a month"
        '
        'lblSortID
        '
        Me.lblSortID.AutoSize = True
        Me.lblSortID.DisableRightButtonSwap = False
        Me.lblSortID.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSortID.Location = New System.Drawing.Point(3, 111)
        Me.lblSortID.Name = "lblSortID"
        Me.lblSortID.SecondaryText = Nothing
        Me.lblSortID.Size = New System.Drawing.Size(315, 20)
        Me.lblSortID.TabIndex = 2
        Me.lblSortID.Text = "Sort ID"
        '
        'lblEmployeeLedger
        '
        Me.lblEmployeeLedger.AutoSize = True
        Me.lblEmployeeLedger.DisableRightButtonSwap = False
        Me.lblEmployeeLedger.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEmployeeLedger.Location = New System.Drawing.Point(3, 166)
        Me.lblEmployeeLedger.Name = "lblEmployeeLedger"
        Me.lblEmployeeLedger.SecondaryText = Nothing
        Me.lblEmployeeLedger.Size = New System.Drawing.Size(315, 20)
        Me.lblEmployeeLedger.TabIndex = 3
        Me.lblEmployeeLedger.Text = "Employee Ledger"
        '
        'lblTargetAmountForIncentive
        '
        Me.lblTargetAmountForIncentive.AutoSize = True
        Me.lblTargetAmountForIncentive.DisableRightButtonSwap = False
        Me.lblTargetAmountForIncentive.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTargetAmountForIncentive.Location = New System.Drawing.Point(3, 218)
        Me.lblTargetAmountForIncentive.Name = "lblTargetAmountForIncentive"
        Me.lblTargetAmountForIncentive.SecondaryText = Nothing
        Me.lblTargetAmountForIncentive.Size = New System.Drawing.Size(315, 20)
        Me.lblTargetAmountForIncentive.TabIndex = 6
        Me.lblTargetAmountForIncentive.Text = "Incentive Target Amount"
        '
        'lblIncentive
        '
        Me.lblIncentive.AutoSize = True
        Me.lblIncentive.DisableRightButtonSwap = False
        Me.lblIncentive.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblIncentive.Location = New System.Drawing.Point(3, 276)
        Me.lblIncentive.Name = "lblIncentive"
        Me.lblIncentive.SecondaryText = Nothing
        Me.lblIncentive.Size = New System.Drawing.Size(315, 20)
        Me.lblIncentive.TabIndex = 7
        Me.lblIncentive.Text = "Incentive Percentage"
        '
        'txtSalaryPerMonth
        '
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.txtSalaryPerMonth, 2)
        Me.txtSalaryPerMonth.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtSalaryPerMonth.DecimalPlaces = 2
        Me.txtSalaryPerMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSalaryPerMonth.FocusBackColor = System.Drawing.Color.White
        Me.txtSalaryPerMonth.FocusForeColor = System.Drawing.Color.Black
        Me.txtSalaryPerMonth.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSalaryPerMonth.InlineText = "Enter The Monthly Salary Of Employee"
        Me.txtSalaryPerMonth.IsNegativeAllowed = False
        Me.txtSalaryPerMonth.Location = New System.Drawing.Point(3, 31)
        Me.txtSalaryPerMonth.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSalaryPerMonth.MaxLength = 10
        Me.txtSalaryPerMonth.MaxLines = 0R
        Me.txtSalaryPerMonth.MaxValue = 0R
        Me.txtSalaryPerMonth.MinValue = 0R
        Me.txtSalaryPerMonth.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSalaryPerMonth.Name = "txtSalaryPerMonth"
        Me.txtSalaryPerMonth.ShowSearchButton = False
        Me.txtSalaryPerMonth.Size = New System.Drawing.Size(636, 25)
        Me.txtSalaryPerMonth.SuppressNavigation = False
        Me.txtSalaryPerMonth.TabIndex = 24
        Me.txtSalaryPerMonth.Text = "0"
        Me.txtSalaryPerMonth.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtIncentives
        '
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.txtIncentives, 2)
        Me.txtIncentives.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtIncentives.DecimalPlaces = 2
        Me.txtIncentives.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIncentives.FocusBackColor = System.Drawing.Color.White
        Me.txtIncentives.FocusForeColor = System.Drawing.Color.Black
        Me.txtIncentives.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtIncentives.InlineText = "Enter Phone Number(Eg:911234567890)"
        Me.txtIncentives.IsNegativeAllowed = False
        Me.txtIncentives.Location = New System.Drawing.Point(3, 300)
        Me.txtIncentives.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIncentives.MaxLength = 10
        Me.txtIncentives.MaxLines = 0R
        Me.txtIncentives.MaxValue = 0R
        Me.txtIncentives.MinValue = 0R
        Me.txtIncentives.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtIncentives.Name = "txtIncentives"
        Me.txtIncentives.ShowSearchButton = False
        Me.txtIncentives.Size = New System.Drawing.Size(636, 25)
        Me.txtIncentives.SuppressNavigation = False
        Me.txtIncentives.TabIndex = 29
        Me.txtIncentives.Text = "0"
        Me.txtIncentives.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblCommission
        '
        Me.lblCommission.AutoSize = True
        Me.lblCommission.DisableRightButtonSwap = False
        Me.lblCommission.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCommission.Location = New System.Drawing.Point(3, 327)
        Me.lblCommission.Name = "lblCommission"
        Me.lblCommission.SecondaryText = Nothing
        Me.lblCommission.Size = New System.Drawing.Size(315, 20)
        Me.lblCommission.TabIndex = 73
        Me.lblCommission.Text = "Commission"
        '
        'lblCommisionAmount
        '
        Me.lblCommisionAmount.AutoSize = True
        Me.lblCommisionAmount.DisableRightButtonSwap = False
        Me.lblCommisionAmount.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCommisionAmount.Location = New System.Drawing.Point(3, 383)
        Me.lblCommisionAmount.Name = "lblCommisionAmount"
        Me.lblCommisionAmount.SecondaryText = Nothing
        Me.lblCommisionAmount.Size = New System.Drawing.Size(315, 20)
        Me.lblCommisionAmount.TabIndex = 74
        Me.lblCommisionAmount.Text = "Commission Amount"
        '
        'tbpPersonal
        '
        Me.tbpPersonal.Controls.Add(Me.TableLayoutPanelDCS4)
        Me.tbpPersonal.Location = New System.Drawing.Point(4, 29)
        Me.tbpPersonal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbpPersonal.Name = "tbpPersonal"
        Me.tbpPersonal.Size = New System.Drawing.Size(642, 443)
        Me.tbpPersonal.TabIndex = 3
        Me.tbpPersonal.Text = "Personal"
        Me.tbpPersonal.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 3
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.48387!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.36737!))
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.26525!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblQualification, 0, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtQualification, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.tgsMaritalStatus, 2, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblMaritalstatus, 2, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblSex, 1, 0)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtNoOfFamilyMembers, 0, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblNominee, 1, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtNominee, 1, 3)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblNoOFFamilyMembers, 0, 2)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblFathersName, 0, 4)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblSpouse, 1, 4)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtFathersName, 0, 5)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtSpouseName, 1, 5)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblSpouseEmployed, 1, 6)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblOwnerOfResidence, 2, 6)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.tgsOwnerOfResidence, 2, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.tgsSpouseEmployed, 1, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblBloddGroup, 0, 6)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtBloodGroup, 0, 7)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblPanNo, 0, 8)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtPanNo, 0, 9)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblBankAccNo, 1, 8)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtBankAccNo, 1, 9)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblDrivingLicenceNumber, 0, 10)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtDrivingLicenceNumber, 0, 11)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblDrivingLicenceExpiry, 1, 10)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.dtpDrivingLicenceNo, 1, 11)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblPassportNo, 0, 12)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.txtPassportNumber, 0, 13)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.lblPassportExpiry, 1, 12)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.dtpPassportExpiry, 1, 13)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.cmbgender, 1, 1)
        Me.TableLayoutPanelDCS4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 14
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.544502!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.424083!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.497382!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.115183!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.497382!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.900523!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.759162!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.162303!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.235602!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.376963!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.020942!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.591623!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.020942!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.853404!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(642, 443)
        Me.TableLayoutPanelDCS4.TabIndex = 2
        '
        'lblQualification
        '
        Me.lblQualification.AutoSize = True
        Me.lblQualification.DisableRightButtonSwap = False
        Me.lblQualification.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblQualification.Location = New System.Drawing.Point(3, 8)
        Me.lblQualification.Name = "lblQualification"
        Me.lblQualification.SecondaryText = Nothing
        Me.lblQualification.Size = New System.Drawing.Size(221, 20)
        Me.lblQualification.TabIndex = 0
        Me.lblQualification.Text = "Qualification"
        '
        'txtQualification
        '
        Me.txtQualification.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtQualification.DecimalPlaces = 0
        Me.txtQualification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQualification.FocusBackColor = System.Drawing.Color.White
        Me.txtQualification.FocusForeColor = System.Drawing.Color.Black
        Me.txtQualification.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtQualification.ForeColor = System.Drawing.Color.Silver
        Me.txtQualification.InlineText = "Enter The Qualification Of The Empoyee(Eg:Graduate)"
        Me.txtQualification.IsNegativeAllowed = False
        Me.txtQualification.Location = New System.Drawing.Point(3, 32)
        Me.txtQualification.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtQualification.MaxLength = 30
        Me.txtQualification.MaxLines = 0R
        Me.txtQualification.MaxValue = 0R
        Me.txtQualification.MinValue = 0R
        Me.txtQualification.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtQualification.Name = "txtQualification"
        Me.txtQualification.ShowSearchButton = False
        Me.txtQualification.Size = New System.Drawing.Size(221, 25)
        Me.txtQualification.SuppressNavigation = False
        Me.txtQualification.TabIndex = 32
        Me.txtQualification.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'tgsMaritalStatus
        '
        Me.tgsMaritalStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsMaritalStatus.Location = New System.Drawing.Point(456, 32)
        Me.tgsMaritalStatus.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tgsMaritalStatus.Name = "tgsMaritalStatus"
        Me.tgsMaritalStatus.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsMaritalStatus.OffText = "Single"
        Me.tgsMaritalStatus.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsMaritalStatus.OnText = "Married"
        Me.tgsMaritalStatus.Size = New System.Drawing.Size(183, 33)
        Me.tgsMaritalStatus.TabIndex = 39
        '
        'lblMaritalstatus
        '
        Me.lblMaritalstatus.AutoSize = True
        Me.lblMaritalstatus.DisableRightButtonSwap = False
        Me.lblMaritalstatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMaritalstatus.Location = New System.Drawing.Point(456, 8)
        Me.lblMaritalstatus.Name = "lblMaritalstatus"
        Me.lblMaritalstatus.SecondaryText = Nothing
        Me.lblMaritalstatus.Size = New System.Drawing.Size(183, 20)
        Me.lblMaritalstatus.TabIndex = 1
        Me.lblMaritalstatus.Text = "Marital Status"
        '
        'lblSex
        '
        Me.lblSex.AutoSize = True
        Me.lblSex.DisableRightButtonSwap = False
        Me.lblSex.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSex.Location = New System.Drawing.Point(230, 8)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.SecondaryText = Nothing
        Me.lblSex.Size = New System.Drawing.Size(220, 20)
        Me.lblSex.TabIndex = 85
        Me.lblSex.Text = "Gender"
        '
        'txtNoOfFamilyMembers
        '
        Me.txtNoOfFamilyMembers.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtNoOfFamilyMembers.DecimalPlaces = 0
        Me.txtNoOfFamilyMembers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNoOfFamilyMembers.FocusBackColor = System.Drawing.Color.White
        Me.txtNoOfFamilyMembers.FocusForeColor = System.Drawing.Color.Black
        Me.txtNoOfFamilyMembers.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtNoOfFamilyMembers.InlineText = "Enter The Number Of FamilyMembers Of The Employee"
        Me.txtNoOfFamilyMembers.IsNegativeAllowed = False
        Me.txtNoOfFamilyMembers.Location = New System.Drawing.Point(3, 97)
        Me.txtNoOfFamilyMembers.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNoOfFamilyMembers.MaxLength = 10
        Me.txtNoOfFamilyMembers.MaxLines = 0R
        Me.txtNoOfFamilyMembers.MaxValue = 0R
        Me.txtNoOfFamilyMembers.MinValue = 0R
        Me.txtNoOfFamilyMembers.Multiline = True
        Me.txtNoOfFamilyMembers.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtNoOfFamilyMembers.Name = "txtNoOfFamilyMembers"
        Me.txtNoOfFamilyMembers.ShowSearchButton = False
        Me.txtNoOfFamilyMembers.Size = New System.Drawing.Size(221, 27)
        Me.txtNoOfFamilyMembers.SuppressNavigation = False
        Me.txtNoOfFamilyMembers.TabIndex = 33
        Me.txtNoOfFamilyMembers.Text = "0"
        Me.txtNoOfFamilyMembers.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblNominee
        '
        Me.lblNominee.AutoSize = True
        Me.lblNominee.DisableRightButtonSwap = False
        Me.lblNominee.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNominee.Location = New System.Drawing.Point(230, 73)
        Me.lblNominee.Name = "lblNominee"
        Me.lblNominee.SecondaryText = Nothing
        Me.lblNominee.Size = New System.Drawing.Size(220, 20)
        Me.lblNominee.TabIndex = 3
        Me.lblNominee.Text = "Nominee"
        '
        'txtNominee
        '
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.txtNominee, 2)
        Me.txtNominee.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtNominee.DecimalPlaces = 0
        Me.txtNominee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNominee.FocusBackColor = System.Drawing.Color.White
        Me.txtNominee.FocusForeColor = System.Drawing.Color.Black
        Me.txtNominee.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtNominee.ForeColor = System.Drawing.Color.Silver
        Me.txtNominee.InlineText = "Enter The Name Of the Nominee"
        Me.txtNominee.IsNegativeAllowed = False
        Me.txtNominee.Location = New System.Drawing.Point(230, 97)
        Me.txtNominee.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNominee.MaxLength = 50
        Me.txtNominee.MaxLines = 0R
        Me.txtNominee.MaxValue = 0R
        Me.txtNominee.MinValue = 0R
        Me.txtNominee.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtNominee.Name = "txtNominee"
        Me.txtNominee.ShowSearchButton = False
        Me.txtNominee.Size = New System.Drawing.Size(409, 25)
        Me.txtNominee.SuppressNavigation = False
        Me.txtNominee.TabIndex = 41
        Me.txtNominee.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblNoOFFamilyMembers
        '
        Me.lblNoOFFamilyMembers.AutoSize = True
        Me.lblNoOFFamilyMembers.DisableRightButtonSwap = False
        Me.lblNoOFFamilyMembers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNoOFFamilyMembers.Location = New System.Drawing.Point(3, 73)
        Me.lblNoOFFamilyMembers.Name = "lblNoOFFamilyMembers"
        Me.lblNoOFFamilyMembers.SecondaryText = Nothing
        Me.lblNoOFFamilyMembers.Size = New System.Drawing.Size(221, 20)
        Me.lblNoOFFamilyMembers.TabIndex = 2
        Me.lblNoOFFamilyMembers.Text = "Number Of Family Members"
        '
        'lblFathersName
        '
        Me.lblFathersName.AutoSize = True
        Me.lblFathersName.DisableRightButtonSwap = False
        Me.lblFathersName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFathersName.Location = New System.Drawing.Point(3, 132)
        Me.lblFathersName.Name = "lblFathersName"
        Me.lblFathersName.SecondaryText = Nothing
        Me.lblFathersName.Size = New System.Drawing.Size(221, 20)
        Me.lblFathersName.TabIndex = 4
        Me.lblFathersName.Text = "Father's Name"
        '
        'lblSpouse
        '
        Me.lblSpouse.AutoSize = True
        Me.lblSpouse.DisableRightButtonSwap = False
        Me.lblSpouse.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSpouse.Location = New System.Drawing.Point(230, 132)
        Me.lblSpouse.Name = "lblSpouse"
        Me.lblSpouse.SecondaryText = Nothing
        Me.lblSpouse.Size = New System.Drawing.Size(220, 20)
        Me.lblSpouse.TabIndex = 6
        Me.lblSpouse.Text = "Spouse"
        '
        'txtFathersName
        '
        Me.txtFathersName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtFathersName.DecimalPlaces = 0
        Me.txtFathersName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFathersName.FocusBackColor = System.Drawing.Color.White
        Me.txtFathersName.FocusForeColor = System.Drawing.Color.Black
        Me.txtFathersName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtFathersName.ForeColor = System.Drawing.Color.Silver
        Me.txtFathersName.InlineText = "Enter Father's Name of the Employee"
        Me.txtFathersName.IsNegativeAllowed = False
        Me.txtFathersName.Location = New System.Drawing.Point(3, 156)
        Me.txtFathersName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFathersName.MaxLength = 50
        Me.txtFathersName.MaxLines = 0R
        Me.txtFathersName.MaxValue = 0R
        Me.txtFathersName.MinValue = 0R
        Me.txtFathersName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtFathersName.Name = "txtFathersName"
        Me.txtFathersName.ShowSearchButton = False
        Me.txtFathersName.Size = New System.Drawing.Size(221, 25)
        Me.txtFathersName.SuppressNavigation = False
        Me.txtFathersName.TabIndex = 34
        Me.txtFathersName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'txtSpouseName
        '
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.txtSpouseName, 2)
        Me.txtSpouseName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtSpouseName.DecimalPlaces = 0
        Me.txtSpouseName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSpouseName.FocusBackColor = System.Drawing.Color.White
        Me.txtSpouseName.FocusForeColor = System.Drawing.Color.Black
        Me.txtSpouseName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSpouseName.ForeColor = System.Drawing.Color.Silver
        Me.txtSpouseName.InlineText = "Enter SpouseName"
        Me.txtSpouseName.IsNegativeAllowed = False
        Me.txtSpouseName.Location = New System.Drawing.Point(230, 156)
        Me.txtSpouseName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSpouseName.MaxLength = 30
        Me.txtSpouseName.MaxLines = 0R
        Me.txtSpouseName.MaxValue = 0R
        Me.txtSpouseName.MinValue = 0R
        Me.txtSpouseName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSpouseName.Name = "txtSpouseName"
        Me.txtSpouseName.ShowSearchButton = False
        Me.txtSpouseName.Size = New System.Drawing.Size(409, 25)
        Me.txtSpouseName.SuppressNavigation = False
        Me.txtSpouseName.TabIndex = 42
        Me.txtSpouseName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblSpouseEmployed
        '
        Me.lblSpouseEmployed.AutoSize = True
        Me.lblSpouseEmployed.DisableRightButtonSwap = False
        Me.lblSpouseEmployed.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSpouseEmployed.Location = New System.Drawing.Point(230, 196)
        Me.lblSpouseEmployed.Name = "lblSpouseEmployed"
        Me.lblSpouseEmployed.SecondaryText = Nothing
        Me.lblSpouseEmployed.Size = New System.Drawing.Size(220, 20)
        Me.lblSpouseEmployed.TabIndex = 7
        Me.lblSpouseEmployed.Text = "Spouse is Employed or not "
        '
        'lblOwnerOfResidence
        '
        Me.lblOwnerOfResidence.AutoSize = True
        Me.lblOwnerOfResidence.DisableRightButtonSwap = False
        Me.lblOwnerOfResidence.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblOwnerOfResidence.Location = New System.Drawing.Point(456, 196)
        Me.lblOwnerOfResidence.Name = "lblOwnerOfResidence"
        Me.lblOwnerOfResidence.SecondaryText = Nothing
        Me.lblOwnerOfResidence.Size = New System.Drawing.Size(183, 20)
        Me.lblOwnerOfResidence.TabIndex = 73
        Me.lblOwnerOfResidence.Text = "Own Home"
        '
        'tgsOwnerOfResidence
        '
        Me.tgsOwnerOfResidence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsOwnerOfResidence.Location = New System.Drawing.Point(456, 220)
        Me.tgsOwnerOfResidence.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tgsOwnerOfResidence.Name = "tgsOwnerOfResidence"
        Me.tgsOwnerOfResidence.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsOwnerOfResidence.OffText = "Not Owned"
        Me.tgsOwnerOfResidence.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsOwnerOfResidence.OnText = "Owned"
        Me.tgsOwnerOfResidence.Size = New System.Drawing.Size(183, 32)
        Me.tgsOwnerOfResidence.TabIndex = 44
        '
        'tgsSpouseEmployed
        '
        Me.tgsSpouseEmployed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsSpouseEmployed.Location = New System.Drawing.Point(230, 220)
        Me.tgsSpouseEmployed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tgsSpouseEmployed.Name = "tgsSpouseEmployed"
        Me.tgsSpouseEmployed.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsSpouseEmployed.OffText = "Not Employed"
        Me.tgsSpouseEmployed.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsSpouseEmployed.OnText = "Employed"
        Me.tgsSpouseEmployed.Size = New System.Drawing.Size(220, 32)
        Me.tgsSpouseEmployed.TabIndex = 43
        '
        'lblBloddGroup
        '
        Me.lblBloddGroup.AutoSize = True
        Me.lblBloddGroup.DisableRightButtonSwap = False
        Me.lblBloddGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblBloddGroup.Location = New System.Drawing.Point(3, 196)
        Me.lblBloddGroup.Name = "lblBloddGroup"
        Me.lblBloddGroup.SecondaryText = Nothing
        Me.lblBloddGroup.Size = New System.Drawing.Size(221, 20)
        Me.lblBloddGroup.TabIndex = 8
        Me.lblBloddGroup.Text = "Blood Group"
        '
        'txtBloodGroup
        '
        Me.txtBloodGroup.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtBloodGroup.DecimalPlaces = 0
        Me.txtBloodGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBloodGroup.FocusBackColor = System.Drawing.Color.White
        Me.txtBloodGroup.FocusForeColor = System.Drawing.Color.Black
        Me.txtBloodGroup.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBloodGroup.ForeColor = System.Drawing.Color.Silver
        Me.txtBloodGroup.InlineText = "Enter The BloodGroup Of Employee"
        Me.txtBloodGroup.IsNegativeAllowed = False
        Me.txtBloodGroup.Location = New System.Drawing.Point(3, 220)
        Me.txtBloodGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtBloodGroup.MaxLength = 50
        Me.txtBloodGroup.MaxLines = 0R
        Me.txtBloodGroup.MaxValue = 0R
        Me.txtBloodGroup.MinValue = 0R
        Me.txtBloodGroup.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBloodGroup.Name = "txtBloodGroup"
        Me.txtBloodGroup.ShowSearchButton = False
        Me.txtBloodGroup.Size = New System.Drawing.Size(221, 25)
        Me.txtBloodGroup.SuppressNavigation = False
        Me.txtBloodGroup.TabIndex = 35
        Me.txtBloodGroup.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblPanNo
        '
        Me.lblPanNo.AutoSize = True
        Me.lblPanNo.DisableRightButtonSwap = False
        Me.lblPanNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPanNo.Location = New System.Drawing.Point(3, 259)
        Me.lblPanNo.Name = "lblPanNo"
        Me.lblPanNo.SecondaryText = Nothing
        Me.lblPanNo.Size = New System.Drawing.Size(221, 20)
        Me.lblPanNo.TabIndex = 9
        Me.lblPanNo.Text = "PAN Number"
        '
        'txtPanNo
        '
        Me.txtPanNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtPanNo.DecimalPlaces = 0
        Me.txtPanNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPanNo.FocusBackColor = System.Drawing.Color.White
        Me.txtPanNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtPanNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPanNo.ForeColor = System.Drawing.Color.Silver
        Me.txtPanNo.InlineText = "Enter The PAN Card Number"
        Me.txtPanNo.IsNegativeAllowed = False
        Me.txtPanNo.Location = New System.Drawing.Point(3, 283)
        Me.txtPanNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPanNo.MaxLength = 50
        Me.txtPanNo.MaxLines = 0R
        Me.txtPanNo.MaxValue = 0R
        Me.txtPanNo.MinValue = 0R
        Me.txtPanNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPanNo.Name = "txtPanNo"
        Me.txtPanNo.ShowSearchButton = False
        Me.txtPanNo.Size = New System.Drawing.Size(221, 25)
        Me.txtPanNo.SuppressNavigation = False
        Me.txtPanNo.TabIndex = 36
        Me.txtPanNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblBankAccNo
        '
        Me.lblBankAccNo.AutoSize = True
        Me.lblBankAccNo.DisableRightButtonSwap = False
        Me.lblBankAccNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblBankAccNo.Location = New System.Drawing.Point(230, 259)
        Me.lblBankAccNo.Name = "lblBankAccNo"
        Me.lblBankAccNo.SecondaryText = Nothing
        Me.lblBankAccNo.Size = New System.Drawing.Size(220, 20)
        Me.lblBankAccNo.TabIndex = 79
        Me.lblBankAccNo.Text = "Bank Account Number"
        '
        'txtBankAccNo
        '
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.txtBankAccNo, 2)
        Me.txtBankAccNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.IntegerCols
        Me.txtBankAccNo.DecimalPlaces = 0
        Me.txtBankAccNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBankAccNo.FocusBackColor = System.Drawing.Color.White
        Me.txtBankAccNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtBankAccNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtBankAccNo.ForeColor = System.Drawing.Color.Silver
        Me.txtBankAccNo.InlineText = "Enter The Bank Account Number"
        Me.txtBankAccNo.IsNegativeAllowed = False
        Me.txtBankAccNo.Location = New System.Drawing.Point(230, 283)
        Me.txtBankAccNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtBankAccNo.MaxLength = 30
        Me.txtBankAccNo.MaxLines = 0R
        Me.txtBankAccNo.MaxValue = 0R
        Me.txtBankAccNo.MinValue = 0R
        Me.txtBankAccNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtBankAccNo.Name = "txtBankAccNo"
        Me.txtBankAccNo.ShowSearchButton = False
        Me.txtBankAccNo.Size = New System.Drawing.Size(409, 25)
        Me.txtBankAccNo.SuppressNavigation = False
        Me.txtBankAccNo.TabIndex = 45
        Me.txtBankAccNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblDrivingLicenceNumber
        '
        Me.lblDrivingLicenceNumber.AutoSize = True
        Me.lblDrivingLicenceNumber.DisableRightButtonSwap = False
        Me.lblDrivingLicenceNumber.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDrivingLicenceNumber.Location = New System.Drawing.Point(3, 322)
        Me.lblDrivingLicenceNumber.Name = "lblDrivingLicenceNumber"
        Me.lblDrivingLicenceNumber.SecondaryText = Nothing
        Me.lblDrivingLicenceNumber.Size = New System.Drawing.Size(221, 20)
        Me.lblDrivingLicenceNumber.TabIndex = 93
        Me.lblDrivingLicenceNumber.Text = "Driving Licence Number"
        '
        'txtDrivingLicenceNumber
        '
        Me.txtDrivingLicenceNumber.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtDrivingLicenceNumber.DecimalPlaces = 0
        Me.txtDrivingLicenceNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDrivingLicenceNumber.FocusBackColor = System.Drawing.Color.White
        Me.txtDrivingLicenceNumber.FocusForeColor = System.Drawing.Color.Black
        Me.txtDrivingLicenceNumber.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtDrivingLicenceNumber.ForeColor = System.Drawing.Color.Silver
        Me.txtDrivingLicenceNumber.InlineText = "Enter The Driving Licence No"
        Me.txtDrivingLicenceNumber.IsNegativeAllowed = False
        Me.txtDrivingLicenceNumber.Location = New System.Drawing.Point(3, 346)
        Me.txtDrivingLicenceNumber.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDrivingLicenceNumber.MaxLength = 50
        Me.txtDrivingLicenceNumber.MaxLines = 0R
        Me.txtDrivingLicenceNumber.MaxValue = 0R
        Me.txtDrivingLicenceNumber.MinValue = 0R
        Me.txtDrivingLicenceNumber.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtDrivingLicenceNumber.Name = "txtDrivingLicenceNumber"
        Me.txtDrivingLicenceNumber.ShowSearchButton = False
        Me.txtDrivingLicenceNumber.Size = New System.Drawing.Size(221, 25)
        Me.txtDrivingLicenceNumber.SuppressNavigation = False
        Me.txtDrivingLicenceNumber.TabIndex = 37
        Me.txtDrivingLicenceNumber.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblDrivingLicenceExpiry
        '
        Me.lblDrivingLicenceExpiry.AutoSize = True
        Me.lblDrivingLicenceExpiry.DisableRightButtonSwap = False
        Me.lblDrivingLicenceExpiry.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDrivingLicenceExpiry.Location = New System.Drawing.Point(230, 322)
        Me.lblDrivingLicenceExpiry.Name = "lblDrivingLicenceExpiry"
        Me.lblDrivingLicenceExpiry.SecondaryText = Nothing
        Me.lblDrivingLicenceExpiry.Size = New System.Drawing.Size(220, 20)
        Me.lblDrivingLicenceExpiry.TabIndex = 94
        Me.lblDrivingLicenceExpiry.Text = "Driving Licence Expiry"
        '
        'dtpDrivingLicenceNo
        '
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.dtpDrivingLicenceNo, 2)
        Me.dtpDrivingLicenceNo.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDrivingLicenceNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDrivingLicenceNo.FocusBackColor = System.Drawing.Color.White
        Me.dtpDrivingLicenceNo.FocusForeColor = System.Drawing.Color.Black
        Me.dtpDrivingLicenceNo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDrivingLicenceNo.Location = New System.Drawing.Point(230, 346)
        Me.dtpDrivingLicenceNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpDrivingLicenceNo.Name = "dtpDrivingLicenceNo"
        Me.dtpDrivingLicenceNo.Size = New System.Drawing.Size(409, 27)
        Me.dtpDrivingLicenceNo.TabIndex = 46
        Me.dtpDrivingLicenceNo.Value = New Date(2017, 2, 1, 0, 0, 0, 0)
        Me.dtpDrivingLicenceNo.ValueFormatted = New Date(2017, 2, 1, 0, 0, 0, 0)
        '
        'lblPassportNo
        '
        Me.lblPassportNo.AutoSize = True
        Me.lblPassportNo.DisableRightButtonSwap = False
        Me.lblPassportNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPassportNo.Location = New System.Drawing.Point(3, 381)
        Me.lblPassportNo.Name = "lblPassportNo"
        Me.lblPassportNo.SecondaryText = Nothing
        Me.lblPassportNo.Size = New System.Drawing.Size(221, 20)
        Me.lblPassportNo.TabIndex = 98
        Me.lblPassportNo.Text = "Passport Number"
        '
        'txtPassportNumber
        '
        Me.txtPassportNumber.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.String
        Me.txtPassportNumber.DecimalPlaces = 0
        Me.txtPassportNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPassportNumber.FocusBackColor = System.Drawing.Color.White
        Me.txtPassportNumber.FocusForeColor = System.Drawing.Color.Black
        Me.txtPassportNumber.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPassportNumber.ForeColor = System.Drawing.Color.Silver
        Me.txtPassportNumber.InlineText = "Enter The Passport Number"
        Me.txtPassportNumber.IsNegativeAllowed = False
        Me.txtPassportNumber.Location = New System.Drawing.Point(3, 405)
        Me.txtPassportNumber.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPassportNumber.MaxLength = 50
        Me.txtPassportNumber.MaxLines = 0R
        Me.txtPassportNumber.MaxValue = 0R
        Me.txtPassportNumber.MinValue = 0R
        Me.txtPassportNumber.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPassportNumber.Name = "txtPassportNumber"
        Me.txtPassportNumber.ShowSearchButton = False
        Me.txtPassportNumber.Size = New System.Drawing.Size(221, 25)
        Me.txtPassportNumber.SuppressNavigation = False
        Me.txtPassportNumber.TabIndex = 38
        Me.txtPassportNumber.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'lblPassportExpiry
        '
        Me.lblPassportExpiry.AutoSize = True
        Me.lblPassportExpiry.DisableRightButtonSwap = False
        Me.lblPassportExpiry.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPassportExpiry.Location = New System.Drawing.Point(230, 381)
        Me.lblPassportExpiry.Name = "lblPassportExpiry"
        Me.lblPassportExpiry.SecondaryText = Nothing
        Me.lblPassportExpiry.Size = New System.Drawing.Size(220, 20)
        Me.lblPassportExpiry.TabIndex = 99
        Me.lblPassportExpiry.Text = "Passort Expiry"
        '
        'dtpPassportExpiry
        '
        Me.TableLayoutPanelDCS4.SetColumnSpan(Me.dtpPassportExpiry, 2)
        Me.dtpPassportExpiry.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPassportExpiry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpPassportExpiry.FocusBackColor = System.Drawing.Color.White
        Me.dtpPassportExpiry.FocusForeColor = System.Drawing.Color.Black
        Me.dtpPassportExpiry.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPassportExpiry.Location = New System.Drawing.Point(230, 405)
        Me.dtpPassportExpiry.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtpPassportExpiry.Name = "dtpPassportExpiry"
        Me.dtpPassportExpiry.Size = New System.Drawing.Size(409, 27)
        Me.dtpPassportExpiry.TabIndex = 47
        Me.dtpPassportExpiry.Value = New Date(2017, 2, 1, 0, 0, 0, 0)
        Me.dtpPassportExpiry.ValueFormatted = New Date(2017, 2, 1, 0, 0, 0, 0)
        '
        'cmbgender
        '
        Me.cmbgender.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbgender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgender.FocusBackColor = System.Drawing.Color.White
        Me.cmbgender.FocusForeColor = System.Drawing.Color.Black
        Me.cmbgender.FormattingEnabled = True
        Me.cmbgender.Items.AddRange(New Object() {"Male", "Female", "Other"})
        Me.cmbgender.Location = New System.Drawing.Point(230, 31)
        Me.cmbgender.Name = "cmbgender"
        Me.cmbgender.Size = New System.Drawing.Size(220, 28)
        Me.cmbgender.StrictItemSelect = False
        Me.cmbgender.SuppressNavigation = False
        Me.cmbgender.TabIndex = 100
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(656, 605)
        Me.Controls.Add(Me.tblMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmEmployee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Employee"
        Me.tblMain.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.ResumeLayout(False)
        Me.TableLayoutPanelDCS5.PerformLayout()
        Me.tbcEmployee.ResumeLayout(False)
        Me.tbpGeneral.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        CType(Me.pbEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpofficial.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.tbpPayterms.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.tbpPersonal.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
