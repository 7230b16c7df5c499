''' <summary>
''' Main MDI window that builds the menu strip and sends menu clicks on to forms. fillmenu rebuilds
''' eight top-level menus from the global gStr…Menu arrays each time it runs, and wires every item
''' to one handler per menu. Most handlers pass the clicked caption, or for transactions an ID
''' looked up in a parallel array, to LoadForm. The designer's master items instead ask frmExplorer
''' to list a master. The explorer becomes a child at load and follows this window's size, and
''' closing this window first tries to close every other form and goes on only if all of them went
''' and the user confirms.
''' </summary>
Public Class frmMDIParent


    ''' <summary>
    ''' Win32 call that shows or hides a window's scroll bars: wBar takes one of the SB_ values
    ''' below (SB_BOTH for both bars), and a nonzero bShow shows them while zero hides them.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Private Shared Function ShowScrollBar(ByVal hWnd As IntPtr, ByVal wBar As Integer, ByVal bShow As Integer) As Integer
    End Function

    Private Const SB_HORZ As Integer = 0
    Private Const SB_VERT As Integer = 1
    Private Const SB_CTL As Integer = 2
    ''' <summary>
    ''' Windows message sent when a window's non-client area (border, caption, scroll bars) is being
    ''' sized.
    ''' </summary>
    Private Const WM_NCCALCSIZE As Integer = &H83
    Private Const SB_BOTH As Integer = &H3


    ''' <summary>
    ''' Each top-level menu is built once per form instance and reused by every fillmenu call, which
    ''' only clears and refills its drop-down. This constructor also binds the click handler to the
    ''' top-level item itself, so opening a menu calls its handler with the header's caption as
    ''' sender text; each handler's guard list exists to ignore that call.
    ''' </summary>
    Dim mnutrans As New ToolStripMenuItem("Transactions", My.Resources.master, AddressOf transactionMenuClicked, "mnutrans")
    Dim mnuAnalysis As New ToolStripMenuItem("Analysis", My.Resources.mnuAnalysis, AddressOf AnalysisMenuClicked, "mnuAnalysis")
    Dim mnuAccounts As New ToolStripMenuItem("Accounts", My.Resources.Mnuaccounts, AddressOf AccountsMenuClicked, "mnuAccounts")
    Dim mnuReports As New ToolStripMenuItem("Reports", My.Resources.mnureports, AddressOf reportsMenuClicked, "mnuReports")
    Dim mnuUserAdmin As New ToolStripMenuItem("UserAdmin", My.Resources.man, AddressOf userAdminMenuClicked, "mnuUserAdmin")
    Dim mnuTools As New ToolStripMenuItem("Tools", My.Resources.mnutools, AddressOf ToolsMenuClicked, "mnuTools")
    Dim mnuWindow As New ToolStripMenuItem("Window", My.Resources.mnuwindows, AddressOf WindowsMenuClicked, "mnuWindow")
    Dim mnuHelp As New ToolStripMenuItem("Help", My.Resources.mnuhelp, AddressOf HelpMenuClicked, "mnuHelp")
    ''' <summary>
    ''' MdiClient control found among this form's controls during Load; Nothing until Load has run.
    ''' </summary>
    Dim mdiClient As System.Windows.Forms.MdiClient = Nothing


    Private Sub TSMSmsScheme_Click(sender As Object, e As EventArgs) Handles TSMMessaging.Click
        Cursor = Cursors.WaitCursor
        ' The string argument picks which master list the explorer shows; the other arguments are
        ' the same in every master handler in this form.
        frmExplorer.FillExplorerMenu(True, True, "MessagingMaster", 0, True, 0)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Can be called more than once, for example after the menu arrays are reloaded, because it
    ''' removes what an earlier call added before adding it again. Any error ends the rebuild
    ''' part-way and is shown as a message, so the strip may then hold only some of the menus.
    ''' </summary>
    Sub fillmenu()
        Try
            Dim mnuitem As ToolStripMenuItem

            ' The dynamic top-level menus added by an earlier call go; the two designer menus stay,
            ' and so do the unnamed items a maximised child's window merges into the strip.
            For Each mnuitem In mnuMain.Items.OfType(Of ToolStripMenuItem).ToList
                ' Compares by Name, so a dynamic item keeps its place only if its name is empty.
                ' Every item this method adds gets a non-empty name such as "mnutrans" plus its
                ' caption.
                If Not mnuitem.Name = ttmiSettings.Name And Not mnuitem.Name = tsmiMasters.Name And Not mnuitem.Name = "" Then
                    mnuitem.DropDownItems.Clear()
                    mnuMain.Items.RemoveByKey(mnuitem.Name)
                End If
            Next


            ' Only the strip and the first three menus take the background colour setting; Reports
            ' and the later menus keep their own colour.
            mnuMain.BackColor = My.Settings.MyBGColor

            mnutrans.DropDownItems.Clear()
            mnutrans.BackColor = My.Settings.MyBGColor
            mnuAnalysis.DropDownItems.Clear()
            mnuAnalysis.BackColor = My.Settings.MyBGColor
            mnuAccounts.DropDownItems.Clear()
            mnuAccounts.BackColor = My.Settings.MyBGColor

            mnuReports.DropDownItems.Clear()

            mnuUserAdmin.DropDownItems.Clear()
            mnuTools.DropDownItems.Clear()
            mnuWindow.DropDownItems.Clear()
            mnuHelp.DropDownItems.Clear()

            ' The Transactions array is read together with gStrTransMenuShortKey at the same
            ' index, so the two arrays must be the same length or the key lookup throws. Empty
            ' captions leave a gap in the arrays but add no item.
            For z As Integer = 0 To gStrTransMenu.GetUpperBound(0)
                If Not (gStrTransMenu(z) = "") Then
                    Dim MyMenu As New ToolStripMenuItem(gStrTransMenu(z))
                    MyMenu.ShowShortcutKeys = True
                    ' Names are the menu prefix plus the caption, so two equal captions in one
                    ' array give two items with the same Name.
                    MyMenu.Name = "mnutrans" & gStrTransMenu(z)
                    ' "<None>" is the stored value for no shortcut. KeyFromString catches its own
                    ' errors, so a bad key string shows a message box and leaves Keys.None rather
                    ' than reaching the empty Catch below.
                    If Not gStrTransMenuShortKey(z) = "" And Not gStrTransMenuShortKey(z) = "<None>" Then
                        Try
                            MyMenu.ShortcutKeys = KeyFromString(gStrTransMenuShortKey(z))
                        Catch ex As Exception

                        End Try

                    End If

                    AddHandler MyMenu.Click, AddressOf transactionMenuClicked
                    mnutrans.DropDownItems.Add(MyMenu)
                End If

            Next

            For z As Integer = 0 To gStrAnalysisMenu.GetUpperBound(0)
                If Not (gStrAnalysisMenu(z) = "") Then
                    Dim MyMenu As New ToolStripMenuItem(gStrAnalysisMenu(z))
                    MyMenu.ShowShortcutKeys = True
                    MyMenu.Name = "mnuAnalysis" & gStrAnalysisMenu(z)
                    AddHandler MyMenu.Click, AddressOf AnalysisMenuClicked
                    mnuAnalysis.DropDownItems.Add(MyMenu)
                End If
            Next
            ' When the accounts feature is off, the Accounts menu is hidden instead of filled.
            ' Nothing in this method sets Visible back to True, so the menu stays hidden for the
            ' life of the form even if a later call finds the feature on.
            If SoftwareFEatures.FinancialAccounts Then
                For z As Integer = 0 To gStrAccountsMenu.GetUpperBound(0)
                    If Not (gStrAccountsMenu(z) = "") Then
                        Dim MyMenu As New ToolStripMenuItem(gStrAccountsMenu(z))
                        MyMenu.ShowShortcutKeys = True
                        MyMenu.Name = "mnuAccounts" & gStrAccountsMenu(z)

                        AddHandler MyMenu.Click, AddressOf AccountsMenuClicked
                        mnuAccounts.DropDownItems.Add(MyMenu)
                    End If
                Next
            Else
                mnuAccounts.Visible = False
            End If

            For z As Integer = 0 To gStrReportMenu.GetUpperBound(0)
                If Not (gStrReportMenu(z) = "") Then
                    Dim MyMenu As New ToolStripMenuItem(gStrReportMenu(z))
                    MyMenu.ShowShortcutKeys = True
                    MyMenu.Name = "mnuReports" & gStrReportMenu(z)

                    AddHandler MyMenu.Click, AddressOf reportsMenuClicked
                    mnuReports.DropDownItems.Add(MyMenu)
                End If
            Next
            ' This loop starts at index 1, so entry 0 of the user-admin array never becomes a menu
            ' item.
            For z As Integer = 1 To gStrUserAdminMenu.GetUpperBound(0)
                If Not (gStrUserAdminMenu(z) = "") Then
                    Dim MyMenu As New ToolStripMenuItem(gStrUserAdminMenu(z))
                    MyMenu.ShowShortcutKeys = True
                    MyMenu.Name = "mnuUserAdmin" & gStrUserAdminMenu(z)

                    AddHandler MyMenu.Click, AddressOf userAdminMenuClicked
                    mnuUserAdmin.DropDownItems.Add(MyMenu)
                End If
            Next
            For z As Integer = 0 To gStrToolsMenu.GetUpperBound(0)
                If Not (gStrToolsMenu(z) = "") Then
                    Dim MyMenu As New ToolStripMenuItem(gStrToolsMenu(z))
                    MyMenu.ShowShortcutKeys = True
                    MyMenu.Name = "mnuTools" & gStrToolsMenu(z)

                    AddHandler MyMenu.Click, AddressOf ToolsMenuClicked
                    mnuTools.DropDownItems.Add(MyMenu)
                End If
            Next
            For z As Integer = 0 To gStrWindowsMenu.GetUpperBound(0)
                If Not (gStrWindowsMenu(z) = "") Then
                    Dim MyMenu As New ToolStripMenuItem(gStrWindowsMenu(z))
                    MyMenu.ShowShortcutKeys = True
                    MyMenu.Name = "mnuWindow" & gStrWindowsMenu(z)

                    AddHandler MyMenu.Click, AddressOf WindowsMenuClicked
                    mnuWindow.DropDownItems.Add(MyMenu)
                End If
            Next

            For z As Integer = 0 To gStrhelpmenu.GetUpperBound(0)
                If Not (gStrhelpmenu(z) = "") Then
                    Dim MyMenu As New ToolStripMenuItem(gStrhelpmenu(z))
                    MyMenu.ShowShortcutKeys = True
                    MyMenu.Name = "mnuWindow" & gStrhelpmenu(z)

                    AddHandler MyMenu.Click, AddressOf HelpMenuClicked
                    mnuHelp.DropDownItems.Add(MyMenu)
                End If

            Next


            ' Adding the menus here places them after the two designer menus, in this order. Items
            ' only collect handlers they were given at creation, because the drop-downs were
            ' cleared and rebuilt above.
            mnuMain.Items.Add(mnutrans)
            mnuMain.Items.Add(mnuAnalysis)
            mnuMain.Items.Add(mnuAccounts)
            mnuMain.Items.Add(mnuReports)
            mnuMain.Items.Add(mnuUserAdmin)
            mnuMain.Items.Add(mnuTools)
            mnuMain.Items.Add(mnuWindow)
            mnuMain.Items.Add(mnuHelp)


            SearchShortKey("Biz Search", "Ctrl+F2")

            SearchShortKey("Edit Window", "Ctrl+E")
            SearchShortKey("Item Analysis", "Ctrl+H")
            SearchShortKey("Item View", "Ctrl+I")
            SearchShortKey("Customer View", "Ctrl+W")
            SearchShortKey("Supplier View", "Ctrl+K")
            SearchShortKey("Logout", "Shift+F9")


        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Gives a shortcut to the first menu item whose caption matches menutext exactly, searched the
    ''' same way as GetMenuFromString. If no item matches, nothing changes.
    ''' </summary>
    Private Sub SearchShortKey(menutext As String, ShortKey As String)
        Try
            Dim mymenu As ToolStripMenuItem = Nothing
            mymenu = GetMenuFromString(menutext)
            If mymenu IsNot Nothing Then

                mymenu.ShowShortcutKeys = True
                ' Items with an empty name get no key. Every item fillmenu creates has a name, but
                ' designer items without one are skipped.
                If Not mymenu.Name = "" And Not mymenu.Name = "<None>" Then
                    mymenu.ShortcutKeys = KeyFromString(ShortKey)
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Searches the Masters menu first, then Transactions, Analysis, Accounts, Reports, UserAdmin,
    ''' Tools, Window and Help, and returns the first item whose Text equals menutext exactly, with
    ''' case counting. Only direct children are searched, not deeper sub-menus.
    ''' </summary>
    Private Function GetMenuFromString(menutext As String) As ToolStripMenuItem
        Try
            Dim tsmi As ToolStripMenuItem

            ' Masters is the one designer menu here, so its drop-down can hold separators; the
            ' TypeOf test skips them.
            For Each mnu As Object In tsmiMasters.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    tsmi = DirectCast(mnu, ToolStripMenuItem)
                    If tsmi.Text = menutext Then
                        Return tsmi
                    End If
                End If

            Next

            ' The dynamic menus are cast straight to ToolStripMenuItem in the loop header, which
            ' works because fillmenu and RefreshWindowList only add that type to them.
            For Each mnu As ToolStripMenuItem In mnutrans.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    tsmi = DirectCast(mnu, ToolStripMenuItem)
                    If tsmi.Text = menutext Then
                        Return tsmi
                    End If
                End If

            Next
            For Each mnu As ToolStripMenuItem In mnuAnalysis.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    tsmi = DirectCast(mnu, ToolStripMenuItem)
                    If tsmi.Text = menutext Then
                        Return tsmi
                    End If
                End If

            Next
            For Each mnu As ToolStripMenuItem In mnuAccounts.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    tsmi = DirectCast(mnu, ToolStripMenuItem)
                    If tsmi.Text = menutext Then
                        Return tsmi
                    End If
                End If

            Next
            For Each mnu As ToolStripMenuItem In mnuReports.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    tsmi = DirectCast(mnu, ToolStripMenuItem)
                    If tsmi.Text = menutext Then
                        Return tsmi
                    End If
                End If

            Next

            For Each mnu As ToolStripMenuItem In mnuUserAdmin.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    tsmi = DirectCast(mnu, ToolStripMenuItem)
                    If tsmi.Text = menutext Then
                        Return tsmi
                    End If
                End If

            Next
            For Each mnu As ToolStripMenuItem In mnuTools.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    tsmi = DirectCast(mnu, ToolStripMenuItem)
                    If tsmi.Text = menutext Then
                        Return tsmi
                    End If
                End If

            Next
            For Each mnu As ToolStripMenuItem In mnuWindow.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    tsmi = DirectCast(mnu, ToolStripMenuItem)
                    If tsmi.Text = menutext Then
                        Return tsmi
                    End If
                End If

            Next

            For Each mnu As ToolStripMenuItem In mnuHelp.DropDownItems
                If TypeOf mnu Is ToolStripMenuItem Then
                    tsmi = DirectCast(mnu, ToolStripMenuItem)
                    If tsmi.Text = menutext Then
                        Return tsmi
                    End If
                End If

            Next
            ' No match anywhere gives Nothing, and SearchShortKey checks for that.
            Return Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Sets shortcuts on one menu's items from the ShortKey column of voucher types with IDs from
    ''' 500 to 999, read once into sqlCon before the loop. Each item's caption is turned into the
    ''' stored form by upper-casing it and dropping spaces and dots, so "Sales Return." is searched
    ''' as "SALESRETURN".
    ''' </summary>
    Private Sub SearchShortKey(menu As ToolStripMenuItem)
        Try
            Dim sqlCon As New sqlControl
            sqlCon.Open("Select VchType,ParentID,isnull(ShortKey,'') as EasyKey,GeneralSettings,SortOrder From tblVchType Where VchtypeID BETWEEN 500 AND 999 Order By VchType")
            For Each tsmi As Object In menu.DropDownItems
                If TypeOf tsmi Is ToolStripMenuItem Then
                    Dim MyMenu As ToolStripMenuItem = DirectCast(tsmi, ToolStripMenuItem)
                    MyMenu.ShowShortcutKeys = True
                    If Not MyMenu.Name = "" And Not MyMenu.Name = "<None>" Then
                        If sqlCon.RecordCount > 0 Then
                            ' The result set is rewound before each search so that every item is
                            ' looked up from the first row; the eof and bof checks below then mean
                            ' the search found a row.
                            sqlCon.MoveFirst()
                            sqlCon.Find("Vchtype", MyMenu.Text.ToUpper.Replace(" ", "").Replace(".", ""), True, False, -1)
                            If Not sqlCon.eof Then
                                If Not sqlCon.bof Then
                                    ' The query turns a NULL ShortKey into an empty string, so
                                    ' rows without a key leave the item's shortcut unchanged.
                                    If Not sqlCon("EasyKey") = "" Then
                                        MyMenu.ShortcutKeys = KeyFromString(sqlCon("EasyKey"))
                                    End If

                                End If

                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Parses text such as "Ctrl+F2" or "Shift+F9" into a Keys value (Keys.Control Or Keys.F2) with
    ''' the standard KeysConverter. On a parse error it shows the message and falls out of the
    ''' function, which then returns the default Keys value 0, that is Keys.None, so the item ends
    ''' up with no shortcut.
    ''' </summary>
    Public Function KeyFromString(theKey As String) As Keys
        Try
            Dim cnv As KeysConverter = New KeysConverter()
            Return CType(cnv.ConvertFrom(theKey), Keys)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function


    Private Sub transactionMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim intLoop As Integer
            Dim intTransID As Long

            ' The header itself also raises this handler when it is clicked (see the field
            ' declarations). sender.ToString gives the item's Text, so a header caption ends the
            ' call here.
            If {"Transactions", "mnutrans", "mnuAnalysis", "Analysis", "mnuAccounts", "Accounts", "mnuReports", "Reports", _
            "mnuUserAdmin", "UserAdmin", "mnuTools", "Tools", "mnuWindow", "Window", "mnuHelp", "Help"}.Contains(sender.ToString) Then
                Exit Sub
            End If

            ' Finds the clicked caption in gStrTransMenu, ignoring case, and takes the ID at the
            ' same index of gStrTransMenuID. Val turns text that is not a number into 0, and the
            ' ID also stays 0 if no caption matches, so LoadForm is then called with ID 0.
            For intLoop = 0 To UBound(gStrTransMenu)
                If gStrTransMenu(intLoop) IsNot Nothing Then
                    If gStrTransMenu(intLoop).ToUpper = sender.ToString.ToUpper Then
                        intTransID = CLng(Val(gStrTransMenuID(intLoop)))
                        Exit For
                    End If
                End If
            Next

            Dim intChoice As Long

            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor draw before LoadForm, which can take a while, holds the UI
            ' thread.
            System.Windows.Forms.Application.DoEvents()

            ' Transactions open by ID with an empty form name, while the other menus below open by
            ' name.
            LoadForm("", False, 0, False, intTransID, 0, False, False, Nothing, False, Nothing, "")
            Me.Cursor = Cursors.Default
        Catch Ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(Ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AnalysisMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intTransID As Long
        Dim intChoice As Long

        Try
            If {"Transactions", "mnutrans", "mnuAnalysis", "Analysis", "mnuAccounts", "Accounts", "mnuReports", "Reports", "mnuUserAdmin", "UserAdmin", "mnuTools", "Tools", "mnuWindow", "Window", "mnuHelp", "Help"}.Contains(sender.ToString) Then
                Exit Sub
            End If


            Me.Cursor = Cursors.WaitCursor
            ' The form key is the caption in upper case with spaces kept: "Stock Summary" becomes
            ' "STOCK SUMMARY". The Reports and Accounts handlers also drop the spaces.
            LoadForm(sender.ToString.ToUpper, False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub reportsMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intTransID As Long
        Dim intChoice As Long

        Try
            If {"Transactions", "mnutrans", "mnuAnalysis", "Analysis", "mnuAccounts", "Accounts", "mnuReports", "Reports", "mnuUserAdmin", "UserAdmin", "mnuTools", "Tools", "mnuWindow", "Window", "mnuHelp", "Help"}.Contains(sender.ToString) Then
                Exit Sub
            End If


            Me.Cursor = Cursors.WaitCursor

            ' Spaces are removed as well as case being raised: "Day Book" becomes "DAYBOOK".
            LoadForm(sender.ToString.ToUpper.Replace(" ", ""), False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub AccountsMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intTransID As Long
        Dim intChoice As Long

        Try
            If {"Transactions", "mnutrans", "mnuAnalysis", "Analysis", "mnuAccounts", "Accounts", "mnuReports", "Reports", "mnuUserAdmin", "UserAdmin", "mnuTools", "Tools", "mnuWindow", "Window", "mnuHelp", "Help"}.Contains(sender.ToString) Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            LoadForm(sender.ToString.ToUpper.Replace(" ", ""), False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub userAdminMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intTransID As Long
        Dim intChoice As Long

        Try
            ' "ActivityMonitor" is ignored as well as the headers, so an item with exactly that
            ' caption opens nothing here.
            If {"Transactions", "mnutrans", "mnuAnalysis", "Analysis", "mnuAccounts", "Accounts", "mnuReports", "Reports", "mnuUserAdmin", "UserAdmin", "mnuTools", "Tools", "mnuWindow", "Window", "mnuHelp", "Help", "ActivityMonitor"}.Contains(sender.ToString) Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            LoadForm(sender.ToString.ToUpper, False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub ToolsMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intTransID As Long
        Dim intChoice As Long

        Try
            If {"Transactions", "mnutrans", "mnuAnalysis", "Analysis", "mnuAccounts", "Accounts", "mnuReports", "Reports", "mnuUserAdmin", "UserAdmin", "mnuTools", "Tools", "mnuWindow", "Window", "mnuHelp", "Help", "ActivityMonitor"}.Contains(sender.ToString) Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            LoadForm(sender.ToString.ToUpper, False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub WindowsMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Debug.Print(sender.ToString)
            ' Opening the Window header rebuilds the list of open child windows so that it is up
            ' to date each time the menu drops down.
            If sender.ToString() = "Window" Then
                RefreshWindowList()
                Exit Sub
            ElseIf sender.ToString() = "Minimize All Windows" Then
                For Each CurForm As Form In Application.OpenForms
                    ' Forms are matched by Name, so this window and the explorer stay as they are.
                    ' Every other open form is minimised, including forms that are not MDI
                    ' children.
                    If Not CurForm.Name = Me.Name And Not CurForm.Name = frmExplorer.Name Then
                        CurForm.WindowState = FormWindowState.Minimized
                    End If
                Next
            ElseIf sender.ToString() = "Close All Windows" Then
                Dim b As Boolean = True
                Dim tried As New Generic.List(Of Form)

                ' Closing a form changes Application.OpenForms and breaks a running For Each. So
                ' each pass closes one form not yet tried and starts over, until a pass finds no
                ' such form left.
                Do While b
                    b = False
                    For Each CurForm As Form In Application.OpenForms
                        ' The tried list stops a form that cancels its own Close from being picked
                        ' again, which would otherwise loop forever.
                        If Not CurForm.Name = Me.Name And Not CurForm.Name = frmExplorer.Name And Not tried.Contains(CurForm) Then
                            tried.Add(CurForm)
                            CurForm.Close()
                            b = True
                            Exit For
                        End If
                    Next
                Loop

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the Window menu: every item except the two fixed commands is removed, then one
    ''' numbered entry is added for each MDI child whose caption does not contain "Print". The loop
    ''' runs from the last index down to 0 so that RemoveAt does not shift items that have not been
    ''' visited yet.
    ''' </summary>
    Public Sub RefreshWindowList()
        Dim intMdiChildCount As Integer
        Dim intMenuCount As Integer
        Dim mnuItem As ToolStripItem

        Try
            intMdiChildCount = MdiChildren.Count
            intMenuCount = mnuWindow.DropDownItems.Count

            For Index As Integer = intMenuCount - 1 To 0 Step -1
                mnuItem = mnuWindow.DropDownItems.Item(Index)
                If mnuItem.Text = "Minimize All Windows" Or mnuItem.Text = "Close All Windows" Then

                Else
                    mnuWindow.DropDownItems.RemoveAt(Index)
                End If
            Next

            If intMdiChildCount > 0 Then
                Dim mnuNewItem As ToolStripMenuItem
                ' Numbering counts only the listed forms. With children "Sales", "Print Preview"
                ' and "Stock", the menu shows "1. Sales" and "2. Stock".
                Dim Index As Integer = 1
                For Each CurForm As Form In MdiChildren
                    If InStr(CurForm.Text, "Print") = 0 Then
                        mnuNewItem = New ToolStripMenuItem
                        mnuNewItem.Text = Index.ToString & ". " & CurForm.Text
                        ' The Tag holds the form itself, and WindowMenuItemClicked uses it to
                        ' bring that form to the front.
                        mnuNewItem.Tag = CurForm
                        If CurForm Is Me.ActiveMdiChild Then mnuNewItem.Checked = True
                        AddHandler mnuNewItem.Click, AddressOf WindowMenuItemClicked
                        ' Each new entry goes in just above whatever item is currently last, so
                        ' the windows keep their MdiChildren order ahead of that final fixed item.
                        mnuWindow.DropDownItems.Insert(mnuWindow.DropDownItems.Count - 1, mnuNewItem)
                        Index = Index + 1
                    End If
                Next
            End If

        Catch ex As System.Exception

            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub
    Private Sub WindowMenuItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnuItem As System.Windows.Forms.ToolStripMenuItem
        Dim CurForm As Form

        Try

            Debug.Print("Menu item : " & sender.ToString())
            mnuItem = TryCast(sender, ToolStripMenuItem)
            ' Only entries built by RefreshWindowList carry a Form in Tag, and clicking one of
            ' those activates that form.
            CurForm = TryCast(mnuItem.Tag, Form)
            If CurForm IsNot Nothing Then
                CurForm.Activate()
            ElseIf mnuWindow.DropDownItems(1).Text = "Minimize All Windows" Then
                For Each CurForm In Application.OpenForms
                    CurForm.WindowState = FormWindowState.Minimized
                Next
            ElseIf mnuWindow.DropDownItems(1).Text = "Close All Windows" Then
                For Each CurForm In Application.OpenForms
                    CurForm.Close()
                Next
            End If
            Exit Sub

        Catch ex As Exception

            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub


    Private Sub HelpMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim url As String
        Try
            Dim intTransID As Long
            Dim intChoice As Long

            ' The Help header is not in this list, so clicking it reaches Case Else and does
            ' nothing.
            If {"Transactions", "mnutrans", "mnuAnalysis", "Analysis", "mnuAccounts", "Accounts", "mnuReports", "Reports", "mnuUserAdmin", "UserAdmin", "mnuTools", "Tools", "mnuWindow", "Window"}.Contains(sender.ToString) Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' Of the captions handled, only the tutorial entry acts: it opens its address through
            ' the shell's default handler. The other named cases and any other caption do nothing.
            Select Case sender.ToString
                Case "Premium AMC Support"

                Case "Contact Customer Support"

                Case "TeamViewer"

                Case "Youtube Tutorial"
                    url = "https://www.youtube.com/channel/CHANNEL_ID"
                    System.Diagnostics.Process.Start(url)
                Case Else

            End Select
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub frmMDIParent_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    ''' <summary>
    ''' End stops the whole process as soon as this window has closed, without closing the other
    ''' forms or running any more code.
    ''' </summary>
    Private Sub frmMDIParent_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        End
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Exit happens in stages: close every other form, stop if any of them is still open, offer the
    ''' backup, then ask Yes, No or Cancel. Only Yes lets the close go ahead.
    ''' </summary>
    Private Sub frmMDIParent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim resultYN As MsgBoxResult = Nothing
        ' The forms are copied to a list before closing because closing a form changes
        ' Application.OpenForms, which would break a For Each over it.
        Dim errors As System.Collections.Generic.List(Of Form) = New Generic.List(Of Form)()
        For Each CurForm As Form In Application.OpenForms
            If Not CurForm.Name = Me.Name And Not CurForm.Name = frmExplorer.Name Then
                errors.Add(CurForm)
            End If
        Next
        For Each CurForm As Form In errors
            If Not CurForm.Name = Me.Name And Not CurForm.Name = frmExplorer.Name Then
                CurForm.Close()
            End If
        Next
        errors = New Generic.List(Of Form)()
        ' Forms still open after the second scan cancelled their own close, for example to keep
        ' unsaved work, so the exit is stopped.
        For Each CurForm As Form In Application.OpenForms
            If Not CurForm.Name = Me.Name And Not CurForm.Name = frmExplorer.Name Then
                errors.Add(CurForm)
            End If
        Next
        If errors.Count > 0 Then
            MsgBox("Please close all open windows before exiting.", MsgBoxStyle.Information)
            e.Cancel = True
        Else
            If DCSApp.blnBackupOnexit = True Then
                MsgBox("You have opted to backup on exit. kindly take backup and close backup window", MsgBoxStyle.Information)
                ' The backup form is opened before the confirmation. The confirmation below does
                ' not wait for that backup window to be closed unless LoadForm itself waits.
                LoadForm("BACKUPDATABASE", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
            End If
            resultYN = MsgBox("Are you sure you want to close the " & My.Settings.MainProductName & " " & My.Settings.SubCodeName & " software now?" & vbCrLf & "Click YES to end application now" & vbCrLf & "Click NO to continue using software" & vbCrLf & "Click Cancel to change login", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel)

            If resultYN = MsgBoxResult.No Then
                e.Cancel = True
            ElseIf resultYN = MsgBoxResult.Cancel Then

                LoadForm("LOGOUT", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub frmMDIParent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    Private Sub frmMDIParent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim child As Control
        Try
            TSSLPrg.Visible = False
            ' The explorer is made an MDI child before it is shown (Mono remakes a shown form's windows). It is sized 20 pixels
            ' narrower and 90 pixels shorter than this window, and Resize keeps the same offsets.
            frmExplorer.MdiParent = Me
            frmExplorer.Show()

            Debug.Print(CStr(Me.Width))
            Debug.Print(CStr(Me.Height))
            frmExplorer.Width = Me.Width - 20
            frmExplorer.Height = Me.Height - 90
            frmExplorer.AllowTransparency = True
            frmExplorer.TransparencyKey = My.Settings.MyBGColor
            frmExplorer.Focus()
            ' Stores the MdiClient control that holds the child windows, so the mdiClient field is
            ' set only after Load.
            For Each child In Me.Controls
                If TypeOf child Is MdiClient Then
                    mdiClient = TryCast(child, MdiClient)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, 0 + 48)
        End Try
    End Sub


    Private Sub ApplicationSettingsToolStripMenuItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmApplicationSettingsToolStripMenuItems.Click
        Try
            ' The settings form becomes a child placed at the top-left corner, 37 pixels narrower
            ' and 110 pixels shorter than this window. Unlike the explorer, it is not resized when
            ' this window is resized.
            frmsettings.MdiParent = Me
            frmsettings.Top = 0
            frmsettings.Left = 0
            frmsettings.Width = Me.Width - 37
            frmsettings.Height = Me.Height - 110
            frmsettings.Show()
            frmsettings.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub CommandWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mnuCreateCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCreateCompany.Click

        Me.Cursor = Cursors.WaitCursor
        LoadForm("CreateCompany", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuRegisterApplication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRegisterApplication.Click
        Me.Cursor = Cursors.WaitCursor
        ' The registration form is made a child before it is shown, and LoadWindow is called only
        ' after Show has run.
        frmRegistration.MdiParent = Me
        frmRegistration.Show()
        frmRegistration.LoadWindow(True)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub StockReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Keeps the explorer 20 pixels narrower and 90 pixels shorter than this window, the same
    ''' offsets used at load.
    ''' </summary>
    Private Sub frmMDIParent_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try


            frmExplorer.Width = Me.Width - 20
            frmExplorer.Height = Me.Height - 90
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
    End Sub

    Private Sub tsmGuest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmItemMaster.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "ItemMaster", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmCostCentre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCostCentre.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "CostCentre", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSMRoomcategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMcategory.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Category", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSMDepartment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMDepartment.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Department", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSMHSNCODE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMHSNCODE.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "HSNCode", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSMManufacturer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMManufacturer.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Manufacturer", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSMProductGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMProductGroup.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "ProductGroup", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmAgent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAgent.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Agent", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSMEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMEmployee.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Employee", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSMEmployeeCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMAccountGroup.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "AccountGroup", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmVoucherType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmVoucherType.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "VoucherType", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmLedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLedger.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Ledger", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmEndOfyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEndOfyear.Click
        ' Opens the end-of-year form by name without the wait cursor used by the other handlers.
        LoadForm("ENDOFYEAR", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub

    Private Sub TSSLURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSLURL.Click
        Dim url As String
        ' Opening an http address through Process.Start uses the shell, so it opens in the default
        ' browser.
        url = "http://www.vendor.example"

        System.Diagnostics.Process.Start(url)

    End Sub

    Private Sub tsmUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmUnit.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Unit", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmCurrency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCurrency.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Currency", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tsmCurrencyExchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCurrencyExchange.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "CurrencyConversion", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tsmCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCustomer.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Customer", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmSupplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSupplier.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Supplier", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmEMPcategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEMPcategory.Click
        Me.Cursor = Cursors.WaitCursor
        ' This key contains a space, unlike most keys passed to FillExplorerMenu.
        frmExplorer.FillExplorerMenu(True, True, "Employee Category", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmArea.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Area", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmTaxClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTaxClass.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "TaxClass", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmState.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "State", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmTaxMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTaxMode.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "TaxMode", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuDeleteCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteCompany.Click
        Me.Cursor = Cursors.WaitCursor
        LoadForm("DeleteCompany", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TSSLUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSLUser.Click
        Me.Cursor = Cursors.WaitCursor
        ' Shows the login form as a separate window rather than as an MDI child.
        frmlogin.Show()
        frmlogin.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsslCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsslCompany.Click
        Me.Cursor = Cursors.WaitCursor
        frmServerName.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TeamViewer_Click(sender As System.Object, e As System.EventArgs) Handles TeamViewer.Click
        Dim VarFileName As String
        VarFileName = "https://www.vendor.example/downloads/2010Versions/TeamViewerQS.exe"

        ' A copy of the executable in the startup folder is used in preference to the download
        ' address. Any failure to start either one is ignored without a message.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\teamviewerqs.exe") Then
            VarFileName = Application.StartupPath & "\teamviewerqs.exe"
        End If
        Try

            System.Diagnostics.Process.Start(VarFileName)


        Catch ex As Exception


        End Try
    End Sub
    Private Sub TestingMenuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmTestingMenuToolStripMenuItem.Click

    End Sub
    Private Sub tmsCustomerOffer_Click(sender As System.Object, e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "Customer Offer", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GroupItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GroupItemToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        frmExplorer.FillExplorerMenu(True, True, "GroupItem", 0, True, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tspICICIConnectedBanking_Click(sender As Object, e As EventArgs) Handles tspICICIConnectedBanking.Click

    End Sub

    Private Sub RegisterConnectedBankingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegisterConnectedBankingToolStripMenuItem.Click

        Try
            ' Asks each running gateway process to close its main window before a new one is
            ' started. CloseMainWindow only sends the close request and does not wait for the
            ' process to exit.
            Dim OpenPro = Process.GetProcessesByName("ICICIGATEWAY")
            For index = 0 To OpenPro.Count - 1
                OpenPro(index).CloseMainWindow()
            Next
        Catch ex As Exception

        End Try


        Try
            ' The gateway gets one argument: server name, company code, mode and four numbers, all
            ' joined with "æ". The mode here is "Registration".
            Shell(Application.StartupPath & "\ICICIGATEWAY.EXE " & DCSApp.SqlServerName & "æ" & DCSApp.CompanyCode & "æ" & "Registration" & "æ" & 0 & "æ" & 0 & "æ" & 7 & "æ" & 7, vbNormalFocus)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub AccountStatementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountStatementToolStripMenuItem.Click
        Try
            ' Same launch as registration with mode "STATEMENT", but running instances are not
            ' closed first and a failure to start is shown as a message.
            Shell(Application.StartupPath & "\ICICIGATEWAY.EXE " & DCSApp.SqlServerName & "æ" & DCSApp.CompanyCode & "æ" & "STATEMENT" & "æ" & 0 & "æ" & 0 & "æ" & 7 & "æ" & 7, vbNormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub CalculatorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalculatorToolStripMenuItem.Click
        Try
            ' Starts the calculator from a fixed system path, and any failure is ignored.
            System.Diagnostics.Process.Start("C:\Windows\system32\calc.exe")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmEcommerce_Click(sender As Object, e As EventArgs) Handles tsmEcommerce.Click
        ' Shows the online-sales form as a separate window, since no MdiParent is set here.
        frmOnlineSales.Show()
        frmOnlineSales.Focus()
    End Sub

    Private Sub frmMDIParent_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' Shows the integration form as a separate window with no MdiParent, the same as the
        ' online-sales form.
        frmOnlineIntegration2.Show()
        frmOnlineIntegration2.Focus()
    End Sub
End Class
