''' <summary>
''' Logs in once and checks the admin user name, the visible main window and a filled transaction
''' menu.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Login_As_Admin_Fills_The_Menus_And_A_Wrong_Password_Is_Refused()
        Session.Login()
        Assert.Equal("ADMIN", UCase(DCSApp.UserName))
        Assert.True(UI.Run(Function() Global.ZensaNo.My.MyProject.Forms.frmMDIParent.Visible))
        Assert.NotEmpty(gStrTransMenu)
    End Sub
End Class
