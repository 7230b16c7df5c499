<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpassword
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
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.ButOk = New System.Windows.Forms.Button()
        Me.txtpassword = New DCSCustomControls.TextBoxDCS()
        Me.txtusername = New DCSCustomControls.TextBoxDCS()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.password
        Me.PictureBox3.Location = New System.Drawing.Point(18, 52)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox3.TabIndex = 17
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.user
        Me.PictureBox2.Location = New System.Drawing.Point(18, 15)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox2.TabIndex = 16
        Me.PictureBox2.TabStop = False
        '
        'ButCancel
        '
        Me.ButCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButCancel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCancel.Image = My.Resources.Resources.cancel_NW
        Me.ButCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButCancel.Location = New System.Drawing.Point(247, 95)
        Me.ButCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(97, 30)
        Me.ButCancel.TabIndex = 4
        Me.ButCancel.Text = "Cancel"
        Me.ButCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButCancel.UseVisualStyleBackColor = True
        '
        'ButOk
        '
        Me.ButOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButOk.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButOk.Image = My.Resources.Resources.ok24
        Me.ButOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButOk.Location = New System.Drawing.Point(142, 95)
        Me.ButOk.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButOk.Name = "ButOk"
        Me.ButOk.Size = New System.Drawing.Size(97, 30)
        Me.ButOk.TabIndex = 3
        Me.ButOk.Text = "OK"
        Me.ButOk.UseVisualStyleBackColor = True
        '
        'txtpassword
        '
        Me.txtpassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtpassword.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtpassword.DecimalPlaces = 0
        Me.txtpassword.FocusBackColor = System.Drawing.Color.White
        Me.txtpassword.FocusForeColor = System.Drawing.Color.Black
        Me.txtpassword.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Italic)
        Me.txtpassword.ForeColor = System.Drawing.Color.Silver
        Me.txtpassword.InlineText = "Enter User password here (admin is default password)"
        Me.txtpassword.IsNegativeAllowed = False
        Me.txtpassword.Location = New System.Drawing.Point(51, 51)
        Me.txtpassword.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtpassword.MaxLines = 0.0R
        Me.txtpassword.MaxValue = 0.0R
        Me.txtpassword.MinValue = 0.0R
        Me.txtpassword.MyFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpassword.ShowSearchButton = False
        Me.txtpassword.Size = New System.Drawing.Size(293, 25)
        Me.txtpassword.SuppressNavigation = False
        Me.txtpassword.TabIndex = 1
        '
        'txtusername
        '
        Me.txtusername.BackColor = System.Drawing.SystemColors.Window
        Me.txtusername.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Number
        Me.txtusername.DecimalPlaces = 0
        Me.txtusername.FocusBackColor = System.Drawing.Color.White
        Me.txtusername.FocusForeColor = System.Drawing.Color.Black
        Me.txtusername.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Italic)
        Me.txtusername.ForeColor = System.Drawing.Color.Silver
        Me.txtusername.InlineText = "User Name here (admin is default user name and pwd)"
        Me.txtusername.IsNegativeAllowed = False
        Me.txtusername.Location = New System.Drawing.Point(51, 14)
        Me.txtusername.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtusername.MaxLines = 0.0R
        Me.txtusername.MaxValue = 0.0R
        Me.txtusername.MinValue = 0.0R
        Me.txtusername.MyFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtusername.Name = "txtusername"
        Me.txtusername.ShowSearchButton = False
        Me.txtusername.Size = New System.Drawing.Size(293, 25)
        Me.txtusername.SuppressNavigation = False
        Me.txtusername.TabIndex = 0
        '
        'frmpassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(359, 136)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ButCancel)
        Me.Controls.Add(Me.ButOk)
        Me.Controls.Add(Me.txtpassword)
        Me.Controls.Add(Me.txtusername)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmpassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PASSWORD"
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents ButOk As System.Windows.Forms.Button
    Friend WithEvents txtpassword As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtusername As DCSCustomControls.TextBoxDCS
End Class
