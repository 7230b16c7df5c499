Imports ZensaNo

Public Class LedgerItemUserTests
    ''' <summary>The window of that type the program opened last.</summary>
    Private Shared Function Opened(Of T As Form)() As T
        Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of T).Last
    End Function

    <Fact>
    Public Sub Ledger_Saved_And_Reopened()
        Session.Login()
        Dim name = "LEDG" & Now.Ticks Mod 100000000
        UI.Run(Sub()
                   Assert.True(LoadForm("LEDGER", False, 0), UI.TakeMessages())
                   Dim f = Opened(Of frmLedger)()
                   f.txtName.Text = name
                   f.txtAliasName.Text = name
                   f.txtmobile.Text = "9876543210"
                   f.txtOpen.Text = "250"
                   f.trvAccountGroup.SelectedNode = f.trvAccountGroup.Nodes.Find("9KEY", True)(0)
                   f.btnSave.PerformClick()
               End Sub)
        Dim lid = Session.Scalar("select LID from tblLedger where LName='" & name & "'")
        Assert.True(lid IsNot Nothing, UI.TakeMessages())
        Assert.Equal(250D, CDec(Session.Scalar("select OpBalance from tblLedger where LID=" & lid)))
        Assert.Equal(250D, CDec(Session.Scalar("select sum(AmountD) from tblVoucher where VchTypeID=1005 and RefID=" & lid)))
        UI.Run(Sub()
                   LoadForm("LEDGER", True, CLng(lid))
                   Dim f = Opened(Of frmLedger)()
                   Assert.Equal(name, f.txtName.Text)
                   Assert.Equal("9876543210", f.txtmobile.Text)
                   f.txtmobile.Text = "9000000001"
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal("9000000001", CStr(Session.Scalar("select MobileNo from tblLedger where LID=" & lid)))
        Dim m = UI.TakeMessages()
        Assert.True(m = "", m)
    End Sub
End Class
