''' <summary>
''' Windows opened one after another from the menus (issue 23): the one opened last is on top of the main window's
''' others on the display (the X server's stacking of the MDI client's windows, which is what the user sees and clicks).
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
End Class
