''' <summary>
''' Drives the voucher type window against the demo database and checks what it saves and shows.
''' Each test logs in, drains pending messages, then creates a uniquely named type through the form
''' inside UI.Run and finds its row again by name with SQL. Window returns the latest voucher type
''' window among the main window's children, so LoadForm must run before it in the same block. The
''' tests check saved toggles, round-off and return type, then bill renumbering, print schemes for a
''' type without formats, and settings reloaded when the parent changes.
''' </summary>
Public Class VoucherTypeTests
    Private Shared Function Window() As frmVouchertype
        ' Last assumes a newly loaded window comes after any voucher type windows already open; it
        ' throws when none is open.
        Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of frmVouchertype).Last
    End Function

    <Fact>
    Public Sub Voucher_Type_Toggles_Save_And_Reset_Voucher_No_Renumbers_Its_Bills()
        Session.Login()
        ' Messages left from earlier work are discarded, so the later checks see only those raised
        ' by this test.
        UI.TakeMessages()
        ' Eight hex digits make the name unique, so the lookup by VchType finds one row; the name
        ' holds only letters, digits and a space, so it can sit inside quoted SQL as it is.
        Dim name = "VT " & Guid.NewGuid.ToString("N").Substring(0, 8)
        UI.Run(Sub()
                   LoadForm("VOUCHERTYPE", False, 0)
                   Dim w = Window()
                   w.txtVchType.Text = name
                   w.cboParentVchType.Focus()
                   w.cboParentVchType.SelectItem(1)
                   w.cboReturnVchtypeID.SelectItem(3)
                   w.txtPrefix.Text = "RV"
                   ' The settings search hides the general settings that do not match.
                   w.txtProperty.Text = "no such setting"
                   Assert.DoesNotContain(w.DvgGeneralSetting.Rows.Cast(Of DataGridViewRow), Function(r) r.Visible AndAlso Not r.IsNewRow)
                   w.txtProperty.Text = ""
                   w.btnDiscount.PerformClick()
                   w.TGSBillWiseDiscount.Checked = True
                   Assert.True(w.cboBillDiscAutoFill.Visible)
                   w.TgsItemWiseAmountDiscount.Checked = True
                   ' Round-off mode 4 disables the block field and is read back as
                   ' IntRoundOffMode.
                   w.cboRoundoff.SelectedIndex = 4
                   Assert.False(w.txtRoundOffBlock.Enabled)
                   w.btnSave.Focus()
                   w.btnSave.PerformClick()
               End Sub)
        Dim id = CInt(Session.Scalar("Select VchTypeID From tblVchType Where VchType='" & name & "'"))
        Dim t As New transSettings
        UI.Run(Sub() FillVchTypeClass(id, t))
        ' Only bill-wise and item-wise amount discount were switched on, so item-wise percent
        ' discount stays off.
        Assert.Equal({True, True, False}, {t.BlnBillWiseDisc, t.BlnItemWiseAmtDisc, t.BlnItemWisePerDisc})
        Assert.Equal(4, t.IntRoundOffMode)
        ' The return voucher type chosen for a new type is saved with it.
        Assert.Equal(3, t.returnvchtypeID)

        ' Two bills numbered 7 and 9 are numbered again from 1 by Reset Voucher No.
        Dim inv = CLng(Session.Scalar("Select IsNull(Max(InvId),0)+1 From tblSales"))
        Dim cn As New sqlControl
        For Each n In {7, 9}
            ' n \ 9 is 0 for 7 and 1 for 9, so the bills get InvId inv and inv+1, AutoNum 7 and 9
            ' and InvNo X7 and X9, dated the application date.
            cn.Execute("Insert Into tblSales(InvId,InvNo,AutoNum,Prefix,InvDate,VchTypeID) Values(" & inv + n \ 9 & ",'X" & n & "'," & n & ",'X','" & Format(DCSApp.AppDate, "dd/MMM/yyyy") & "'," & id & ")")
        Next
        Try
            ' Saving and inserting must not have raised any message before the window is reopened.
            Assert.Equal("", UI.TakeMessages())
            UI.Run(Sub()
                       LoadForm("VOUCHERTYPE", True, id)
                       Dim w = Window()
                       Assert.True(w.TGSBillWiseDiscount.Checked And w.TgsItemWiseAmountDiscount.Checked)
                       ' Reindex runs before the reset, so the collected messages start with the
                       ' reset's prompt and end with the reindex result.
                       w.btnReindex.PerformClick()
                       w.btnresetVchNo.PerformClick()
                   End Sub)
            ' The window loads the saved type without errors; the reset asks, then renumbers.
            Dim msgs = UI.TakeMessages()
            Assert.StartsWith("For testing purpose only", msgs)
            Assert.EndsWith("Reindexed", msgs)
            ' The lower AutoNum bill comes first: X7 becomes RV1 and X9 becomes RV2, using the
            ' prefix saved on the type.
            Assert.Equal("RV1", Session.Scalar("Select InvNo From tblSales Where InvId=" & inv))
            Assert.Equal("RV2", Session.Scalar("Select InvNo From tblSales Where InvId=" & inv + 1))
        Finally
            ' The seeded bills are removed even when an assertion fails; the voucher type row is
            ' kept.
            cn.Execute("Delete From tblSales Where VchTypeID=" & id)
        End Try
    End Sub

    <Fact>
    Public Sub Purchase_Type_Without_Print_Formats_Lists_Its_Standard_Ones_When_Opened()
        Session.Login()
        UI.TakeMessages()
        Dim name = "VT " & Guid.NewGuid.ToString("N").Substring(0, 8)
        UI.Run(Sub()
                   LoadForm("VOUCHERTYPE", False, 0)
                   Dim w = Window()
                   w.txtVchType.Text = name
                   w.cboParentVchType.Focus()
                   w.cboParentVchType.SelectItem(2)
                   w.btnSave.Focus()
                   w.btnSave.PerformClick()
               End Sub)
        Dim id = CInt(Session.Scalar("Select VchTypeID From tblVchType Where VchType='" & name & "'"))
        ' With its report rows deleted the type has no print formats, so opening it must fall back
        ' to the standard list.
        Call New sqlControl().Execute("Delete From tblReportXML Where VchTypeID=" & id)
        Dim schemes = UI.Run(Function()
                                 LoadForm("VOUCHERTYPE", True, id)
                                 Return Window().cboPrintScheme.Items.Cast(Of Object).Select(Function(i) i.ToString).ToList
                             End Function)
        Assert.Equal({"<None>", "BarCode", "DOS", "FlexiPrint", "Windows"}, schemes)
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Voucher_Type_Whose_Parent_Is_Picked_Again_Keeps_The_Parents_Last_Setting()
        Session.Login()
        UI.TakeMessages()
        Dim name = "VT " & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' Sales' last setting by description, as the window lists them; the demo data has it on for the admin group.
        Dim last = CStr(Session.Scalar("Select Top 1 SettingsName From tblvchtypeGenSettings Where VchTypeID=1 And UserID=1 Order By SettingsDescription Desc"))
        Assert.True(CBool(Session.Scalar("Select blnEnabled From tblvchtypeGenSettings Where VchTypeID=1 And UserID=1 And SettingsName='" & last & "'")))
        Dim shown = UI.Run(Function()
                               LoadForm("VOUCHERTYPE", False, 0)
                               Dim w = Window()
                               w.txtVchType.Text = name
                               ' Delivery note and Purchase first, then Sales: the settings are loaded again for Sales.
                               w.cboParentVchType.Focus()
                               w.cboParentVchType.SelectItem(5)
                               w.cboParentVchType.SelectItem(2)
                               w.cboParentVchType.SelectItem(1)
                               ' The delivery note list the delivery note type hid is shown again for Sales.
                               w.btnConnectedVouchers.PerformClick()
                               Assert.True(w.LstDeliveryNote.Visible)
                               ' The admin column is the one whose Tag reads 1, matching UserID=1;
                               ' an empty Tag reads 0.
                               Dim admin = w.DvgGeneralSetting.Columns.Cast(Of DataGridViewColumn).First(Function(c) Val(c.Tag & "") = 1).Index
                               Dim v = w.DvgGeneralSetting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = last).Cells(admin).Value
                               w.btnSave.Focus()
                               w.btnSave.PerformClick()
                               ' An empty cell counts as off.
                               Return CBool(If(v, False))
                           End Function)
        Assert.True(shown)
        Dim id = CInt(Session.Scalar("Select VchTypeID From tblVchType Where VchType='" & name & "'"))
        ' The saved value must match Sales' value, not those of the parents picked before it.
        Assert.True(CBool(Session.Scalar("Select blnEnabled From tblvchtypeGenSettings Where VchTypeID=" & id & " And UserID=1 And SettingsName='" & last & "'")))
    End Sub
End Class
