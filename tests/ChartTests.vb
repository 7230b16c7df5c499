''' <summary>The windows with charts open under Mono (the charting stand-in) and show their data.</summary>
Public Class ChartTests
    <Fact>
    Public Sub Activity_Monitor_Opens_With_Its_Charts_And_Lists_The_Login()
        Session.Login()
        UI.TakeMessages()
        Dim f = UI.Run(Function()
                           LoadForm("ACTIVITY MONITOR", False, 0)
                           Return Application.OpenForms.OfType(Of frmuserActivity).Last
                       End Function)
        ' The user wise chart binds its rows when it paints.
        Assert.Contains("admin", UI.Run(Function()
                                            f.ChartUsers.Refresh()
                                            Return f.ChartUsers.Series(0).Points.Select(Function(p) p.AxisLabel).ToList
                                        End Function), StringComparer.OrdinalIgnoreCase)
        UI.Run(Sub() f.tabGraph.SelectedIndex = 1)
        Assert.True(UI.Run(Function() f.DGVsearch.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Action").Value) = "LoggedIn" AndAlso CStr(r.Cells("windowname").Value) = "LogIn")))
        ' The search box finds the login row too, which has no voucher type.
        UI.Run(Sub() f.txtSearch.Text = "has logged in")
        Assert.True(UI.Run(Function() f.DGVsearch.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Action").Value) = "LoggedIn")))
        Assert.Equal("", UI.TakeMessages())
    End Sub
End Class
