Imports ZensaNo.My.MyProject

Public Class ToolsTests
    Private Shared Sub Log(s As String)
        IO.File.AppendAllText("/tmp/tools/log.txt", vbLf & s)
    End Sub

    ''' <summary>Opens the company through the server window and logs in as admin, as a user changes company.</summary>
    Private Shared Sub OpenCompany(code As String)
        UI.Run(Sub()
                   Dim server = Forms.frmServerName
                   server.Show()
                   server.cmbCompany.SelectItem(code)
                   server.btnOK.PerformClick()
                   Forms.frmlogin.txtUserName.Text = "admin"
                   Forms.frmlogin.txtPassword.Text = "admin"
                   Forms.frmlogin.btnLogin.PerformClick()
               End Sub)
    End Sub

    ''' <summary>A new company made in the Create Company window; its code.</summary>
    Private Shared Function CreateCompany(name As String) As String
        Dim code = "T" & Guid.NewGuid.ToString("N").Substring(0, 8)
        UI.OnDialog = Sub(f)
                          Dim c = CType(f, frmCompanySettings)
                          c.txtCompanyName.Text = name
                          c.txtCompanyCode.Text = code
                          c.BeginInvoke(New MethodInvoker(Sub() c.btnSave.PerformClick()))
                      End Sub
        UI.Run(Sub() LoadForm("CREATECOMPANY"))
        Return code
    End Function

    ''' <summary>Types the file name in a file dialog and presses its Open/Save button.</summary>
    Private Shared Sub FileDialogPick(f As Form, file As String)
        f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
    End Sub

    <Fact>
    Public Sub A_Backup_Taken_In_The_Backup_Window_Restores_As_The_Company()
        Session.Login()
        ' Mono has no drive letters: C:\ is the stand-in's data folder, where it puts a C:\ path.
        Environment.SetEnvironmentVariable("SystemDrive", IO.Path.GetDirectoryName(CStr(Session.Scalar("select filename from master.dbo.sysdatabases where name='master'"))))
        Dim code = CreateCompany("Backup Co")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, code & ".back")
        UI.OnDialog = Sub(f)
                          If TypeOf f Is frmBackupManager Then
                              Dim b = CType(f, frmBackupManager)
                              f.BeginInvoke(New MethodInvoker(Sub()
                                                                  b.cmbBackupDatabase.SelectItem(code)
                                                                  b.btnBrowseBackupPath.PerformClick()
                                                                  b.cmdBackup.PerformClick()
                                                                  ' The company is lost, then restored from its backup.
                                                                  Session.Scalar("Drop Database [" & code & "] Delete From dcsStartup.dbo.tblCompany Where CompanyCode='" & code & "'")
                                                                  b.btnSettingsRestore.PerformClick()
                                                                  b.btnBrowseRestoreFile.PerformClick()
                                                                  b.cmdrestore.PerformClick()
                                                                  b.Close()
                                                              End Sub))
                          Else
                              FileDialogPick(f, file)
                          End If
                      End Sub
        UI.TakeMessages()
        UI.Answers.Enqueue(DialogResult.OK)
        UI.Answers.Enqueue(DialogResult.Yes)
        UI.Run(Sub() LoadForm("BACKUP DATABASE"))
        Dim msgs = UI.TakeMessages()
        Assert.True(IO.File.Exists(file), msgs)
        Assert.Contains("Backup set belongs to another company " & code, msgs)
        Assert.Contains("Restored database successfully.", msgs)
        Assert.Equal(101, CInt(Session.Scalar("Select ApplicationID From dcsStartup.dbo.tblCompany Where CompanyCode='" & code & "'")))
        Assert.Equal("Backup Co", Session.Scalar("Select CompanyName From [" & code & "].dbo.tblCompanyMaster"))
    End Sub
End Class
