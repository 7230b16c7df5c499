<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUser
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
        Me.lblUserName = New DCSCustomControls.LabelDCS()
        Me.lblGroup = New DCSCustomControls.LabelDCS()
        Me.lblPassword = New DCSCustomControls.LabelDCS()
        Me.lblConfirmPassword = New DCSCustomControls.LabelDCS()
        Me.lblHintQuestion = New DCSCustomControls.LabelDCS()
        Me.lblHintAnswer = New DCSCustomControls.LabelDCS()
        Me.txtHintAnswer = New DCSCustomControls.TextBoxDCS()
        Me.txtName = New DCSCustomControls.TextBoxDCS()
        Me.cmbGroup = New DCSCustomControls.ComboBoxDCS()
        Me.txtPassword = New DCSCustomControls.TextBoxDCS()
        Me.txtConfirmPassword = New DCSCustomControls.TextBoxDCS()
        Me.txtHintQuestion = New DCSCustomControls.TextBoxDCS()
        Me.lblCostcenter = New DCSCustomControls.LabelDCS()
        Me.chklCostCenter = New DCSCustomControls.CheckedListBoxDCS()
        Me.chklWorkingDays = New DCSCustomControls.CheckedListBoxDCS()
        Me.tgsAccessStatus = New JCS.ToggleSwitch()
        Me.lblAccessStatus = New DCSCustomControls.LabelDCS()
        Me.lbtnShowUserActivity = New System.Windows.Forms.LinkLabel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblWorkingDays = New DCSCustomControls.LabelDCS()
        Me.lblSaleVchType = New DCSCustomControls.LabelDCS()
        Me.cmbSaleVchType = New DCSCustomControls.ComboBoxDCS()
        Me.cmbReturnVchType = New DCSCustomControls.ComboBoxDCS()
        Me.cmbOrderVchType = New DCSCustomControls.ComboBoxDCS()
        Me.cmbReceiptVchType = New DCSCustomControls.ComboBoxDCS()
        Me.lblReturnVchType = New DCSCustomControls.LabelDCS()
        Me.lblOrderVchtype = New DCSCustomControls.LabelDCS()
        Me.lblReceiptVoucher = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TgsUserLedger = New JCS.ToggleSwitch()
        Me.cboUserLedger = New DCSCustomControls.ComboBoxDCS()
        Me.lblChangePWD = New DCSCustomControls.LabelDCS()
        Me.tgsChangePassword = New JCS.ToggleSwitch()
        Me.btnLedger = New System.Windows.Forms.Button()
        Me.LabelDCS1 = New DCSCustomControls.LabelDCS()
        Me.cboCostCentre = New DCSCustomControls.ComboBoxDCS()
        Me.LabelDCS2 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 3
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.77851!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.08559!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.13591!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblUserName, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblGroup, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblPassword, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblConfirmPassword, 0, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblHintQuestion, 0, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblHintAnswer, 0, 10)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtHintAnswer, 0, 11)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtName, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbGroup, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtPassword, 0, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtConfirmPassword, 0, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtHintQuestion, 0, 9)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblCostcenter, 2, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.chklCostCenter, 2, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.chklWorkingDays, 2, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tgsAccessStatus, 0, 13)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblAccessStatus, 0, 12)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lbtnShowUserActivity, 2, 13)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnSearch, 2, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblWorkingDays, 2, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblSaleVchType, 1, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbSaleVchType, 1, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbReturnVchType, 1, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbOrderVchType, 1, 9)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbReceiptVchType, 1, 11)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblReturnVchType, 1, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblOrderVchtype, 1, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblReceiptVoucher, 1, 10)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanel1, 0, 17)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TgsUserLedger, 1, 15)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cboUserLedger, 1, 16)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblChangePWD, 0, 15)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.tgsChangePassword, 0, 16)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnLedger, 2, 16)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS1, 1, 12)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cboCostCentre, 1, 13)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS2, 1, 14)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 18
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(652, 522)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.DisableRightButtonSwap = False
        Me.lblUserName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblUserName.Location = New System.Drawing.Point(3, 11)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.SecondaryText = Nothing
        Me.lblUserName.Size = New System.Drawing.Size(214, 17)
        Me.lblUserName.TabIndex = 0
        Me.lblUserName.Text = "User Name"
        '
        'lblGroup
        '
        Me.lblGroup.AutoSize = True
        Me.lblGroup.DisableRightButtonSwap = False
        Me.lblGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGroup.Location = New System.Drawing.Point(3, 67)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.SecondaryText = Nothing
        Me.lblGroup.Size = New System.Drawing.Size(214, 17)
        Me.lblGroup.TabIndex = 1
        Me.lblGroup.Text = "Group"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.DisableRightButtonSwap = False
        Me.lblPassword.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPassword.Location = New System.Drawing.Point(3, 123)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.SecondaryText = Nothing
        Me.lblPassword.Size = New System.Drawing.Size(214, 17)
        Me.lblPassword.TabIndex = 2
        Me.lblPassword.Text = "Password"
        '
        'lblConfirmPassword
        '
        Me.lblConfirmPassword.AutoSize = True
        Me.lblConfirmPassword.DisableRightButtonSwap = False
        Me.lblConfirmPassword.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblConfirmPassword.Location = New System.Drawing.Point(3, 179)
        Me.lblConfirmPassword.Name = "lblConfirmPassword"
        Me.lblConfirmPassword.SecondaryText = Nothing
        Me.lblConfirmPassword.Size = New System.Drawing.Size(214, 17)
        Me.lblConfirmPassword.TabIndex = 3
        Me.lblConfirmPassword.Text = "ConfirmPassword"
        '
        'lblHintQuestion
        '
        Me.lblHintQuestion.AutoSize = True
        Me.lblHintQuestion.DisableRightButtonSwap = False
        Me.lblHintQuestion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHintQuestion.Location = New System.Drawing.Point(3, 235)
        Me.lblHintQuestion.Name = "lblHintQuestion"
        Me.lblHintQuestion.SecondaryText = Nothing
        Me.lblHintQuestion.Size = New System.Drawing.Size(214, 17)
        Me.lblHintQuestion.TabIndex = 4
        Me.lblHintQuestion.Text = "Hint Question"
        '
        'lblHintAnswer
        '
        Me.lblHintAnswer.AutoSize = True
        Me.lblHintAnswer.DisableRightButtonSwap = False
        Me.lblHintAnswer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHintAnswer.Location = New System.Drawing.Point(3, 291)
        Me.lblHintAnswer.Name = "lblHintAnswer"
        Me.lblHintAnswer.SecondaryText = Nothing
        Me.lblHintAnswer.Size = New System.Drawing.Size(214, 17)
        Me.lblHintAnswer.TabIndex = 5
        Me.lblHintAnswer.Text = "Hint Answer"
        '
        'txtHintAnswer
        '
        Me.txtHintAnswer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Varchar
        Me.txtHintAnswer.DecimalPlaces = 0
        Me.txtHintAnswer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtHintAnswer.FocusBackColor = System.Drawing.Color.White
        Me.txtHintAnswer.FocusForeColor = System.Drawing.Color.Black
        Me.txtHintAnswer.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtHintAnswer.ForeColor = System.Drawing.Color.Silver
        Me.txtHintAnswer.InlineText = "Enter HintAnswer(Eg Puppy)"
        Me.txtHintAnswer.IsNegativeAllowed = False
        Me.txtHintAnswer.Location = New System.Drawing.Point(3, 312)
        Me.txtHintAnswer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHintAnswer.MaxLines = 0.0R
        Me.txtHintAnswer.MaxValue = 0R
        Me.txtHintAnswer.MinValue = 0R
        Me.txtHintAnswer.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtHintAnswer.Name = "txtHintAnswer"
        Me.txtHintAnswer.ShowSearchButton = False
        Me.txtHintAnswer.Size = New System.Drawing.Size(214, 25)
        Me.txtHintAnswer.SuppressNavigation = False
        Me.txtHintAnswer.TabIndex = 6
        Me.txtHintAnswer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.First_Letter_Capital
        '
        'txtName
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.txtName, 2)
        Me.txtName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Varchar
        Me.txtName.DecimalPlaces = 0
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.FocusBackColor = System.Drawing.Color.White
        Me.txtName.FocusForeColor = System.Drawing.Color.Black
        Me.txtName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtName.ForeColor = System.Drawing.Color.Silver
        Me.txtName.InlineText = "Enter UserName"
        Me.txtName.IsNegativeAllowed = False
        Me.txtName.Location = New System.Drawing.Point(3, 32)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtName.MaxLines = 0.0R
        Me.txtName.MaxValue = 0R
        Me.txtName.MinValue = 0R
        Me.txtName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtName.Name = "txtName"
        Me.txtName.ShowSearchButton = False
        Me.txtName.Size = New System.Drawing.Size(436, 25)
        Me.txtName.SuppressNavigation = False
        Me.txtName.TabIndex = 1
        Me.txtName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.First_Letter_Capital
        '
        'cmbGroup
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.cmbGroup, 2)
        Me.cmbGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FocusBackColor = System.Drawing.Color.White
        Me.cmbGroup.FocusForeColor = System.Drawing.Color.Black
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Items.AddRange(New Object() {"Admin", "Sales"})
        Me.cmbGroup.Location = New System.Drawing.Point(3, 87)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(436, 25)
        Me.cmbGroup.StrictItemSelect = False
        Me.cmbGroup.SuppressNavigation = False
        Me.cmbGroup.TabIndex = 2
        '
        'txtPassword
        '
        Me.txtPassword.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Varchar
        Me.txtPassword.DecimalPlaces = 0
        Me.txtPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPassword.FocusBackColor = System.Drawing.Color.White
        Me.txtPassword.FocusForeColor = System.Drawing.Color.Black
        Me.txtPassword.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPassword.ForeColor = System.Drawing.Color.Silver
        Me.txtPassword.InlineText = "Enter Password"
        Me.txtPassword.IsNegativeAllowed = False
        Me.txtPassword.Location = New System.Drawing.Point(3, 144)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPassword.MaxLines = 0.0R
        Me.txtPassword.MaxValue = 0R
        Me.txtPassword.MinValue = 0R
        Me.txtPassword.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.ShowSearchButton = False
        Me.txtPassword.Size = New System.Drawing.Size(214, 25)
        Me.txtPassword.SuppressNavigation = False
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.First_Letter_Capital
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Varchar
        Me.txtConfirmPassword.DecimalPlaces = 0
        Me.txtConfirmPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtConfirmPassword.FocusBackColor = System.Drawing.Color.White
        Me.txtConfirmPassword.FocusForeColor = System.Drawing.Color.Black
        Me.txtConfirmPassword.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtConfirmPassword.ForeColor = System.Drawing.Color.Silver
        Me.txtConfirmPassword.InlineText = "Enter Password Again For Confirmation"
        Me.txtConfirmPassword.IsNegativeAllowed = False
        Me.txtConfirmPassword.Location = New System.Drawing.Point(3, 200)
        Me.txtConfirmPassword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtConfirmPassword.MaxLines = 0.0R
        Me.txtConfirmPassword.MaxValue = 0R
        Me.txtConfirmPassword.MinValue = 0R
        Me.txtConfirmPassword.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPassword.ShowSearchButton = False
        Me.txtConfirmPassword.Size = New System.Drawing.Size(214, 25)
        Me.txtConfirmPassword.SuppressNavigation = False
        Me.txtConfirmPassword.TabIndex = 4
        Me.txtConfirmPassword.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.First_Letter_Capital
        '
        'txtHintQuestion
        '
        Me.txtHintQuestion.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Varchar
        Me.txtHintQuestion.DecimalPlaces = 0
        Me.txtHintQuestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtHintQuestion.FocusBackColor = System.Drawing.Color.White
        Me.txtHintQuestion.FocusForeColor = System.Drawing.Color.Black
        Me.txtHintQuestion.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtHintQuestion.ForeColor = System.Drawing.Color.Silver
        Me.txtHintQuestion.InlineText = "Enter HintQuestion(Eg:Pet's Name)"
        Me.txtHintQuestion.IsNegativeAllowed = False
        Me.txtHintQuestion.Location = New System.Drawing.Point(3, 256)
        Me.txtHintQuestion.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHintQuestion.MaxLines = 0.0R
        Me.txtHintQuestion.MaxValue = 0R
        Me.txtHintQuestion.MinValue = 0R
        Me.txtHintQuestion.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtHintQuestion.Name = "txtHintQuestion"
        Me.txtHintQuestion.ShowSearchButton = False
        Me.txtHintQuestion.Size = New System.Drawing.Size(214, 25)
        Me.txtHintQuestion.SuppressNavigation = False
        Me.txtHintQuestion.TabIndex = 5
        Me.txtHintQuestion.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.First_Letter_Capital
        '
        'lblCostcenter
        '
        Me.lblCostcenter.AutoSize = True
        Me.lblCostcenter.DisableRightButtonSwap = False
        Me.lblCostcenter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCostcenter.Location = New System.Drawing.Point(445, 39)
        Me.lblCostcenter.Name = "lblCostcenter"
        Me.lblCostcenter.SecondaryText = Nothing
        Me.lblCostcenter.Size = New System.Drawing.Size(204, 17)
        Me.lblCostcenter.TabIndex = 8
        Me.lblCostcenter.Text = "Cost Center"
        '
        'chklCostCenter
        '
        Me.chklCostCenter.CheckOnClick = True
        Me.chklCostCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chklCostCenter.FocusBackColor = System.Drawing.Color.White
        Me.chklCostCenter.FocusForeColor = System.Drawing.Color.Black
        Me.chklCostCenter.FormattingEnabled = True
        Me.chklCostCenter.Location = New System.Drawing.Point(445, 59)
        Me.chklCostCenter.Name = "chklCostCenter"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.chklCostCenter, 5)
        Me.chklCostCenter.Size = New System.Drawing.Size(204, 134)
        Me.chklCostCenter.StrictItemSelect = False
        Me.chklCostCenter.TabIndex = 7
        '
        'chklWorkingDays
        '
        Me.chklWorkingDays.CheckOnClick = True
        Me.chklWorkingDays.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chklWorkingDays.FocusBackColor = System.Drawing.Color.White
        Me.chklWorkingDays.FocusForeColor = System.Drawing.Color.Black
        Me.chklWorkingDays.FormattingEnabled = True
        Me.chklWorkingDays.Location = New System.Drawing.Point(445, 227)
        Me.chklWorkingDays.Name = "chklWorkingDays"
        Me.TableLayoutPanelDCS1.SetRowSpan(Me.chklWorkingDays, 5)
        Me.chklWorkingDays.Size = New System.Drawing.Size(204, 134)
        Me.chklWorkingDays.StrictItemSelect = False
        Me.chklWorkingDays.TabIndex = 8
        '
        'tgsAccessStatus
        '
        Me.tgsAccessStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsAccessStatus.Location = New System.Drawing.Point(3, 368)
        Me.tgsAccessStatus.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tgsAccessStatus.Name = "tgsAccessStatus"
        Me.tgsAccessStatus.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsAccessStatus.OffText = "Deactive"
        Me.tgsAccessStatus.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsAccessStatus.OnText = "Active"
        Me.tgsAccessStatus.Size = New System.Drawing.Size(214, 20)
        Me.tgsAccessStatus.TabIndex = 9
        '
        'lblAccessStatus
        '
        Me.lblAccessStatus.AutoSize = True
        Me.lblAccessStatus.DisableRightButtonSwap = False
        Me.lblAccessStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAccessStatus.Location = New System.Drawing.Point(3, 347)
        Me.lblAccessStatus.Name = "lblAccessStatus"
        Me.lblAccessStatus.SecondaryText = Nothing
        Me.lblAccessStatus.Size = New System.Drawing.Size(214, 17)
        Me.lblAccessStatus.TabIndex = 76
        Me.lblAccessStatus.Text = "Access Status"
        '
        'lbtnShowUserActivity
        '
        Me.lbtnShowUserActivity.AutoSize = True
        Me.lbtnShowUserActivity.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbtnShowUserActivity.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lbtnShowUserActivity.LinkColor = System.Drawing.Color.Black
        Me.lbtnShowUserActivity.Location = New System.Drawing.Point(445, 375)
        Me.lbtnShowUserActivity.Name = "lbtnShowUserActivity"
        Me.lbtnShowUserActivity.Size = New System.Drawing.Size(204, 17)
        Me.lbtnShowUserActivity.TabIndex = 79
        Me.lbtnShowUserActivity.TabStop = True
        Me.lbtnShowUserActivity.Text = "Click Here To Show User Activity"
        Me.lbtnShowUserActivity.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Image = My.Resources.Resources.search21
        Me.btnSearch.Location = New System.Drawing.Point(619, 4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(30, 19)
        Me.btnSearch.TabIndex = 82
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblWorkingDays
        '
        Me.lblWorkingDays.AutoSize = True
        Me.lblWorkingDays.DisableRightButtonSwap = False
        Me.lblWorkingDays.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblWorkingDays.Location = New System.Drawing.Point(445, 207)
        Me.lblWorkingDays.Name = "lblWorkingDays"
        Me.lblWorkingDays.SecondaryText = Nothing
        Me.lblWorkingDays.Size = New System.Drawing.Size(204, 17)
        Me.lblWorkingDays.TabIndex = 6
        Me.lblWorkingDays.Text = "Working Days"
        '
        'lblSaleVchType
        '
        Me.lblSaleVchType.AutoSize = True
        Me.lblSaleVchType.DisableRightButtonSwap = False
        Me.lblSaleVchType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSaleVchType.Location = New System.Drawing.Point(223, 123)
        Me.lblSaleVchType.Name = "lblSaleVchType"
        Me.lblSaleVchType.SecondaryText = Nothing
        Me.lblSaleVchType.Size = New System.Drawing.Size(216, 17)
        Me.lblSaleVchType.TabIndex = 83
        Me.lblSaleVchType.Text = "Sales Voucher Type"
        '
        'cmbSaleVchType
        '
        Me.cmbSaleVchType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSaleVchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaleVchType.FocusBackColor = System.Drawing.Color.White
        Me.cmbSaleVchType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbSaleVchType.FormattingEnabled = True
        Me.cmbSaleVchType.Location = New System.Drawing.Point(223, 143)
        Me.cmbSaleVchType.Name = "cmbSaleVchType"
        Me.cmbSaleVchType.Size = New System.Drawing.Size(216, 25)
        Me.cmbSaleVchType.StrictItemSelect = False
        Me.cmbSaleVchType.SuppressNavigation = False
        Me.cmbSaleVchType.TabIndex = 84
        '
        'cmbReturnVchType
        '
        Me.cmbReturnVchType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbReturnVchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReturnVchType.FocusBackColor = System.Drawing.Color.White
        Me.cmbReturnVchType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbReturnVchType.FormattingEnabled = True
        Me.cmbReturnVchType.Location = New System.Drawing.Point(223, 199)
        Me.cmbReturnVchType.Name = "cmbReturnVchType"
        Me.cmbReturnVchType.Size = New System.Drawing.Size(216, 25)
        Me.cmbReturnVchType.StrictItemSelect = False
        Me.cmbReturnVchType.SuppressNavigation = False
        Me.cmbReturnVchType.TabIndex = 85
        '
        'cmbOrderVchType
        '
        Me.cmbOrderVchType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbOrderVchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrderVchType.FocusBackColor = System.Drawing.Color.White
        Me.cmbOrderVchType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbOrderVchType.FormattingEnabled = True
        Me.cmbOrderVchType.Location = New System.Drawing.Point(223, 255)
        Me.cmbOrderVchType.Name = "cmbOrderVchType"
        Me.cmbOrderVchType.Size = New System.Drawing.Size(216, 25)
        Me.cmbOrderVchType.StrictItemSelect = False
        Me.cmbOrderVchType.SuppressNavigation = False
        Me.cmbOrderVchType.TabIndex = 86
        '
        'cmbReceiptVchType
        '
        Me.cmbReceiptVchType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbReceiptVchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReceiptVchType.FocusBackColor = System.Drawing.Color.White
        Me.cmbReceiptVchType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbReceiptVchType.FormattingEnabled = True
        Me.cmbReceiptVchType.Location = New System.Drawing.Point(223, 311)
        Me.cmbReceiptVchType.Name = "cmbReceiptVchType"
        Me.cmbReceiptVchType.Size = New System.Drawing.Size(216, 25)
        Me.cmbReceiptVchType.StrictItemSelect = False
        Me.cmbReceiptVchType.SuppressNavigation = False
        Me.cmbReceiptVchType.TabIndex = 87
        '
        'lblReturnVchType
        '
        Me.lblReturnVchType.AutoSize = True
        Me.lblReturnVchType.DisableRightButtonSwap = False
        Me.lblReturnVchType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblReturnVchType.Location = New System.Drawing.Point(223, 179)
        Me.lblReturnVchType.Name = "lblReturnVchType"
        Me.lblReturnVchType.SecondaryText = Nothing
        Me.lblReturnVchType.Size = New System.Drawing.Size(216, 17)
        Me.lblReturnVchType.TabIndex = 88
        Me.lblReturnVchType.Text = "Return Voucher Type"
        '
        'lblOrderVchtype
        '
        Me.lblOrderVchtype.AutoSize = True
        Me.lblOrderVchtype.DisableRightButtonSwap = False
        Me.lblOrderVchtype.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblOrderVchtype.Location = New System.Drawing.Point(223, 235)
        Me.lblOrderVchtype.Name = "lblOrderVchtype"
        Me.lblOrderVchtype.SecondaryText = Nothing
        Me.lblOrderVchtype.Size = New System.Drawing.Size(216, 17)
        Me.lblOrderVchtype.TabIndex = 89
        Me.lblOrderVchtype.Text = "Order Voucher Type"
        '
        'lblReceiptVoucher
        '
        Me.lblReceiptVoucher.AutoSize = True
        Me.lblReceiptVoucher.DisableRightButtonSwap = False
        Me.lblReceiptVoucher.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblReceiptVoucher.Location = New System.Drawing.Point(223, 291)
        Me.lblReceiptVoucher.Name = "lblReceiptVoucher"
        Me.lblReceiptVoucher.SecondaryText = Nothing
        Me.lblReceiptVoucher.Size = New System.Drawing.Size(216, 17)
        Me.lblReceiptVoucher.TabIndex = 90
        Me.lblReceiptVoucher.Text = "Receipt Voucher Type"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 479)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(320, 40)
        Me.TableLayoutPanel1.TabIndex = 81
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(163, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(154, 32)
        Me.btnClose.TabIndex = 81
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(154, 31)
        Me.btnSave.TabIndex = 78
        Me.btnSave.Text = "&Save[F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'TgsUserLedger
        '
        Me.TgsUserLedger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TgsUserLedger.Location = New System.Drawing.Point(223, 424)
        Me.TgsUserLedger.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TgsUserLedger.Name = "TgsUserLedger"
        Me.TgsUserLedger.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsUserLedger.OffText = "User wise Counter Management"
        Me.TgsUserLedger.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TgsUserLedger.OnText = "User Ledger (Enable Counter)"
        Me.TgsUserLedger.Size = New System.Drawing.Size(216, 20)
        Me.TgsUserLedger.TabIndex = 93
        '
        'cboUserLedger
        '
        Me.cboUserLedger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboUserLedger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUserLedger.FocusBackColor = System.Drawing.Color.White
        Me.cboUserLedger.FocusForeColor = System.Drawing.Color.Black
        Me.cboUserLedger.FormattingEnabled = True
        Me.cboUserLedger.Location = New System.Drawing.Point(223, 451)
        Me.cboUserLedger.Name = "cboUserLedger"
        Me.cboUserLedger.Size = New System.Drawing.Size(216, 25)
        Me.cboUserLedger.StrictItemSelect = False
        Me.cboUserLedger.SuppressNavigation = False
        Me.cboUserLedger.TabIndex = 92
        '
        'lblChangePWD
        '
        Me.lblChangePWD.AutoSize = True
        Me.lblChangePWD.DisableRightButtonSwap = False
        Me.lblChangePWD.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblChangePWD.Location = New System.Drawing.Point(3, 431)
        Me.lblChangePWD.Name = "lblChangePWD"
        Me.lblChangePWD.SecondaryText = Nothing
        Me.lblChangePWD.Size = New System.Drawing.Size(214, 17)
        Me.lblChangePWD.TabIndex = 75
        Me.lblChangePWD.Text = "Change Password On Next Login"
        '
        'tgsChangePassword
        '
        Me.tgsChangePassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsChangePassword.Location = New System.Drawing.Point(3, 452)
        Me.tgsChangePassword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tgsChangePassword.Name = "tgsChangePassword"
        Me.tgsChangePassword.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsChangePassword.OffText = "Disabled"
        Me.tgsChangePassword.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsChangePassword.OnText = "Enabled"
        Me.tgsChangePassword.Size = New System.Drawing.Size(214, 20)
        Me.tgsChangePassword.TabIndex = 10
        '
        'btnLedger
        '
        Me.btnLedger.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLedger.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLedger.Image = My.Resources.Resources.new_SML
        Me.btnLedger.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLedger.Location = New System.Drawing.Point(442, 448)
        Me.btnLedger.Margin = New System.Windows.Forms.Padding(0)
        Me.btnLedger.Name = "btnLedger"
        Me.btnLedger.Size = New System.Drawing.Size(37, 27)
        Me.btnLedger.TabIndex = 94
        Me.btnLedger.TabStop = False
        Me.btnLedger.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLedger.UseVisualStyleBackColor = True
        '
        'LabelDCS1
        '
        Me.LabelDCS1.AutoSize = True
        Me.LabelDCS1.DisableRightButtonSwap = False
        Me.LabelDCS1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS1.Location = New System.Drawing.Point(223, 347)
        Me.LabelDCS1.Name = "LabelDCS1"
        Me.LabelDCS1.SecondaryText = Nothing
        Me.LabelDCS1.Size = New System.Drawing.Size(216, 17)
        Me.LabelDCS1.TabIndex = 95
        Me.LabelDCS1.Text = "Cost Centre For Mobile App"
        '
        'cboCostCentre
        '
        Me.cboCostCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCostCentre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCostCentre.FocusBackColor = System.Drawing.Color.White
        Me.cboCostCentre.FocusForeColor = System.Drawing.Color.Black
        Me.cboCostCentre.FormattingEnabled = True
        Me.cboCostCentre.Location = New System.Drawing.Point(223, 367)
        Me.cboCostCentre.Name = "cboCostCentre"
        Me.cboCostCentre.Size = New System.Drawing.Size(216, 25)
        Me.cboCostCentre.StrictItemSelect = False
        Me.cboCostCentre.SuppressNavigation = False
        Me.cboCostCentre.TabIndex = 96
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Location = New System.Drawing.Point(223, 403)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(216, 17)
        Me.LabelDCS2.TabIndex = 97
        Me.LabelDCS2.Text = "Counter Management"
        '
        'frmUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(652, 522)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmUser"
        Me.Text = "User"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtName As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtHintAnswer As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbGroup As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtPassword As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtConfirmPassword As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtHintQuestion As DCSCustomControls.TextBoxDCS
    Friend WithEvents chklCostCenter As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents chklWorkingDays As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents tgsAccessStatus As JCS.ToggleSwitch
    Friend WithEvents tgsChangePassword As JCS.ToggleSwitch
    Friend WithEvents lbtnShowUserActivity As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblGroup As DCSCustomControls.LabelDCS
    Friend WithEvents lblPassword As DCSCustomControls.LabelDCS
    Friend WithEvents lblConfirmPassword As DCSCustomControls.LabelDCS
    Friend WithEvents lblHintQuestion As DCSCustomControls.LabelDCS
    Friend WithEvents lblHintAnswer As DCSCustomControls.LabelDCS
    Friend WithEvents lblWorkingDays As DCSCustomControls.LabelDCS
    Friend WithEvents lblCostcenter As DCSCustomControls.LabelDCS
    Friend WithEvents lblUserName As DCSCustomControls.LabelDCS
    Friend WithEvents lblChangePWD As DCSCustomControls.LabelDCS
    Friend WithEvents lblAccessStatus As DCSCustomControls.LabelDCS
    Friend WithEvents lblSaleVchType As DCSCustomControls.LabelDCS
    Friend WithEvents cmbSaleVchType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbReturnVchType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbOrderVchType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbReceiptVchType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblReturnVchType As DCSCustomControls.LabelDCS
    Friend WithEvents lblOrderVchtype As DCSCustomControls.LabelDCS
    Friend WithEvents lblReceiptVoucher As DCSCustomControls.LabelDCS
    Friend WithEvents cboUserLedger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents TgsUserLedger As JCS.ToggleSwitch
    Friend WithEvents btnLedger As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents cboCostCentre As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
End Class
