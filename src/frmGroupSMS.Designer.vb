<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupSMS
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
        Me.tlpMain = New DCSCustomControls.TableLayoutPanelDCS()
        Me.lblMessageType = New DCSCustomControls.LabelDCS()
        Me.cmbMessageType = New DCSCustomControls.ComboBoxDCS()
        Me.lblAccountGroup = New DCSCustomControls.LabelDCS()
        Me.cmbAccountGroup = New DCSCustomControls.ComboBoxDCS()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lstLedgers = New DCSCustomControls.CheckedListBoxDCS()
        Me.lblMessage = New DCSCustomControls.LabelDCS()
        Me.txtMessage = New DCSCustomControls.TextBoxDCS()
        Me.lblStatus = New DCSCustomControls.LabelDCS()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 4
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpMain.Controls.Add(Me.lblMessageType, 0, 0)
        Me.tlpMain.Controls.Add(Me.cmbMessageType, 1, 0)
        Me.tlpMain.Controls.Add(Me.lblAccountGroup, 0, 1)
        Me.tlpMain.Controls.Add(Me.cmbAccountGroup, 1, 1)
        Me.tlpMain.Controls.Add(Me.chkAll, 2, 1)
        Me.tlpMain.Controls.Add(Me.lstLedgers, 0, 2)
        Me.tlpMain.Controls.Add(Me.lblMessage, 0, 3)
        Me.tlpMain.Controls.Add(Me.txtMessage, 0, 4)
        Me.tlpMain.Controls.Add(Me.lblStatus, 0, 5)
        Me.tlpMain.Controls.Add(Me.btnSend, 2, 5)
        Me.tlpMain.Controls.Add(Me.btnClose, 3, 5)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 6
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tlpMain.Size = New System.Drawing.Size(784, 561)
        Me.tlpMain.TabIndex = 0
        '
        'lblMessageType
        '
        Me.lblMessageType.AutoSize = True
        Me.lblMessageType.DisableRightButtonSwap = False
        Me.lblMessageType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessageType.Name = "lblMessageType"
        Me.lblMessageType.SecondaryText = Nothing
        Me.lblMessageType.TabIndex = 0
        Me.lblMessageType.Text = "Send Through"
        Me.lblMessageType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMessageType
        '
        Me.cmbMessageType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMessageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMessageType.FormattingEnabled = True
        Me.cmbMessageType.Name = "cmbMessageType"
        Me.cmbMessageType.StrictItemSelect = False
        Me.cmbMessageType.SuppressNavigation = False
        Me.cmbMessageType.TabIndex = 1
        '
        'lblAccountGroup
        '
        Me.lblAccountGroup.AutoSize = True
        Me.lblAccountGroup.DisableRightButtonSwap = False
        Me.lblAccountGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAccountGroup.Name = "lblAccountGroup"
        Me.lblAccountGroup.SecondaryText = Nothing
        Me.lblAccountGroup.TabIndex = 2
        Me.lblAccountGroup.Text = "Account Group"
        Me.lblAccountGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAccountGroup
        '
        Me.cmbAccountGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAccountGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccountGroup.FormattingEnabled = True
        Me.cmbAccountGroup.Name = "cmbAccountGroup"
        Me.cmbAccountGroup.StrictItemSelect = False
        Me.cmbAccountGroup.SuppressNavigation = False
        Me.cmbAccountGroup.TabIndex = 3
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Checked = True
        Me.chkAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAll.Name = "chkAll"
        Me.chkAll.TabIndex = 4
        Me.chkAll.Text = "Select All"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'lstLedgers
        '
        Me.lstLedgers.CheckOnClick = True
        Me.tlpMain.SetColumnSpan(Me.lstLedgers, 4)
        Me.lstLedgers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLedgers.FormattingEnabled = True
        Me.lstLedgers.Name = "lstLedgers"
        Me.lstLedgers.StrictItemSelect = False
        Me.lstLedgers.TabIndex = 5
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.DisableRightButtonSwap = False
        Me.tlpMain.SetColumnSpan(Me.lblMessage, 4)
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.SecondaryText = Nothing
        Me.lblMessage.TabIndex = 6
        Me.lblMessage.Text = "Message (<PARTYNAME> and <MOBNO> take each ledger's name and number)"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtMessage
        '
        Me.tlpMain.SetColumnSpan(Me.txtMessage, 4)
        Me.txtMessage.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessage.InlineText = "Type the message"
        Me.txtMessage.MaxLength = 1000
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.ShowSearchButton = False
        Me.txtMessage.TabIndex = 7
        Me.txtMessage.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.DisableRightButtonSwap = False
        Me.tlpMain.SetColumnSpan(Me.lblStatus, 2)
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.SecondaryText = Nothing
        Me.lblStatus.TabIndex = 8
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSend
        '
        Me.btnSend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSend.Image = My.Resources.Resources.save211
        Me.btnSend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSend.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.TabIndex = 9
        Me.btnSend.Text = "&Send"
        Me.btnSend.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.close21
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmGroupSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmGroupSMS"
        Me.Text = "Group SMS"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblMessageType As DCSCustomControls.LabelDCS
    Friend WithEvents cmbMessageType As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblAccountGroup As DCSCustomControls.LabelDCS
    Friend WithEvents cmbAccountGroup As DCSCustomControls.ComboBoxDCS
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents lstLedgers As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents lblMessage As DCSCustomControls.LabelDCS
    Friend WithEvents txtMessage As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblStatus As DCSCustomControls.LabelDCS
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
