<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStates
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
        Me.txtStateCode = New DCSCustomControls.TextBoxDCS()
        Me.LabelDCS4 = New DCSCustomControls.LabelDCS()
        Me.LabelDCS3 = New DCSCustomControls.LabelDCS()
        Me.lblStateName = New DCSCustomControls.LabelDCS()
        Me.lblStateCode = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS1 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.txtStateName = New DCSCustomControls.TextBoxDCS()
        Me.cmbCountry = New DCSCustomControls.ComboBoxDCS()
        Me.cmbStateType = New DCSCustomControls.ComboBoxDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtStateCode
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.txtStateCode, 2)
        Me.txtStateCode.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtStateCode.DecimalPlaces = 0
        Me.txtStateCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStateCode.FocusBackColor = System.Drawing.Color.White
        Me.txtStateCode.FocusForeColor = System.Drawing.Color.Black
        Me.txtStateCode.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtStateCode.ForeColor = System.Drawing.Color.Silver
        Me.txtStateCode.InlineText = "Enter The State Code"
        Me.txtStateCode.IsNegativeAllowed = False
        Me.txtStateCode.Location = New System.Drawing.Point(3, 34)
        Me.txtStateCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtStateCode.MaxLength = 50
        Me.txtStateCode.MaxLines = 0R
        Me.txtStateCode.MaxValue = 0R
        Me.txtStateCode.MinValue = 0R
        Me.txtStateCode.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtStateCode.Name = "txtStateCode"
        Me.txtStateCode.ShowSearchButton = False
        Me.txtStateCode.Size = New System.Drawing.Size(333, 25)
        Me.txtStateCode.SuppressNavigation = False
        Me.txtStateCode.TabIndex = 0
        Me.txtStateCode.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'LabelDCS4
        '
        Me.LabelDCS4.AutoSize = True
        Me.LabelDCS4.DisableRightButtonSwap = False
        Me.LabelDCS4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS4.Location = New System.Drawing.Point(3, 193)
        Me.LabelDCS4.Name = "LabelDCS4"
        Me.LabelDCS4.SecondaryText = Nothing
        Me.LabelDCS4.Size = New System.Drawing.Size(163, 17)
        Me.LabelDCS4.TabIndex = 3
        Me.LabelDCS4.Text = "Country"
        '
        'LabelDCS3
        '
        Me.LabelDCS3.AutoSize = True
        Me.LabelDCS3.DisableRightButtonSwap = False
        Me.LabelDCS3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelDCS3.Location = New System.Drawing.Point(3, 133)
        Me.LabelDCS3.Name = "LabelDCS3"
        Me.LabelDCS3.SecondaryText = Nothing
        Me.LabelDCS3.Size = New System.Drawing.Size(163, 17)
        Me.LabelDCS3.TabIndex = 2
        Me.LabelDCS3.Text = "State Type"
        '
        'lblStateName
        '
        Me.lblStateName.AutoSize = True
        Me.lblStateName.DisableRightButtonSwap = False
        Me.lblStateName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStateName.Location = New System.Drawing.Point(3, 73)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.SecondaryText = Nothing
        Me.lblStateName.Size = New System.Drawing.Size(163, 17)
        Me.lblStateName.TabIndex = 1
        Me.lblStateName.Text = "State Name"
        '
        'lblStateCode
        '
        Me.lblStateCode.AutoSize = True
        Me.lblStateCode.DisableRightButtonSwap = False
        Me.lblStateCode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStateCode.Location = New System.Drawing.Point(3, 13)
        Me.lblStateCode.Name = "lblStateCode"
        Me.lblStateCode.SecondaryText = Nothing
        Me.lblStateCode.Size = New System.Drawing.Size(163, 17)
        Me.lblStateCode.TabIndex = 0
        Me.lblStateCode.Text = "State Code"
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtStateName, 0, 3)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblStateCode, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblStateName, 0, 2)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS3, 0, 4)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.LabelDCS4, 0, 6)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.txtStateCode, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbCountry, 0, 7)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.cmbStateType, 0, 5)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.TableLayoutPanelDCS2, 0, 8)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnSearch, 1, 0)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 10
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.895705!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.39264!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(339, 332)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'txtStateName
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.txtStateName, 2)
        Me.txtStateName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtStateName.DecimalPlaces = 0
        Me.txtStateName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStateName.FocusBackColor = System.Drawing.Color.White
        Me.txtStateName.FocusForeColor = System.Drawing.Color.Black
        Me.txtStateName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtStateName.ForeColor = System.Drawing.Color.Silver
        Me.txtStateName.InlineText = "Enter The State Name"
        Me.txtStateName.IsNegativeAllowed = False
        Me.txtStateName.Location = New System.Drawing.Point(3, 94)
        Me.txtStateName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtStateName.MaxLength = 50
        Me.txtStateName.MaxLines = 0R
        Me.txtStateName.MaxValue = 0R
        Me.txtStateName.MinValue = 0R
        Me.txtStateName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtStateName.Name = "txtStateName"
        Me.txtStateName.ShowSearchButton = False
        Me.txtStateName.Size = New System.Drawing.Size(333, 25)
        Me.txtStateName.SuppressNavigation = False
        Me.txtStateName.TabIndex = 1
        Me.txtStateName.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Normal
        '
        'cmbCountry
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.cmbCountry, 2)
        Me.cmbCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountry.FocusBackColor = System.Drawing.Color.White
        Me.cmbCountry.FocusForeColor = System.Drawing.Color.Black
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Location = New System.Drawing.Point(3, 214)
        Me.cmbCountry.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(333, 25)
        Me.cmbCountry.StrictItemSelect = False
        Me.cmbCountry.SuppressNavigation = False
        Me.cmbCountry.TabIndex = 3
        '
        'cmbStateType
        '
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.cmbStateType, 2)
        Me.cmbStateType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStateType.FocusBackColor = System.Drawing.Color.White
        Me.cmbStateType.FocusForeColor = System.Drawing.Color.Black
        Me.cmbStateType.FormattingEnabled = True
        Me.cmbStateType.Items.AddRange(New Object() {"Country", "Nation", "Land", "Sovereign State", "Nation State", "Kingdom", "Empire", "Republic", "Confederation", "Federation", "Body Politic", "Commonwealth", "Power", "World power", "Superpower", "Fatherland", "Motherland", "Polity", "Domain", "Territory"})
        Me.cmbStateType.Location = New System.Drawing.Point(3, 154)
        Me.cmbStateType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbStateType.Name = "cmbStateType"
        Me.cmbStateType.Size = New System.Drawing.Size(333, 25)
        Me.cmbStateType.StrictItemSelect = False
        Me.cmbStateType.SuppressNavigation = False
        Me.cmbStateType.TabIndex = 2
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelDCS2.ColumnCount = 2
        Me.TableLayoutPanelDCS1.SetColumnSpan(Me.TableLayoutPanelDCS2, 2)
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(3, 252)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 1
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(310, 50)
        Me.TableLayoutPanelDCS2.TabIndex = 9
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = Global.ZensaNo.My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(149, 44)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save[F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = Global.ZensaNo.My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(158, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(149, 44)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = Global.ZensaNo.My.Resources.Resources.search21
        Me.btnSearch.Location = New System.Drawing.Point(288, 5)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(48, 20)
        Me.btnSearch.TabIndex = 67
        Me.btnSearch.TabStop = False
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'frmStates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(339, 332)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStates"
        Me.Text = "State "
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtStateCode As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents lblStateName As DCSCustomControls.LabelDCS
    Friend WithEvents lblStateCode As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents cmbStateType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cmbCountry As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtStateName As DCSCustomControls.TextBoxDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnSave As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
