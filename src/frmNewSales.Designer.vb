<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewSales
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
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New DCSCustomControls.LabelDCS()
        Me.txtpartySearch = New System.Windows.Forms.TextBox()
        Me.lblMobile = New DCSCustomControls.LabelDCS()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.LBLsTATE = New DCSCustomControls.LabelDCS()
        Me.cmbStateCode = New DCSCustomControls.ComboBoxDCS()
        Me.lblEmail = New DCSCustomControls.LabelDCS()
        Me.txtEmail = New DCSCustomControls.TextBoxDCS()
        Me.lblBillType = New DCSCustomControls.LabelDCS()
        Me.txtGSTNo = New DCSCustomControls.TextBoxDCS()
        Me.txtpartyAddress = New DCSCustomControls.TextBoxDCS()
        Me.txtpartyName = New DCSCustomControls.TextBoxDCS()
        Me.cmbBillType = New DCSCustomControls.ComboBoxDCS()
        Me.TableLayoutPanelDCS3 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TextBoxDCS1 = New DCSCustomControls.TextBoxDCS()
        Me.ListBoxDCS1 = New DCSCustomControls.ListBoxDCS()
        Me.TableLayoutPanelDCS4 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.TextBoxDCS2 = New DCSCustomControls.TextBoxDCS()
        Me.ListBoxDCS2 = New DCSCustomControls.ListBoxDCS()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanelDCS3.SuspendLayout()
        Me.TableLayoutPanelDCS4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TableLayoutPanelDCS1.ColumnCount = 3
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS2, 1, 1)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 3
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(832, 475)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelDCS2.ColumnCount = 2
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.36765!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.63235!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cmbBillType, 0, 1)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(8, 53)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 2
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 49.27536!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.72464!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(816, 414)
        Me.TableLayoutPanelDCS2.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtpartySearch)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblMobile)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtMobileNo)
        Me.FlowLayoutPanel1.Controls.Add(Me.LBLsTATE)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbStateCode)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblEmail)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtEmail)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblBillType)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtGSTNo)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtpartyAddress)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtpartyName)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanelDCS3)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanelDCS4)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(608, 197)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.DisableRightButtonSwap = False
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.SecondaryText = Nothing
        Me.Label1.Size = New System.Drawing.Size(154, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Party (Customer/Supplier) [F12]"
        '
        'txtpartySearch
        '
        Me.txtpartySearch.Location = New System.Drawing.Point(163, 3)
        Me.txtpartySearch.MaxLength = 120
        Me.txtpartySearch.Name = "txtpartySearch"
        Me.txtpartySearch.Size = New System.Drawing.Size(232, 20)
        Me.txtpartySearch.TabIndex = 14
        '
        'lblMobile
        '
        Me.lblMobile.AutoSize = True
        Me.lblMobile.DisableRightButtonSwap = False
        Me.lblMobile.Location = New System.Drawing.Point(401, 0)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.SecondaryText = Nothing
        Me.lblMobile.Size = New System.Drawing.Size(55, 13)
        Me.lblMobile.TabIndex = 22
        Me.lblMobile.Text = "Mobile No"
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Location = New System.Drawing.Point(3, 29)
        Me.txtMobileNo.MaxLength = 20
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(159, 20)
        Me.txtMobileNo.TabIndex = 23
        '
        'LBLsTATE
        '
        Me.LBLsTATE.AutoSize = True
        Me.LBLsTATE.DisableRightButtonSwap = False
        Me.LBLsTATE.Location = New System.Drawing.Point(168, 26)
        Me.LBLsTATE.Name = "LBLsTATE"
        Me.LBLsTATE.SecondaryText = Nothing
        Me.LBLsTATE.Size = New System.Drawing.Size(60, 13)
        Me.LBLsTATE.TabIndex = 17
        Me.LBLsTATE.Text = "State Code"
        '
        'cmbStateCode
        '
        Me.cmbStateCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStateCode.FocusBackColor = System.Drawing.Color.White
        Me.cmbStateCode.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStateCode.FormattingEnabled = True
        Me.cmbStateCode.Location = New System.Drawing.Point(234, 29)
        Me.cmbStateCode.Name = "cmbStateCode"
        Me.cmbStateCode.Size = New System.Drawing.Size(155, 21)
        Me.cmbStateCode.StrictItemSelect = False
        Me.cmbStateCode.SuppressNavigation = False
        Me.cmbStateCode.TabIndex = 18
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.DisableRightButtonSwap = False
        Me.lblEmail.Location = New System.Drawing.Point(395, 26)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.SecondaryText = Nothing
        Me.lblEmail.Size = New System.Drawing.Size(32, 13)
        Me.lblEmail.TabIndex = 20
        Me.lblEmail.Text = "Email"
        '
        'txtEmail
        '
        Me.txtEmail.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.EmailID
        Me.txtEmail.DecimalPlaces = 0
        Me.txtEmail.FocusBackColor = System.Drawing.Color.White
        Me.txtEmail.FocusForeColor = System.Drawing.Color.Black
        Me.txtEmail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtEmail.ForeColor = System.Drawing.Color.Silver
        Me.txtEmail.InlineText = "Email Address"
        Me.txtEmail.IsNegativeAllowed = False
        Me.txtEmail.Location = New System.Drawing.Point(433, 29)
        Me.txtEmail.MaxLength = 90
        Me.txtEmail.MaxLines = 0R
        Me.txtEmail.MaxValue = 0R
        Me.txtEmail.MinValue = 0R
        Me.txtEmail.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ShowSearchButton = False
        Me.txtEmail.Size = New System.Drawing.Size(103, 25)
        Me.txtEmail.SuppressNavigation = False
        Me.txtEmail.TabIndex = 21
        Me.txtEmail.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Colored
        '
        'lblBillType
        '
        Me.lblBillType.AutoSize = True
        Me.lblBillType.DisableRightButtonSwap = False
        Me.lblBillType.Location = New System.Drawing.Point(542, 26)
        Me.lblBillType.Name = "lblBillType"
        Me.lblBillType.SecondaryText = Nothing
        Me.lblBillType.Size = New System.Drawing.Size(50, 13)
        Me.lblBillType.TabIndex = 24
        Me.lblBillType.Text = "Bill Type:"
        '
        'txtGSTNo
        '
        Me.txtGSTNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.txtGSTNo.DecimalPlaces = 0
        Me.txtGSTNo.FocusBackColor = System.Drawing.Color.White
        Me.txtGSTNo.FocusForeColor = System.Drawing.Color.Black
        Me.txtGSTNo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtGSTNo.ForeColor = System.Drawing.Color.Silver
        Me.txtGSTNo.InlineText = "Enter VAT/GST/ TAX ID number here"
        Me.txtGSTNo.IsNegativeAllowed = False
        Me.txtGSTNo.Location = New System.Drawing.Point(3, 61)
        Me.txtGSTNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGSTNo.MaxLength = 30
        Me.txtGSTNo.MaxLines = 0R
        Me.txtGSTNo.MaxValue = 0R
        Me.txtGSTNo.MinValue = 0R
        Me.txtGSTNo.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtGSTNo.Name = "txtGSTNo"
        Me.txtGSTNo.ShowSearchButton = False
        Me.txtGSTNo.Size = New System.Drawing.Size(159, 25)
        Me.txtGSTNo.SuppressNavigation = False
        Me.txtGSTNo.TabIndex = 19
        Me.txtGSTNo.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Colored
        '
        'txtpartyAddress
        '
        Me.txtpartyAddress.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.txtpartyAddress.DecimalPlaces = 0
        Me.txtpartyAddress.FocusBackColor = System.Drawing.Color.White
        Me.txtpartyAddress.FocusForeColor = System.Drawing.Color.Black
        Me.txtpartyAddress.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtpartyAddress.ForeColor = System.Drawing.Color.Silver
        Me.txtpartyAddress.InlineText = "Enter Party Address Here"
        Me.txtpartyAddress.IsNegativeAllowed = False
        Me.txtpartyAddress.Location = New System.Drawing.Point(168, 61)
        Me.txtpartyAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtpartyAddress.MaxLength = 500
        Me.txtpartyAddress.MaxLines = 0R
        Me.txtpartyAddress.MaxValue = 0R
        Me.txtpartyAddress.MinValue = 0R
        Me.txtpartyAddress.Multiline = True
        Me.txtpartyAddress.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtpartyAddress.Name = "txtpartyAddress"
        Me.txtpartyAddress.ShowSearchButton = False
        Me.txtpartyAddress.Size = New System.Drawing.Size(232, 65)
        Me.txtpartyAddress.SuppressNavigation = False
        Me.txtpartyAddress.TabIndex = 16
        Me.txtpartyAddress.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Colored
        '
        'txtpartyName
        '
        Me.txtpartyName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.txtpartyName.DecimalPlaces = 0
        Me.txtpartyName.FocusBackColor = System.Drawing.Color.White
        Me.txtpartyName.FocusForeColor = System.Drawing.Color.Black
        Me.txtpartyName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtpartyName.ForeColor = System.Drawing.Color.Silver
        Me.txtpartyName.InlineText = "Enter Party Name"
        Me.txtpartyName.IsNegativeAllowed = False
        Me.txtpartyName.Location = New System.Drawing.Point(3, 134)
        Me.txtpartyName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtpartyName.MaxLength = 150
        Me.txtpartyName.MaxLines = 0R
        Me.txtpartyName.MaxValue = 0R
        Me.txtpartyName.MinValue = 0R
        Me.txtpartyName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtpartyName.Name = "txtpartyName"
        Me.txtpartyName.ShowSearchButton = False
        Me.txtpartyName.Size = New System.Drawing.Size(232, 25)
        Me.txtpartyName.SuppressNavigation = False
        Me.txtpartyName.TabIndex = 15
        Me.txtpartyName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Colored
        '
        'cmbBillType
        '
        Me.cmbBillType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBillType.FocusBackColor = System.Drawing.Color.White
        Me.cmbBillType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbBillType.FormattingEnabled = True
        Me.cmbBillType.Items.AddRange(New Object() {"Regular Sales", "E-Commerce", "Export", "Deemed Export", "special economic zone"})
        Me.cmbBillType.Location = New System.Drawing.Point(3, 206)
        Me.cmbBillType.Name = "cmbBillType"
        Me.cmbBillType.Size = New System.Drawing.Size(159, 21)
        Me.cmbBillType.StrictItemSelect = True
        Me.cmbBillType.SuppressNavigation = False
        Me.cmbBillType.TabIndex = 25
        '
        'TableLayoutPanelDCS3
        '
        Me.TableLayoutPanelDCS3.ColumnCount = 1
        Me.TableLayoutPanelDCS3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.Controls.Add(Me.TextBoxDCS1, 0, 1)
        Me.TableLayoutPanelDCS3.Controls.Add(Me.ListBoxDCS1, 0, 0)
        Me.TableLayoutPanelDCS3.Location = New System.Drawing.Point(241, 133)
        Me.TableLayoutPanelDCS3.Name = "TableLayoutPanelDCS3"
        Me.TableLayoutPanelDCS3.RowCount = 2
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS3.Size = New System.Drawing.Size(108, 52)
        Me.TableLayoutPanelDCS3.TabIndex = 25
        '
        'TextBoxDCS1
        '
        Me.TextBoxDCS1.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.TextBoxDCS1.DecimalPlaces = 0
        Me.TextBoxDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDCS1.FocusBackColor = System.Drawing.Color.White
        Me.TextBoxDCS1.FocusForeColor = System.Drawing.Color.Black
        Me.TextBoxDCS1.InlineText = Nothing
        Me.TextBoxDCS1.IsNegativeAllowed = False
        Me.TextBoxDCS1.Location = New System.Drawing.Point(3, 29)
        Me.TextBoxDCS1.MaxLines = 0R
        Me.TextBoxDCS1.MaxValue = 0R
        Me.TextBoxDCS1.MinValue = 0R
        Me.TextBoxDCS1.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDCS1.Name = "TextBoxDCS1"
        Me.TextBoxDCS1.ShowSearchButton = False
        Me.TextBoxDCS1.Size = New System.Drawing.Size(102, 20)
        Me.TextBoxDCS1.SuppressNavigation = False
        Me.TextBoxDCS1.TabIndex = 0
        Me.TextBoxDCS1.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Colored
        '
        'ListBoxDCS1
        '
        Me.ListBoxDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxDCS1.FocusBackColor = System.Drawing.Color.White
        Me.ListBoxDCS1.FocusForeColor = System.Drawing.Color.Black
        Me.ListBoxDCS1.FormattingEnabled = True
        Me.ListBoxDCS1.Location = New System.Drawing.Point(3, 3)
        Me.ListBoxDCS1.Name = "ListBoxDCS1"
        Me.ListBoxDCS1.Size = New System.Drawing.Size(102, 20)
        Me.ListBoxDCS1.StrictItemSelect = False
        Me.ListBoxDCS1.TabIndex = 1
        '
        'TableLayoutPanelDCS4
        '
        Me.TableLayoutPanelDCS4.ColumnCount = 1
        Me.TableLayoutPanelDCS4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.Controls.Add(Me.TextBoxDCS2, 0, 1)
        Me.TableLayoutPanelDCS4.Controls.Add(Me.ListBoxDCS2, 0, 0)
        Me.TableLayoutPanelDCS4.Location = New System.Drawing.Point(355, 133)
        Me.TableLayoutPanelDCS4.Name = "TableLayoutPanelDCS4"
        Me.TableLayoutPanelDCS4.RowCount = 2
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS4.Size = New System.Drawing.Size(108, 52)
        Me.TableLayoutPanelDCS4.TabIndex = 26
        '
        'TextBoxDCS2
        '
        Me.TextBoxDCS2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Numbers
        Me.TextBoxDCS2.DecimalPlaces = 0
        Me.TextBoxDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDCS2.FocusBackColor = System.Drawing.Color.White
        Me.TextBoxDCS2.FocusForeColor = System.Drawing.Color.Black
        Me.TextBoxDCS2.InlineText = Nothing
        Me.TextBoxDCS2.IsNegativeAllowed = False
        Me.TextBoxDCS2.Location = New System.Drawing.Point(3, 29)
        Me.TextBoxDCS2.MaxLines = 0R
        Me.TextBoxDCS2.MaxValue = 0R
        Me.TextBoxDCS2.MinValue = 0R
        Me.TextBoxDCS2.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDCS2.Name = "TextBoxDCS2"
        Me.TextBoxDCS2.ShowSearchButton = False
        Me.TextBoxDCS2.Size = New System.Drawing.Size(102, 20)
        Me.TextBoxDCS2.SuppressNavigation = False
        Me.TextBoxDCS2.TabIndex = 0
        Me.TextBoxDCS2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Colored
        '
        'ListBoxDCS2
        '
        Me.ListBoxDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxDCS2.FocusBackColor = System.Drawing.Color.White
        Me.ListBoxDCS2.FocusForeColor = System.Drawing.Color.Black
        Me.ListBoxDCS2.FormattingEnabled = True
        Me.ListBoxDCS2.Location = New System.Drawing.Point(3, 3)
        Me.ListBoxDCS2.Name = "ListBoxDCS2"
        Me.ListBoxDCS2.Size = New System.Drawing.Size(102, 20)
        Me.ListBoxDCS2.StrictItemSelect = False
        Me.ListBoxDCS2.TabIndex = 1
        '
        'frmNewSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(832, 475)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmNewSales"
        Me.Text = "frmNewSales"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanelDCS3.ResumeLayout(False)
        Me.TableLayoutPanelDCS3.PerformLayout()
        Me.TableLayoutPanelDCS4.ResumeLayout(False)
        Me.TableLayoutPanelDCS4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As DCSCustomControls.LabelDCS
    Friend WithEvents txtpartySearch As TextBox
    Friend WithEvents lblMobile As DCSCustomControls.LabelDCS
    Friend WithEvents txtMobileNo As TextBox
    Friend WithEvents LBLsTATE As DCSCustomControls.LabelDCS
    Friend WithEvents cmbStateCode As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblEmail As DCSCustomControls.LabelDCS
    Friend WithEvents txtEmail As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblBillType As DCSCustomControls.LabelDCS
    Friend WithEvents txtGSTNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtpartyAddress As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtpartyName As DCSCustomControls.TextBoxDCS
    Friend WithEvents cmbBillType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TextBoxDCS1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents ListBoxDCS1 As DCSCustomControls.ListBoxDCS
    Friend WithEvents TableLayoutPanelDCS4 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TextBoxDCS2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents ListBoxDCS2 As DCSCustomControls.ListBoxDCS
End Class
