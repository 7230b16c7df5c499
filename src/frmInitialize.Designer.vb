<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInitialize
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
        Me.lblstatus = New DCSCustomControls.LabelDCS()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.lblMainStatus = New DCSCustomControls.LabelDCS()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.Color.Transparent
        Me.lblstatus.DisableRightButtonSwap = False
        Me.lblstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblstatus.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(3, 69)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.SecondaryText = Nothing
        Me.lblstatus.Size = New System.Drawing.Size(821, 37)
        Me.lblstatus.TabIndex = 0
        Me.lblstatus.Text = "application  is progressing"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb
        '
        Me.pb.BackColor = System.Drawing.Color.Turquoise
        Me.pb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb.ForeColor = System.Drawing.Color.Turquoise
        Me.pb.Location = New System.Drawing.Point(3, 44)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(821, 22)
        Me.pb.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pb.TabIndex = 2
        '
        'lblMainStatus
        '
        Me.lblMainStatus.AutoSize = True
        Me.lblMainStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblMainStatus.DisableRightButtonSwap = False
        Me.lblMainStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMainStatus.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainStatus.Location = New System.Drawing.Point(3, 0)
        Me.lblMainStatus.Name = "lblMainStatus"
        Me.lblMainStatus.SecondaryText = Nothing
        Me.lblMainStatus.Size = New System.Drawing.Size(821, 41)
        Me.lblMainStatus.TabIndex = 3
        Me.lblMainStatus.Text = "Hi Please wait your Application is getting ready for first Time use"
        Me.lblMainStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblMainStatus, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pb, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblstatus, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.49367!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.50633!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(827, 106)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'frmInitialize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(827, 106)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmInitialize"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmInitialize"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblstatus As DCSCustomControls.LabelDCS
    Friend WithEvents lblMainStatus As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
