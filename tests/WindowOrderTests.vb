''' <summary>
''' Windows opened one after another from the menus: the one opened last is on top of the main window's
''' others on the display (the X server's stacking of the MDI client's windows, which is what the user sees and clicks);
''' so is the search F3 opens again from a voucher window.
''' </summary>
Public Class WindowOrderTests
    <Runtime.InteropServices.DllImport("libX11")> Private Shared Function XOpenDisplay(name As IntPtr) As IntPtr
    End Function
    <Runtime.InteropServices.DllImport("libX11")> Private Shared Function XQueryTree(d As IntPtr, w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef n As Integer) As Integer
    End Function

    ''' <summary>The X windows under w, bottom first; with parent, the X window holding w.</summary>
    Private Shared Function Children(d As IntPtr, w As IntPtr, Optional ByRef parent As IntPtr = Nothing) As List(Of IntPtr)
        Dim root, list As IntPtr, n As Integer
        XQueryTree(d, w, root, parent, list, n)
        Return Enumerable.Range(0, n).Select(Function(i) Runtime.InteropServices.Marshal.ReadIntPtr(list, i * IntPtr.Size)).ToList
    End Function

    ''' <summary>The main window's child windows, topmost on the display first.</summary>
    Private Shared Function OnDisplay() As List(Of Form)
        Dim main = Global.ZensaNo.My.MyProject.Forms.frmMDIParent, d = XOpenDisplay(IntPtr.Zero)
        Dim stack = Children(d, main.Controls.OfType(Of MdiClient).First.Handle)
        Return main.MdiChildren.Where(Function(f) f.Visible).OrderByDescending(Function(f)
                                                                                   Dim frame As IntPtr
                                                                                   Children(d, f.Handle, frame)
                                                                                   Return stack.IndexOf(frame)
                                                                               End Function).ToList
    End Function

    <Fact>
    Public Sub The_Window_Opened_Last_From_The_Menus_Is_On_Top()
        Session.Login()
        ' Receipt then Sales, Sales then Receipt, Sales then Sales Return, Receipt then Payment; the last one refreshed.
        For Each pair In {({7, 1}), ({1, 7}), ({1, 3}), ({7, 8})}
            UI.Run(Sub()
                       For Each t In pair
                           LoadForm("", False, 0, False, t, t)
                       Next
                       Dim opened = Global.ZensaNo.My.MyProject.Forms.frmMDIParent.ActiveMdiChild
                       ' Its Refresh sets the window up again.
                       CType(opened.Controls.Find("btnRefresh", True).First, Button).PerformClick()
                       Application.DoEvents()
                       Dim top = OnDisplay.First
                       For Each f In Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.Where(Function(c) TypeOf c Is frmtransaction OrElse TypeOf c Is frmReceiptGST)
                           f.Close()
                       Next
                       Assert.True(opened Is top, pair(0) & " then " & pair(1) & ": " & top.Name & " is on top of " & opened.Name)
                   End Sub)
        Next
    End Sub

    <Fact>
    Public Sub F3_Pressed_Again_In_A_Voucher_Window_Brings_Its_Search_To_The_Front()
        Session.Login()
        Dim code = "WO" & Now.Ticks Mod 100000000
        NewItem(code, "10")
        Dim sale = UI.Run(Function()
                              LoadForm("", False, 0, False, 1, 1)
                              Enter(Opened(Of frmtransaction)(), code, "1")
                              Return Opened(Of frmtransaction)()
                          End Function)
        SalesTests.Save(sale)
        Dim inv = CLng(Session.Scalar("select max(InvID) from tblSales"))
        Dim rec = AccountsTests.SaveVoucher(7, 3, "CashDiscount Received", 5)
        ' A Sales and a Receipt window: F3, Edit of the saved voucher, then F3 and Edit again in the voucher's window.
        For Each v In {({1, inv, Session.Scalar("select InvNo from tblSales where InvID=" & inv)}), ({7, rec, Session.Scalar("select InvNo from tblAccVoucher where InvID=" & rec)})}
            Dim main = UI.Run(Function() Global.ZensaNo.My.MyProject.Forms.frmMDIParent), s = UI.Run(Function() Global.ZensaNo.My.MyProject.Forms.frmSearchFast)
            ' F3 is posted to the voucher window; the program's own message loop takes it before the next call (Application.DoEvents
            ' may never return under Mono while a grid keeps repainting itself).
            Dim f3 = Sub()
                         Dim w = main.ActiveMdiChild
                         FocusTests.Post(w.ActiveControl, &H100, Keys.F3) : FocusTests.Post(w.ActiveControl, &H101, Keys.F3)
                     End Sub
            UI.Run(Sub()
                       LoadForm("", False, 0, False, v(0), v(0))
                       f3()
                   End Sub)
            For i = 1 To 2
                Dim n = i
                UI.Run(Sub()
                           Assert.True(OnDisplay.First Is s, v(0) & ", F3 " & n & ": " & OnDisplay.First.Text & " is on top of the search")
                           Dim r = s.DGVsearch.Rows.Cast(Of DataGridViewRow).First(Function(x) CLng(x.Cells(0).Value) = CLng(v(1)))
                           s.DGVsearch.CurrentCell = r.Cells(1)
                           r.Selected = True
                           s.btnEdit.PerformClick()
                           Assert.Equal(CStr(v(2)), main.ActiveMdiChild.Controls.Find("txtVchNo", True).First.Text)
                           If n = 1 Then f3()
                       End Sub)
            Next
        Next
    End Sub
End Class
