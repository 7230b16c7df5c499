<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErpConnect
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
        Me.lblServer = New DCSCustomControls.LabelDCS()
        Me.txtServer = New DCSCustomControls.TextBoxDCS()
        Me.lblRegdMobNo = New DCSCustomControls.LabelDCS()
        Me.txtRegdMobNo = New DCSCustomControls.TextBoxDCS()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.lblDevices = New DCSCustomControls.LabelDCS()
        Me.lstMobiles = New DCSCustomControls.CheckedListBoxDCS()
        Me.lblCloudCompany = New DCSCustomControls.LabelDCS()
        Me.lblStatus = New DCSCustomControls.LabelDCS()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 4
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 190.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpMain.Controls.Add(Me.lblServer, 0, 0)
        Me.tlpMain.Controls.Add(Me.txtServer, 1, 0)
        Me.tlpMain.Controls.Add(Me.lblRegdMobNo, 0, 1)
        Me.tlpMain.Controls.Add(Me.txtRegdMobNo, 1, 1)
        Me.tlpMain.Controls.Add(Me.btnCheck, 2, 1)
        Me.tlpMain.Controls.Add(Me.lblDevices, 0, 2)
        Me.tlpMain.Controls.Add(Me.lstMobiles, 1, 2)
        Me.tlpMain.Controls.Add(Me.lblCloudCompany, 0, 3)
        Me.tlpMain.Controls.Add(Me.lblStatus, 0, 4)
        Me.tlpMain.Controls.Add(Me.btnSave, 2, 4)
        Me.tlpMain.Controls.Add(Me.btnClose, 3, 4)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 5
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tlpMain.Size = New System.Drawing.Size(784, 461)
        Me.tlpMain.TabIndex = 0
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.DisableRightButtonSwap = False
        Me.lblServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblServer.Name = "lblServer"
        Me.lblServer.SecondaryText = Nothing
        Me.lblServer.TabIndex = 0
        Me.lblServer.Text = "Mobile App Server"
        Me.lblServer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer
        '
        Me.tlpMain.SetColumnSpan(Me.txtServer, 3)
        Me.txtServer.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Character
        Me.txtServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtServer.InlineText = "Server address, port"
        Me.txtServer.Name = "txtServer"
        Me.txtServer.ShowSearchButton = False
        Me.txtServer.TabIndex = 1
        Me.txtServer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        '
        'lblRegdMobNo
        '
        Me.lblRegdMobNo.AutoSize = True
        Me.lblRegdMobNo.DisableRightButtonSwap = False
        Me.lblRegdMobNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRegdMobNo.Name = "lblRegdMobNo"
        Me.lblRegdMobNo.SecondaryText = Nothing
        Me.lblRegdMobNo.TabIndex = 2
        Me.lblRegdMobNo.Text = "Registered Mobile No"
        Me.lblRegdMobNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegdMobNo
        '
        Me.txtRegdMobNo.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Characters
        Me.txtRegdMobNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRegdMobNo.InlineText = "Mobile number registered in the app"
        Me.txtRegdMobNo.Name = "txtRegdMobNo"
        Me.txtRegdMobNo.ShowSearchButton = False
        Me.txtRegdMobNo.TabIndex = 3
        '
        'btnCheck
        '
        Me.btnCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheck.Image = My.Resources.Resources.search21
        Me.btnCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCheck.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.TabIndex = 4
        Me.btnCheck.Text = "&Check"
        Me.btnCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'lblDevices
        '
        Me.lblDevices.AutoSize = True
        Me.lblDevices.DisableRightButtonSwap = False
        Me.lblDevices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDevices.Name = "lblDevices"
        Me.lblDevices.SecondaryText = Nothing
        Me.lblDevices.TabIndex = 5
        Me.lblDevices.Text = "Devices (ticked = authorised)"
        '
        'lstMobiles
        '
        Me.lstMobiles.CheckOnClick = True
        Me.tlpMain.SetColumnSpan(Me.lstMobiles, 3)
        Me.lstMobiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMobiles.FormattingEnabled = True
        Me.lstMobiles.Name = "lstMobiles"
        Me.lstMobiles.StrictItemSelect = False
        Me.lstMobiles.TabIndex = 6
        '
        'lblCloudCompany
        '
        Me.lblCloudCompany.AutoSize = True
        Me.lblCloudCompany.DisableRightButtonSwap = False
        Me.tlpMain.SetColumnSpan(Me.lblCloudCompany, 4)
        Me.lblCloudCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCloudCompany.Name = "lblCloudCompany"
        Me.lblCloudCompany.SecondaryText = Nothing
        Me.lblCloudCompany.TabIndex = 7
        Me.lblCloudCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources.save211
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "&Save [F5]"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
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
        'frmErpConnect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmErpConnect"
        Me.Text = "ERP Connect - Mobile App"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents lblServer As DCSCustomControls.LabelDCS
    Friend WithEvents txtServer As DCSCustomControls.TextBoxDCS
    Friend WithEvents lblRegdMobNo As DCSCustomControls.LabelDCS
    Friend WithEvents txtRegdMobNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents lblDevices As DCSCustomControls.LabelDCS
    Friend WithEvents lstMobiles As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents lblCloudCompany As DCSCustomControls.LabelDCS
    Friend WithEvents lblStatus As DCSCustomControls.LabelDCS
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
