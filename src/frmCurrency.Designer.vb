<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCurrency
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
        Me.Label1 = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanelDCS2 = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblInWordsFormat = New DCSCustomControls.LabelDCS()
        Me.lblMinorSymbol = New DCSCustomControls.LabelDCS()
        Me.lblCurrencySymbol = New DCSCustomControls.LabelDCS()
        Me.txtCurrencySymbol = New DCSCustomControls.TextBoxDCS()
        Me.lblMajorSymbol = New DCSCustomControls.LabelDCS()
        Me.txtMajorSymbol = New DCSCustomControls.TextBoxDCS()
        Me.txtMiourSymbol = New DCSCustomControls.TextBoxDCS()
        Me.cboInwords = New DCSCustomControls.ComboBoxDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.lblFormalName = New DCSCustomControls.LabelDCS()
        Me.txtFormalName = New DCSCustomControls.TextBoxDCS()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.TableLayoutPanelDCS2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 2
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 11
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(429, 377)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.DisableRightButtonSwap = False
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.SecondaryText = Nothing
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Formal Name:"
        '
        'TableLayoutPanelDCS2
        '
        Me.TableLayoutPanelDCS2.ColumnCount = 3
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.78947!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.63403!))
        Me.TableLayoutPanelDCS2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.70163!))
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblInWordsFormat, 0, 8)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblMinorSymbol, 0, 6)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblCurrencySymbol, 0, 2)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtCurrencySymbol, 0, 3)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblMajorSymbol, 0, 4)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtMajorSymbol, 0, 5)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtMiourSymbol, 0, 7)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.cboInwords, 0, 9)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.btnSave, 0, 10)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.CmdClose, 1, 10)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.lblFormalName, 0, 0)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.txtFormalName, 0, 1)
        Me.TableLayoutPanelDCS2.Controls.Add(Me.BtnSearch, 2, 0)
        Me.TableLayoutPanelDCS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanelDCS2.Name = "TableLayoutPanelDCS2"
        Me.TableLayoutPanelDCS2.RowCount = 11
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090908!))
        Me.TableLayoutPanelDCS2.Size = New System.Drawing.Size(429, 377)
        Me.TableLayoutPanelDCS2.TabIndex = 1
        '
        'lblInWordsFormat
        '
        Me.lblInWordsFormat.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblInWordsFormat, 2)
        Me.lblInWordsFormat.DisableRightButtonSwap = False
        Me.lblInWordsFormat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblInWordsFormat.Location = New System.Drawing.Point(3, 289)
        Me.lblInWordsFormat.Name = "lblInWordsFormat"
        Me.lblInWordsFormat.SecondaryText = Nothing
        Me.lblInWordsFormat.Size = New System.Drawing.Size(286, 17)
        Me.lblInWordsFormat.TabIndex = 6
        Me.lblInWordsFormat.Text = "In Words Format"
        '
        'lblMinorSymbol
        '
        Me.lblMinorSymbol.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblMinorSymbol, 2)
        Me.lblMinorSymbol.DisableRightButtonSwap = False
        Me.lblMinorSymbol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMinorSymbol.Location = New System.Drawing.Point(3, 221)
        Me.lblMinorSymbol.Name = "lblMinorSymbol"
        Me.lblMinorSymbol.SecondaryText = Nothing
        Me.lblMinorSymbol.Size = New System.Drawing.Size(286, 17)
        Me.lblMinorSymbol.TabIndex = 5
        Me.lblMinorSymbol.Text = "Minior Symbol"
        '
        'lblCurrencySymbol
        '
        Me.lblCurrencySymbol.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblCurrencySymbol, 2)
        Me.lblCurrencySymbol.DisableRightButtonSwap = False
        Me.lblCurrencySymbol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCurrencySymbol.Location = New System.Drawing.Point(3, 85)
        Me.lblCurrencySymbol.Name = "lblCurrencySymbol"
        Me.lblCurrencySymbol.SecondaryText = Nothing
        Me.lblCurrencySymbol.Size = New System.Drawing.Size(286, 17)
        Me.lblCurrencySymbol.TabIndex = 1
        Me.lblCurrencySymbol.Text = "Currency Symbol:"
        '
        'txtCurrencySymbol
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtCurrencySymbol, 3)
        Me.txtCurrencySymbol.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.eString
        Me.txtCurrencySymbol.DecimalPlaces = 0
        Me.txtCurrencySymbol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCurrencySymbol.FocusBackColor = System.Drawing.Color.White
        Me.txtCurrencySymbol.FocusForeColor = System.Drawing.Color.Black
        Me.txtCurrencySymbol.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtCurrencySymbol.ForeColor = System.Drawing.Color.Silver
        Me.txtCurrencySymbol.InlineText = "Enter Corrency Symbol"
        Me.txtCurrencySymbol.IsNegativeAllowed = False
        Me.txtCurrencySymbol.Location = New System.Drawing.Point(3, 105)
        Me.txtCurrencySymbol.MaxLines = 0R
        Me.txtCurrencySymbol.MaxValue = 0R
        Me.txtCurrencySymbol.MinValue = 0R
        Me.txtCurrencySymbol.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtCurrencySymbol.Name = "txtCurrencySymbol"
        Me.txtCurrencySymbol.ShowSearchButton = False
        Me.txtCurrencySymbol.Size = New System.Drawing.Size(423, 25)
        Me.txtCurrencySymbol.SuppressNavigation = False
        Me.txtCurrencySymbol.TabIndex = 3
        '
        'lblMajorSymbol
        '
        Me.lblMajorSymbol.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblMajorSymbol, 2)
        Me.lblMajorSymbol.DisableRightButtonSwap = False
        Me.lblMajorSymbol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMajorSymbol.Location = New System.Drawing.Point(3, 153)
        Me.lblMajorSymbol.Name = "lblMajorSymbol"
        Me.lblMajorSymbol.SecondaryText = Nothing
        Me.lblMajorSymbol.Size = New System.Drawing.Size(286, 17)
        Me.lblMajorSymbol.TabIndex = 4
        Me.lblMajorSymbol.Text = "Major Symbol"
        '
        'txtMajorSymbol
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtMajorSymbol, 3)
        Me.txtMajorSymbol.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.eString
        Me.txtMajorSymbol.DecimalPlaces = 0
        Me.txtMajorSymbol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMajorSymbol.FocusBackColor = System.Drawing.Color.White
        Me.txtMajorSymbol.FocusForeColor = System.Drawing.Color.Black
        Me.txtMajorSymbol.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMajorSymbol.ForeColor = System.Drawing.Color.Silver
        Me.txtMajorSymbol.InlineText = "Enter Major Currency Symbol"
        Me.txtMajorSymbol.IsNegativeAllowed = False
        Me.txtMajorSymbol.Location = New System.Drawing.Point(3, 173)
        Me.txtMajorSymbol.MaxLines = 0R
        Me.txtMajorSymbol.MaxValue = 0R
        Me.txtMajorSymbol.MinValue = 0R
        Me.txtMajorSymbol.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMajorSymbol.Name = "txtMajorSymbol"
        Me.txtMajorSymbol.ShowSearchButton = False
        Me.txtMajorSymbol.Size = New System.Drawing.Size(423, 25)
        Me.txtMajorSymbol.SuppressNavigation = False
        Me.txtMajorSymbol.TabIndex = 5
        '
        'txtMiourSymbol
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtMiourSymbol, 3)
        Me.txtMiourSymbol.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.eString
        Me.txtMiourSymbol.DecimalPlaces = 0
        Me.txtMiourSymbol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMiourSymbol.FocusBackColor = System.Drawing.Color.White
        Me.txtMiourSymbol.FocusForeColor = System.Drawing.Color.Black
        Me.txtMiourSymbol.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtMiourSymbol.ForeColor = System.Drawing.Color.Silver
        Me.txtMiourSymbol.InlineText = "Enter Minior Currency Symbol"
        Me.txtMiourSymbol.IsNegativeAllowed = False
        Me.txtMiourSymbol.Location = New System.Drawing.Point(3, 241)
        Me.txtMiourSymbol.MaxLines = 0R
        Me.txtMiourSymbol.MaxValue = 0R
        Me.txtMiourSymbol.MinValue = 0R
        Me.txtMiourSymbol.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtMiourSymbol.Name = "txtMiourSymbol"
        Me.txtMiourSymbol.ShowSearchButton = False
        Me.txtMiourSymbol.Size = New System.Drawing.Size(423, 25)
        Me.txtMiourSymbol.SuppressNavigation = False
        Me.txtMiourSymbol.TabIndex = 6
        '
        'cboInwords
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.cboInwords, 3)
        Me.cboInwords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboInwords.FocusBackColor = System.Drawing.Color.White
        Me.cboInwords.FocusForeColor = System.Drawing.Color.Black
        Me.cboInwords.FormattingEnabled = True
        Me.cboInwords.Location = New System.Drawing.Point(3, 309)
        Me.cboInwords.Name = "cboInwords"
        Me.cboInwords.Size = New System.Drawing.Size(423, 25)
        Me.cboInwords.StrictItemSelect = False
        Me.cboInwords.SuppressNavigation = False
        Me.cboInwords.TabIndex = 7
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = Global.ZensaNo.My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 343)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(147, 31)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save [F5]"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'CmdClose
        '
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdClose.Image = Global.ZensaNo.My.Resources.Resources.close21
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(156, 343)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(133, 31)
        Me.CmdClose.TabIndex = 9
        Me.CmdClose.Text = "Close"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'lblFormalName
        '
        Me.lblFormalName.AutoSize = True
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.lblFormalName, 2)
        Me.lblFormalName.DisableRightButtonSwap = False
        Me.lblFormalName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFormalName.Location = New System.Drawing.Point(3, 17)
        Me.lblFormalName.Name = "lblFormalName"
        Me.lblFormalName.SecondaryText = Nothing
        Me.lblFormalName.Size = New System.Drawing.Size(286, 17)
        Me.lblFormalName.TabIndex = 0
        Me.lblFormalName.Text = "Formal Name:"
        '
        'txtFormalName
        '
        Me.TableLayoutPanelDCS2.SetColumnSpan(Me.txtFormalName, 3)
        Me.txtFormalName.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.eString
        Me.txtFormalName.DecimalPlaces = 0
        Me.txtFormalName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFormalName.FocusBackColor = System.Drawing.Color.White
        Me.txtFormalName.FocusForeColor = System.Drawing.Color.Black
        Me.txtFormalName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        Me.txtFormalName.ForeColor = System.Drawing.Color.Silver
        Me.txtFormalName.InlineText = "Enter Formal Name"
        Me.txtFormalName.IsNegativeAllowed = False
        Me.txtFormalName.Location = New System.Drawing.Point(3, 37)
        Me.txtFormalName.MaxLines = 0R
        Me.txtFormalName.MaxValue = 0R
        Me.txtFormalName.MinValue = 0R
        Me.txtFormalName.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtFormalName.Name = "txtFormalName"
        Me.txtFormalName.ShowSearchButton = False
        Me.txtFormalName.Size = New System.Drawing.Size(423, 25)
        Me.txtFormalName.SuppressNavigation = False
        Me.txtFormalName.TabIndex = 2
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSearch.Image = Global.ZensaNo.My.Resources.Resources.search21
        Me.BtnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSearch.Location = New System.Drawing.Point(393, 3)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(33, 28)
        Me.BtnSearch.TabIndex = 58
        Me.BtnSearch.TabStop = False
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'frmCurrency
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(429, 377)
        Me.Controls.Add(Me.TableLayoutPanelDCS2)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCurrency"
        Me.Text = "Currency Master"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.TableLayoutPanelDCS2.ResumeLayout(False)
        Me.TableLayoutPanelDCS2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtFormalName As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCurrencySymbol As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtMajorSymbol As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtMiourSymbol As DCSCustomControls.TextBoxDCS
    Friend WithEvents cboInwords As DCSCustomControls.ComboBoxDCS
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents Label1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblInWordsFormat As DCSCustomControls.LabelDCS
    Friend WithEvents lblMinorSymbol As DCSCustomControls.LabelDCS
    Friend WithEvents lblFormalName As DCSCustomControls.LabelDCS
    Friend WithEvents lblCurrencySymbol As DCSCustomControls.LabelDCS
    Friend WithEvents lblMajorSymbol As DCSCustomControls.LabelDCS
End Class
