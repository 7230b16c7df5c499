Partial Class frmsettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsettings))
        Me.tbReports.Controls.Add(Me.TableLayoutPanel14)
        Me.tbReports.Location = New System.Drawing.Point(4, 26)
        Me.tbReports.Name = "tbReports"
        Me.tbReports.Size = New System.Drawing.Size(753, 456)
        Me.tbReports.TabIndex = 6
        Me.tbReports.Text = "Reports"
        Me.tbReports.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.cmbDefaultDatePeriodForReport, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.lblDefaultDatePeriodForReport, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 2
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.904232!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 93.09577!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(753, 456)
        Me.TableLayoutPanel14.TabIndex = 5
        '
        'cmbDefaultDatePeriodForReport
        '
        Me.cmbDefaultDatePeriodForReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultDatePeriodForReport.FormattingEnabled = True
        Me.cmbDefaultDatePeriodForReport.Items.AddRange(New Object() {"Current Date", "Current Month", "Current Financial Year"})
        Me.cmbDefaultDatePeriodForReport.Location = New System.Drawing.Point(3, 34)
        Me.cmbDefaultDatePeriodForReport.Name = "cmbDefaultDatePeriodForReport"
        Me.cmbDefaultDatePeriodForReport.Size = New System.Drawing.Size(367, 25)
        Me.cmbDefaultDatePeriodForReport.TabIndex = 3
        '
        'lblDefaultDatePeriodForReport
        '
        Me.lblDefaultDatePeriodForReport.AutoSize = True
        Me.lblDefaultDatePeriodForReport.DisableRightButtonSwap = False
        Me.lblDefaultDatePeriodForReport.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDefaultDatePeriodForReport.Location = New System.Drawing.Point(3, 14)
        Me.lblDefaultDatePeriodForReport.Name = "lblDefaultDatePeriodForReport"
        Me.lblDefaultDatePeriodForReport.SecondaryText = Nothing
        Me.lblDefaultDatePeriodForReport.Size = New System.Drawing.Size(747, 17)
        Me.lblDefaultDatePeriodForReport.TabIndex = 4
        Me.lblDefaultDatePeriodForReport.Text = "Default Date Period for reports :"
        '
        'tbAesthetics
        '
        Me.tbAesthetics.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbAesthetics.Controls.Add(Me.TableLayoutPanel15)
        Me.tbAesthetics.Location = New System.Drawing.Point(4, 26)
        Me.tbAesthetics.Name = "tbAesthetics"
        Me.tbAesthetics.Size = New System.Drawing.Size(753, 456)
        Me.tbAesthetics.TabIndex = 7
        Me.tbAesthetics.Text = "Aesthetics"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 4
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.55068!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.1737!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.26167!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.01395!))
        Me.TableLayoutPanel15.Controls.Add(Me.lblFontName, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lblwindowBlackColor, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lblFontSize, 2, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.txtFontSize, 2, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.txtFontName, 2, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.BtnFont, 3, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.lblWindowFontColor, 3, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.lblContrastBackColor, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.lblContrastFontColor, 2, 5)
        Me.TableLayoutPanel15.Controls.Add(Me.lblTitleBarColor, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.lblFocusForeColor, 2, 4)
        Me.TableLayoutPanel15.Controls.Add(Me.lblfocusBackColor, 2, 6)
        Me.TableLayoutPanel15.Controls.Add(Me.lblButtonHover, 0, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.LinkLabel1, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 7
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.580567!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 37.29639!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.12305!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(753, 456)
        Me.TableLayoutPanel15.TabIndex = 13
        '
        'lblFontName
        '
        Me.lblFontName.AutoSize = True
        Me.lblFontName.DisableRightButtonSwap = False
        Me.lblFontName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFontName.Location = New System.Drawing.Point(414, 33)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.SecondaryText = Nothing
        Me.lblFontName.Size = New System.Drawing.Size(169, 17)
        Me.lblFontName.TabIndex = 11
        Me.lblFontName.Text = " Font Name:"
        '
        'lblwindowBlackColor
        '
        Me.lblwindowBlackColor.AutoSize = True
        Me.lblwindowBlackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblwindowBlackColor.DisableRightButtonSwap = False
        Me.lblwindowBlackColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblwindowBlackColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblwindowBlackColor.Location = New System.Drawing.Point(5, 5)
        Me.lblwindowBlackColor.Margin = New System.Windows.Forms.Padding(5)
        Me.lblwindowBlackColor.Name = "lblwindowBlackColor"
        Me.lblwindowBlackColor.SecondaryText = Nothing
        Me.lblwindowBlackColor.Size = New System.Drawing.Size(174, 40)
        Me.lblwindowBlackColor.TabIndex = 0
        Me.lblwindowBlackColor.Text = "Window Back Color:"
        Me.lblwindowBlackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.DisableRightButtonSwap = False
        Me.lblFontSize.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFontSize.Location = New System.Drawing.Point(414, 133)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.SecondaryText = Nothing
        Me.lblFontSize.Size = New System.Drawing.Size(169, 17)
        Me.lblFontSize.TabIndex = 12
        Me.lblFontSize.Text = " Font Size:"
        '
        'txtFontSize
        '
        Me.txtFontSize.BackColor = System.Drawing.Color.White
        Me.txtFontSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFontSize.DisableRightButtonSwap = False
        Me.txtFontSize.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFontSize.Location = New System.Drawing.Point(414, 150)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.SecondaryText = Nothing
        Me.txtFontSize.Size = New System.Drawing.Size(169, 28)
        Me.txtFontSize.TabIndex = 8
        Me.txtFontSize.Text = "9.75"
        Me.txtFontSize.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtFontName
        '
        Me.txtFontName.BackColor = System.Drawing.Color.White
        Me.txtFontName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFontName.DisableRightButtonSwap = False
        Me.txtFontName.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFontName.Location = New System.Drawing.Point(414, 50)
        Me.txtFontName.Name = "txtFontName"
        Me.txtFontName.SecondaryText = Nothing
        Me.txtFontName.Size = New System.Drawing.Size(169, 28)
        Me.txtFontName.TabIndex = 7
        Me.txtFontName.Text = "Segoe UI"
        Me.txtFontName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BtnFont
        '
        Me.BtnFont.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFont.Location = New System.Drawing.Point(589, 53)
        Me.BtnFont.Name = "BtnFont"
        Me.BtnFont.Size = New System.Drawing.Size(161, 25)
        Me.BtnFont.TabIndex = 9
        Me.BtnFont.Text = "Select Font "
        Me.BtnFont.UseVisualStyleBackColor = True
        '
        'lblWindowFontColor
        '
        Me.lblWindowFontColor.AutoSize = True
        Me.lblWindowFontColor.DisableRightButtonSwap = False
        Me.lblWindowFontColor.Location = New System.Drawing.Point(589, 150)
        Me.lblWindowFontColor.Name = "lblWindowFontColor"
        Me.lblWindowFontColor.SecondaryText = Nothing
        Me.lblWindowFontColor.Size = New System.Drawing.Size(123, 17)
        Me.lblWindowFontColor.TabIndex = 4
        Me.lblWindowFontColor.Text = "Window Font Color:"
        Me.lblWindowFontColor.Visible = False
        '
        'lblContrastBackColor
        '
        Me.lblContrastBackColor.AutoSize = True
        Me.lblContrastBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblContrastBackColor.DisableRightButtonSwap = False
        Me.lblContrastBackColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblContrastBackColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblContrastBackColor.Location = New System.Drawing.Point(5, 55)
        Me.lblContrastBackColor.Margin = New System.Windows.Forms.Padding(5)
        Me.lblContrastBackColor.Name = "lblContrastBackColor"
        Me.lblContrastBackColor.SecondaryText = Nothing
        Me.lblContrastBackColor.Size = New System.Drawing.Size(174, 40)
        Me.lblContrastBackColor.TabIndex = 2
        Me.lblContrastBackColor.Text = "Contrast Back Color:"
        Me.lblContrastBackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblContrastFontColor
        '
        Me.lblContrastFontColor.AutoSize = True
        Me.lblContrastFontColor.DisableRightButtonSwap = False
        Me.lblContrastFontColor.Location = New System.Drawing.Point(414, 219)
        Me.lblContrastFontColor.Name = "lblContrastFontColor"
        Me.lblContrastFontColor.SecondaryText = Nothing
        Me.lblContrastFontColor.Size = New System.Drawing.Size(125, 17)
        Me.lblContrastFontColor.TabIndex = 6
        Me.lblContrastFontColor.Text = "Contrast Font Color:"
        Me.lblContrastFontColor.Visible = False
        '
        'lblTitleBarColor
        '
        Me.lblTitleBarColor.AutoSize = True
        Me.lblTitleBarColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitleBarColor.DisableRightButtonSwap = False
        Me.lblTitleBarColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitleBarColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTitleBarColor.Location = New System.Drawing.Point(5, 105)
        Me.lblTitleBarColor.Margin = New System.Windows.Forms.Padding(5)
        Me.lblTitleBarColor.Name = "lblTitleBarColor"
        Me.lblTitleBarColor.SecondaryText = Nothing
        Me.lblTitleBarColor.Size = New System.Drawing.Size(174, 40)
        Me.lblTitleBarColor.TabIndex = 16
        Me.lblTitleBarColor.Text = "Title Bar Color"
        Me.lblTitleBarColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFocusForeColor
        '
        Me.lblFocusForeColor.AutoSize = True
        Me.lblFocusForeColor.DisableRightButtonSwap = False
        Me.lblFocusForeColor.Location = New System.Drawing.Point(414, 200)
        Me.lblFocusForeColor.Name = "lblFocusForeColor"
        Me.lblFocusForeColor.SecondaryText = Nothing
        Me.lblFocusForeColor.Size = New System.Drawing.Size(169, 19)
        Me.lblFocusForeColor.TabIndex = 15
        Me.lblFocusForeColor.Text = "Focus Fore Color  ( color of text box when it got focussed)"
        Me.lblFocusForeColor.Visible = False
        '
        'lblfocusBackColor
        '
        Me.lblfocusBackColor.AutoSize = True
        Me.lblfocusBackColor.DisableRightButtonSwap = False
        Me.lblfocusBackColor.Location = New System.Drawing.Point(414, 314)
        Me.lblfocusBackColor.Name = "lblfocusBackColor"
        Me.lblfocusBackColor.SecondaryText = Nothing
        Me.lblfocusBackColor.Size = New System.Drawing.Size(169, 51)
        Me.lblfocusBackColor.TabIndex = 13
        Me.lblfocusBackColor.Text = "Focus Back Color  ( color of text box when it got focussed)"
        Me.lblfocusBackColor.Visible = False
        '
        'lblButtonHover
        '
        Me.lblButtonHover.AutoSize = True
        Me.lblButtonHover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblButtonHover.DisableRightButtonSwap = False
        Me.lblButtonHover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblButtonHover.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblButtonHover.Location = New System.Drawing.Point(5, 155)
        Me.lblButtonHover.Margin = New System.Windows.Forms.Padding(5)
        Me.lblButtonHover.Name = "lblButtonHover"
        Me.lblButtonHover.SecondaryText = Nothing
        Me.lblButtonHover.Size = New System.Drawing.Size(174, 40)
        Me.lblButtonHover.TabIndex = 17
        Me.lblButtonHover.Text = "Button Hover"
        Me.lblButtonHover.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(187, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(104, 17)
        Me.LinkLabel1.TabIndex = 18
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Restore Defaults"
        '
        'tbEMail
        '
        Me.tbEMail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbEMail.Controls.Add(Me.TableLayoutPanel12)
        Me.tbEMail.Location = New System.Drawing.Point(4, 26)
        Me.tbEMail.Name = "tbEMail"
        Me.tbEMail.Size = New System.Drawing.Size(753, 456)
        Me.tbEMail.TabIndex = 8
        Me.tbEMail.Text = "Google Drive"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.lblEmailIDPWD, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.lblEmailID, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.lblPassword, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.txtEmailIDToSentMaills, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.txtPasswordofEmail, 0, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.lblSignature, 0, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.lblBody, 0, 6)
        Me.TableLayoutPanel12.Controls.Add(Me.txtAPIClientID, 0, 7)
        Me.TableLayoutPanel12.Controls.Add(Me.LabelDCS2, 0, 8)
        Me.TableLayoutPanel12.Controls.Add(Me.txtSecretKey, 0, 9)
        Me.TableLayoutPanel12.Controls.Add(Me.linkYOutube, 0, 11)
        Me.TableLayoutPanel12.Controls.Add(Me.LabelDCS3, 0, 10)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 12
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(753, 456)
        Me.TableLayoutPanel12.TabIndex = 0
        '
        'lblEmailIDPWD
        '
        Me.lblEmailIDPWD.AutoSize = True
        Me.lblEmailIDPWD.DisableRightButtonSwap = False
        Me.lblEmailIDPWD.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEmailIDPWD.Location = New System.Drawing.Point(3, 16)
        Me.lblEmailIDPWD.Name = "lblEmailIDPWD"
        Me.lblEmailIDPWD.SecondaryText = Nothing
        Me.lblEmailIDPWD.Size = New System.Drawing.Size(747, 17)
        Me.lblEmailIDPWD.TabIndex = 0
        Me.lblEmailIDPWD.Text = "The Email ID and password given here is used to send Mails from this software"
        Me.lblEmailIDPWD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEmailID
        '
        Me.lblEmailID.AutoSize = True
        Me.lblEmailID.DisableRightButtonSwap = False
        Me.lblEmailID.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblEmailID.Location = New System.Drawing.Point(3, 33)
        Me.lblEmailID.Name = "lblEmailID"
        Me.lblEmailID.SecondaryText = Nothing
        Me.lblEmailID.Size = New System.Drawing.Size(110, 33)
        Me.lblEmailID.TabIndex = 1
        Me.lblEmailID.Text = "EMail ID ( G Mail)"
        Me.lblEmailID.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.DisableRightButtonSwap = False
        Me.lblPassword.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPassword.Location = New System.Drawing.Point(3, 99)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.SecondaryText = Nothing
        Me.lblPassword.Size = New System.Drawing.Size(120, 33)
        Me.lblPassword.TabIndex = 2
        Me.lblPassword.Text = "Password of E Mail"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txtEmailIDToSentMaills
        '
        Me.txtEmailIDToSentMaills.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmailIDToSentMaills.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.EMailID
        Me.txtEmailIDToSentMaills.DecimalPlaces = 0
        Me.txtEmailIDToSentMaills.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmailIDToSentMaills.FocusBackColor = System.Drawing.Color.White
        Me.txtEmailIDToSentMaills.FocusForeColor = System.Drawing.Color.Black
        Me.txtEmailIDToSentMaills.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtEmailIDToSentMaills.ForeColor = System.Drawing.Color.Silver
        Me.txtEmailIDToSentMaills.InlineText = "Enter your Email ID"
        Me.txtEmailIDToSentMaills.IsNegativeAllowed = False
        Me.txtEmailIDToSentMaills.Location = New System.Drawing.Point(3, 69)
        Me.txtEmailIDToSentMaills.MaxLines = 0R
        Me.txtEmailIDToSentMaills.MaxValue = 0R
        Me.txtEmailIDToSentMaills.MinValue = 0R
        Me.txtEmailIDToSentMaills.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtEmailIDToSentMaills.Name = "txtEmailIDToSentMaills"
        Me.txtEmailIDToSentMaills.ShowSearchButton = False
        Me.txtEmailIDToSentMaills.Size = New System.Drawing.Size(747, 25)
        Me.txtEmailIDToSentMaills.SuppressNavigation = False
        Me.txtEmailIDToSentMaills.TabIndex = 1
        Me.txtEmailIDToSentMaills.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEmailIDToSentMaills.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.allcaps
        '
        'txtPasswordofEmail
        '
        Me.txtPasswordofEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtPasswordofEmail.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Characters
        Me.txtPasswordofEmail.DecimalPlaces = 0
        Me.txtPasswordofEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPasswordofEmail.FocusBackColor = System.Drawing.Color.White
        Me.txtPasswordofEmail.FocusForeColor = System.Drawing.Color.Black
        Me.txtPasswordofEmail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtPasswordofEmail.ForeColor = System.Drawing.Color.Silver
        Me.txtPasswordofEmail.InlineText = "Enter your Email password"
        Me.txtPasswordofEmail.IsNegativeAllowed = False
        Me.txtPasswordofEmail.Location = New System.Drawing.Point(3, 135)
        Me.txtPasswordofEmail.MaxLines = 0R
        Me.txtPasswordofEmail.MaxValue = 0R
        Me.txtPasswordofEmail.MinValue = 0R
        Me.txtPasswordofEmail.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtPasswordofEmail.Name = "txtPasswordofEmail"
        Me.txtPasswordofEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordofEmail.ShowSearchButton = False
        Me.txtPasswordofEmail.Size = New System.Drawing.Size(747, 25)
        Me.txtPasswordofEmail.SuppressNavigation = False
        Me.txtPasswordofEmail.TabIndex = 2
        Me.txtPasswordofEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPasswordofEmail.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.allcaps
        '
        'lblSignature
        '
        Me.lblSignature.AutoSize = True
        Me.lblSignature.BackColor = System.Drawing.Color.Black
        Me.lblSignature.DisableRightButtonSwap = False
        Me.lblSignature.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSignature.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignature.ForeColor = System.Drawing.Color.White
        Me.lblSignature.Location = New System.Drawing.Point(3, 173)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.SecondaryText = Nothing
        Me.lblSignature.Size = New System.Drawing.Size(747, 25)
        Me.lblSignature.TabIndex = 5
        Me.lblSignature.Text = "Google Drive Version 3 ( API integration)"
        '
        'lblBody
        '
        Me.lblBody.AutoSize = True
        Me.lblBody.DisableRightButtonSwap = False
        Me.lblBody.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblBody.Location = New System.Drawing.Point(3, 214)
        Me.lblBody.Name = "lblBody"
        Me.lblBody.SecondaryText = Nothing
        Me.lblBody.Size = New System.Drawing.Size(747, 17)
        Me.lblBody.TabIndex = 6
        Me.lblBody.Text = "API Client ID"
        '
        'txtAPIClientID
        '
        Me.txtAPIClientID.BackColor = System.Drawing.SystemColors.Window
        Me.txtAPIClientID.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Characters
        Me.txtAPIClientID.DecimalPlaces = 0
        Me.txtAPIClientID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAPIClientID.FocusBackColor = System.Drawing.Color.White
        Me.txtAPIClientID.FocusForeColor = System.Drawing.Color.Black
        Me.txtAPIClientID.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtAPIClientID.ForeColor = System.Drawing.Color.Silver
        Me.txtAPIClientID.InlineText = "Google Drive API ClientID"
        Me.txtAPIClientID.IsNegativeAllowed = False
        Me.txtAPIClientID.Location = New System.Drawing.Point(3, 234)
        Me.txtAPIClientID.MaxLines = 0R
        Me.txtAPIClientID.MaxValue = 0R
        Me.txtAPIClientID.MinValue = 0R
        Me.txtAPIClientID.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtAPIClientID.Name = "txtAPIClientID"
        Me.txtAPIClientID.ShowSearchButton = False
        Me.txtAPIClientID.Size = New System.Drawing.Size(747, 25)
        Me.txtAPIClientID.SuppressNavigation = False
        Me.txtAPIClientID.TabIndex = 7
        Me.txtAPIClientID.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.allcaps
        '
        'LabelDCS2
        '
        Me.LabelDCS2.AutoSize = True
        Me.LabelDCS2.DisableRightButtonSwap = False
        Me.LabelDCS2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS2.Location = New System.Drawing.Point(3, 280)
        Me.LabelDCS2.Name = "LabelDCS2"
        Me.LabelDCS2.SecondaryText = Nothing
        Me.LabelDCS2.Size = New System.Drawing.Size(747, 17)
        Me.LabelDCS2.TabIndex = 8
        Me.LabelDCS2.Text = "Secret Key"
        '
        'txtSecretKey
        '
        Me.txtSecretKey.BackColor = System.Drawing.SystemColors.Window
        Me.txtSecretKey.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Characters
        Me.txtSecretKey.DecimalPlaces = 0
        Me.txtSecretKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSecretKey.FocusBackColor = System.Drawing.Color.White
        Me.txtSecretKey.FocusForeColor = System.Drawing.Color.Black
        Me.txtSecretKey.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtSecretKey.ForeColor = System.Drawing.Color.Silver
        Me.txtSecretKey.InlineText = "Google Drive API Secret Key"
        Me.txtSecretKey.IsNegativeAllowed = False
        Me.txtSecretKey.Location = New System.Drawing.Point(3, 300)
        Me.txtSecretKey.MaxLines = 0R
        Me.txtSecretKey.MaxValue = 0R
        Me.txtSecretKey.MinValue = 0R
        Me.txtSecretKey.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtSecretKey.Name = "txtSecretKey"
        Me.txtSecretKey.ShowSearchButton = False
        Me.txtSecretKey.Size = New System.Drawing.Size(747, 25)
        Me.txtSecretKey.SuppressNavigation = False
        Me.txtSecretKey.TabIndex = 9
        Me.txtSecretKey.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.allcaps
        '
        'linkYOutube
        '
        Me.linkYOutube.AutoSize = True
        Me.linkYOutube.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkYOutube.Location = New System.Drawing.Point(3, 439)
        Me.linkYOutube.Name = "linkYOutube"
        Me.linkYOutube.Size = New System.Drawing.Size(747, 17)
        Me.linkYOutube.TabIndex = 10
        Me.linkYOutube.TabStop = True
        Me.linkYOutube.Text = "Tutorial ( how to set Rest API Google Drive)"
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 330)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(747, 88)
        Me.LabelDCS3.TabIndex = 11
        Me.LabelDCS3.Text = resources.GetString("LabelDCS3.Text")
        '
        'MobileApp
        '
        Me.MobileApp.Controls.Add(Me.tlpMobileApp)
        Me.MobileApp.Location = New System.Drawing.Point(4, 26)
        Me.MobileApp.Name = "MobileApp"
        Me.MobileApp.Size = New System.Drawing.Size(753, 456)
        Me.MobileApp.TabIndex = 9
        Me.MobileApp.Text = "MobileApp"
        Me.MobileApp.UseVisualStyleBackColor = True
        '
        'tlpMobileApp
        '
        Me.tlpMobileApp.ColumnCount = 2
        Me.tlpMobileApp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.81142!))
        Me.tlpMobileApp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 86.18858!))
        Me.tlpMobileApp.Controls.Add(Me.LabelDCS16, 0, 6)
        Me.tlpMobileApp.Controls.Add(Me.lblStep2, 0, 1)
        Me.tlpMobileApp.Controls.Add(Me.lblStep1, 0, 0)
        Me.tlpMobileApp.Controls.Add(Me.lblStep1a, 1, 0)
        Me.tlpMobileApp.Controls.Add(Me.TableLayoutPanelDCS3, 1, 1)
        Me.tlpMobileApp.Controls.Add(Me.lstMobiles, 1, 3)
        Me.tlpMobileApp.Controls.Add(Me.tgsCloudSettings, 1, 5)
        Me.tlpMobileApp.Controls.Add(Me.LabelDCS8, 1, 4)
        Me.tlpMobileApp.Controls.Add(Me.lblStep3, 0, 4)
        Me.tlpMobileApp.Controls.Add(Me.LabelDCS10, 1, 2)
        Me.tlpMobileApp.Controls.Add(Me.btnSaveAppSettings, 1, 6)
        Me.tlpMobileApp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMobileApp.Location = New System.Drawing.Point(0, 0)
        Me.tlpMobileApp.Name = "tlpMobileApp"
        Me.tlpMobileApp.RowCount = 8
        Me.tlpMobileApp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMobileApp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.210526!))
        Me.tlpMobileApp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.578948!))
        Me.tlpMobileApp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.16667!))
        Me.tlpMobileApp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.824562!))
        Me.tlpMobileApp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMobileApp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMobileApp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMobileApp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMobileApp.Size = New System.Drawing.Size(753, 456)
        Me.tlpMobileApp.TabIndex = 0
        '
        'LabelDCS16
        '
        Me.LabelDCS16.AutoSize = True
        Me.LabelDCS16.BackColor = System.Drawing.Color.MediumAquamarine
        Me.LabelDCS16.DisableRightButtonSwap = False
        Me.LabelDCS16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS16.Location = New System.Drawing.Point(3, 341)
        Me.LabelDCS16.Name = "LabelDCS16"
        Me.LabelDCS16.SecondaryText = Nothing
        Me.LabelDCS16.Size = New System.Drawing.Size(97, 57)
        Me.LabelDCS16.TabIndex = 11
        Me.LabelDCS16.Text = "Step 4"
        Me.LabelDCS16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStep2
        '
        Me.lblStep2.AutoSize = True
        Me.lblStep2.BackColor = System.Drawing.Color.BurlyWood
        Me.lblStep2.DisableRightButtonSwap = False
        Me.lblStep2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStep2.Location = New System.Drawing.Point(3, 57)
        Me.lblStep2.Name = "lblStep2"
        Me.tlpMobileApp.SetRowSpan(Me.lblStep2, 3)
        Me.lblStep2.SecondaryText = Nothing
        Me.lblStep2.Size = New System.Drawing.Size(97, 205)
        Me.lblStep2.TabIndex = 2
        Me.lblStep2.Text = "Step 2"
        Me.lblStep2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStep1
        '
        Me.lblStep1.AutoSize = True
        Me.lblStep1.BackColor = System.Drawing.Color.DarkKhaki
        Me.lblStep1.DisableRightButtonSwap = False
        Me.lblStep1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStep1.Location = New System.Drawing.Point(3, 0)
        Me.lblStep1.Name = "lblStep1"
        Me.lblStep1.SecondaryText = Nothing
        Me.lblStep1.Size = New System.Drawing.Size(97, 57)
        Me.lblStep1.TabIndex = 0
        Me.lblStep1.Text = "Step 1"
        Me.lblStep1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStep1a
        '
        Me.lblStep1a.AutoSize = True
        Me.lblStep1a.DisableRightButtonSwap = False
        Me.lblStep1a.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStep1a.Location = New System.Drawing.Point(106, 0)
        Me.lblStep1a.Name = "lblStep1a"
        Me.lblStep1a.SecondaryText = Nothing
        Me.lblStep1a.Size = New System.Drawing.Size(644, 57)
        Me.lblStep1a.TabIndex = 1
        Me.lblStep1a.Text = "Download Solbedex connect from Playstore. Enter your Mobile Number  and CD key and R" &
    "egister your Mobile for Solbedex Connect. "
        Me.lblStep1a.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 4
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.buttonCheckMObileRegistration, 2, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.txtRegdMobNo, 1, 0)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.LabelDCS7, 0, 0)
        Me.TableLayoutPanelDCS3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(106, 60)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 1
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(644, 36)
        Me.TableLayoutPanelDCS3.TabIndex = 4
        '
        'buttonCheckMObileRegistration
        '
        Me.TableLayoutPanelDCS3.SetColumnSpan(Me.buttonCheckMObileRegistration, 2)
        Me.buttonCheckMObileRegistration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.buttonCheckMObileRegistration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buttonCheckMObileRegistration.Location = New System.Drawing.Point(325, 3)
        Me.buttonCheckMObileRegistration.Name = "buttonCheckMObileRegistration"
        Me.buttonCheckMObileRegistration.Size = New System.Drawing.Size(316, 30)
        Me.buttonCheckMObileRegistration.TabIndex = 3
        Me.buttonCheckMObileRegistration.Text = "Check Mobiles Registered"
        Me.buttonCheckMObileRegistration.UseVisualStyleBackColor = True
        '
        'txtRegdMobNo
        '
        Me.txtRegdMobNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Characters
        Me.txtRegdMobNo.DecimalPlaces = 0
        Me.txtRegdMobNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRegdMobNo.FocusBackColor = System.Drawing.Color.White
        Me.txtRegdMobNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtRegdMobNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtRegdMobNo.ForeColor = System.Drawing.Color.Silver
        Me.txtRegdMobNo.InlineText = Nothing
        Me.txtRegdMobNo.IsNegativeAllowed = False
        Me.txtRegdMobNo.Location = New System.Drawing.Point(164, 3)
        Me.txtRegdMobNo.MaxLines = 0R
        Me.txtRegdMobNo.MaxValue = 0R
        Me.txtRegdMobNo.MinValue = 0R
        Me.txtRegdMobNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtRegdMobNo.Name = "txtRegdMobNo"
        Me.txtRegdMobNo.ShowSearchButton = False
        Me.txtRegdMobNo.Size = New System.Drawing.Size(155, 25)
        Me.txtRegdMobNo.SuppressNavigation = False
        Me.txtRegdMobNo.TabIndex = 4
        Me.txtRegdMobNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.allcaps
        '
        'LabelDCS7
        '
        Me.LabelDCS7.AutoSize = True
        Me.LabelDCS7.DisableRightButtonSwap = False
        Me.LabelDCS7.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelDCS7.Location = New System.Drawing.Point(38, 0)
        Me.LabelDCS7.Name = "LabelDCS7"
        Me.LabelDCS7.SecondaryText = Nothing
        Me.LabelDCS7.Size = New System.Drawing.Size(120, 36)
        Me.LabelDCS7.TabIndex = 5
        Me.LabelDCS7.Text = "Registered Mobile Number"
        '
        'lstMobiles
        '
        Me.lstMobiles.CheckOnClick = True
        Me.lstMobiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMobiles.FocusBackColor = System.Drawing.Color.White
        Me.lstMobiles.FocusForeColor = System.Drawing.Color.Black
        Me.lstMobiles.FormattingEnabled = True
        Me.lstMobiles.Location = New System.Drawing.Point(106, 132)
        Me.lstMobiles.Name = "lstMobiles"
        Me.lstMobiles.Size = New System.Drawing.Size(644, 127)
        Me.lstMobiles.StrictItemSelect = False
        Me.lstMobiles.TabIndex = 5
        '
        'tgsCloudSettings
        '
        Me.tgsCloudSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgsCloudSettings.Location = New System.Drawing.Point(106, 287)
        Me.tgsCloudSettings.Name = "tgsCloudSettings"
        Me.tgsCloudSettings.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsCloudSettings.OffText = "Cloud based Mobile App Setup is Off"
        Me.tgsCloudSettings.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgsCloudSettings.OnText = "Cloud based Mobile App Setup is ON"
        Me.tgsCloudSettings.Size = New System.Drawing.Size(644, 51)
        Me.tgsCloudSettings.TabIndex = 6
        '
        'LabelDCS8
        '
        Me.LabelDCS8.AutoSize = True
        Me.LabelDCS8.DisableRightButtonSwap = False
        Me.LabelDCS8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDCS8.Location = New System.Drawing.Point(106, 262)
        Me.LabelDCS8.Name = "LabelDCS8"
        Me.LabelDCS8.SecondaryText = Nothing
        Me.LabelDCS8.Size = New System.Drawing.Size(644, 22)
        Me.LabelDCS8.TabIndex = 7
        Me.LabelDCS8.Text = "Enable Cloud Based Mobile App"
        '
        'lblStep3
        '
        Me.lblStep3.AutoSize = True
        Me.lblStep3.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lblStep3.DisableRightButtonSwap = False
        Me.lblStep3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStep3.Location = New System.Drawing.Point(3, 262)
        Me.lblStep3.Name = "lblStep3"
        Me.tlpMobileApp.SetRowSpan(Me.lblStep3, 2)
        Me.lblStep3.SecondaryText = Nothing
        Me.lblStep3.Size = New System.Drawing.Size(97, 79)
        Me.lblStep3.TabIndex = 8
        Me.lblStep3.Text = "Step 3"
        Me.lblStep3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDCS10
        '
        Me.LabelDCS10.AutoSize = True
        Me.LabelDCS10.DisableRightButtonSwap = False
        Me.LabelDCS10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS10.Location = New System.Drawing.Point(106, 112)
        Me.LabelDCS10.Name = "LabelDCS10"
        Me.LabelDCS10.SecondaryText = Nothing
        Me.LabelDCS10.Size = New System.Drawing.Size(644, 17)
        Me.LabelDCS10.TabIndex = 9
        Me.LabelDCS10.Text = "Devices Available for Solbedex Connect APP"
        '
        'btnSaveAppSettings
        '
        Me.btnSaveAppSettings.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSaveAppSettings.Location = New System.Drawing.Point(399, 344)
        Me.btnSaveAppSettings.Name = "btnSaveAppSettings"
        Me.btnSaveAppSettings.Size = New System.Drawing.Size(351, 51)
        Me.btnSaveAppSettings.TabIndex = 10
        Me.btnSaveAppSettings.Text = "Start Mobile App Synch"
        Me.btnSaveAppSettings.UseVisualStyleBackColor = True
        '
        'tbBackup
        '
        Me.tbBackup.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.tbBackup.Location = New System.Drawing.Point(4, 26)
        Me.tbBackup.Name = "tbBackup"
        Me.tbBackup.Padding = New System.Windows.Forms.Padding(3)
        Me.tbBackup.Size = New System.Drawing.Size(753, 456)
        Me.tbBackup.TabIndex = 10
        Me.tbBackup.Text = "Backup"
        Me.tbBackup.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 4
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.9499!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.9499!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.21376!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.88644!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.chkAutobackup, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS11, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cboBackupInterval, 1, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS12, 0, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS13, 0, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS14, 0, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.LabelDCS15, 0, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtBackupPath1, 1, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtBackupPath2, 1, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtBackupPath3, 1, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtBackupPath4, 1, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnbrowsebackup1, 3, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnbrowsebackup2, 3, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnbrowsebackup3, 3, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnbrowsebackup4, 3, 5)
    End Sub

End Class
