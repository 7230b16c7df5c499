<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendSMS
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
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.lblUrl = New DCSCustomControls.LabelDCS()
        Me.btnDispose = New System.Windows.Forms.Button()
        Me.TableLayoutPanelDCS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelDCS1
        '
        Me.TableLayoutPanelDCS1.ColumnCount = 1
        Me.TableLayoutPanelDCS1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.36181!))
        Me.TableLayoutPanelDCS1.Controls.Add(Me.WebBrowser1, 0, 1)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.lblUrl, 0, 0)
        Me.TableLayoutPanelDCS1.Controls.Add(Me.btnDispose, 0, 2)
        Me.TableLayoutPanelDCS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDCS1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelDCS1.Name = "TableLayoutPanelDCS1"
        Me.TableLayoutPanelDCS1.RowCount = 3
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.77778!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 72.22222!))
        Me.TableLayoutPanelDCS1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanelDCS1.Size = New System.Drawing.Size(439, 180)
        Me.TableLayoutPanelDCS1.TabIndex = 0
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 43)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(433, 99)
        Me.WebBrowser1.TabIndex = 0
        '
        'lblUrl
        '
        Me.lblUrl.AutoSize = True
        Me.lblUrl.DisableRightButtonSwap = False
        Me.lblUrl.Location = New System.Drawing.Point(3, 0)
        Me.lblUrl.Name = "lblUrl"
        Me.lblUrl.SecondaryText = Nothing
        Me.lblUrl.Size = New System.Drawing.Size(42, 13)
        Me.lblUrl.TabIndex = 1
        Me.lblUrl.Text = "URL://"
        '
        'btnDispose
        '
        Me.btnDispose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDispose.Location = New System.Drawing.Point(345, 148)
        Me.btnDispose.Name = "btnDispose"
        Me.btnDispose.Size = New System.Drawing.Size(91, 29)
        Me.btnDispose.TabIndex = 2
        Me.btnDispose.Text = "Close"
        Me.btnDispose.UseVisualStyleBackColor = True
        '
        'frmSendSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 180)
        Me.Controls.Add(Me.TableLayoutPanelDCS1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmSendSMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS"
        Me.TableLayoutPanelDCS1.ResumeLayout(False)
        Me.TableLayoutPanelDCS1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelDCS1 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents lblUrl As DCSCustomControls.LabelDCS
    Friend WithEvents btnDispose As System.Windows.Forms.Button
End Class
