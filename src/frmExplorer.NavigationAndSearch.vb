' Drives the explorer form's navigation through a grid of menu entries, a breadcrumb tool strip
' and an easy-key search box. Grid clicks, Enter, Backspace/Escape and breadcrumb clicks all go
' through FillExplorerMenu. AddAddressBar rebuilds the breadcrumb from a "->"-separated path, and
' the handlers then read its items back by position to decide what to open. Records are opened
' through LoadForm, and when it returns False the handlers fall back to the edit window or the
' quick search form. The form-level VchID is passed to LoadForm outside the Masters section and
' cleared after a new entry is opened.
Imports System.Data.SqlClient
Imports Google.Apis.Drive.v3.Data
Imports DCSCustomControls


Partial Public Class frmExplorer
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Embeds a form inside a panel as a child control. The border is removed and TopLevel cleared
    ''' before the form is added to Panel.Controls. Its size is copied from the panel after adding,
    ''' so the form matches the panel's size at this moment only. Any failure is shown as a message
    ''' rather than thrown.
    ''' </summary>
    Private Sub LoadFormtoPanel(ByVal frm As Form, ByVal Panel As Panel)
        Try
            With frm
                .FormBorderStyle = FormBorderStyle.None
                .TopLevel = False
                .Left = 0
                .Top = 0
                Panel.Controls.Add(frm)
                .Width = Panel.Width
                .Height = Panel.Height
                .Show()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected grid entry as a new record. Cells(1) of the selected row is passed to
    ''' FillExplorerMenu. Only when that call returns False is the form named in lblName.Tag loaded
    ''' in new mode with the current VchID, which is then set to 0 so the next open does not reuse
    ''' it.
    ''' </summary>
    Private Sub butNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        Dim strResult As String
        Me.Cursor = Cursors.AppStarting
        ' From here on, a runtime error does not stop the handler; execution continues with the
        ' following statement instead of reaching a Catch.
        On Error Resume Next
        Dim boolReturn As Boolean = False
        ' With no selected row there is nothing to open, so the cursor is restored before leaving.
        If DGVExplorer.SelectedRows.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If FillExplorerMenu(True, True, DGVExplorer.Rows(DGVExplorer.SelectedRows(0).Index).Cells(1).Value.ToString, 0, boolReturn, 0) = False Then
            If lblName.Tag.ToString() Is Nothing Then Exit Sub
            LoadForm(lblName.Tag.ToString(), False, 0, False, VchID, 0, False, False, Nothing, False, Nothing, "")
            VchID = 0
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads the DashBoard form with every other LoadForm argument at its default, whatever the
    ''' grid selection is.
    ''' </summary>
    Private Sub ButEditView_Click(sender As System.Object, e As System.EventArgs) Handles BtnEditView.Click
        LoadForm("DashBoard", False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub
    ''' <summary>
    ''' Opens the selected grid row for editing once the Edit Window permission check passes.
    ''' Cells(0) holds the record id and is parsed with Val, so a non-numeric value becomes 0. If
    ''' LoadForm is never reached (breadcrumb holds only the root) or returns False, boolLoadForm
    ''' stays False and the generic edit window is shown instead.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As System.EventArgs) Handles btnEdit.Click
        If CheckUserPermission(UserActivity.DisplayWindow, "Edit Window", False, "") = False Then Exit Sub
        Dim CurId As Long
        Dim boolLoadForm As Boolean
        Dim strtempSQL As String

        Try
            Me.Cursor = Cursors.AppStarting
            ' An empty grid exits here, before SelectedRows(0) is read.
            If Val(DGVExplorer.Rows.Count.ToString) < 1 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If DGVExplorer.SelectedRows(0).Cells(1).Value.ToString() Is Nothing Then
                Exit Sub
            End If

            CurId = Val(DGVExplorer.SelectedRows(0).Cells(0).Value.ToString)
            ' Index 0 of the breadcrumb is always the "ZensaNo" root, so Items(1) is the
            ' first section. Masters are opened without a voucher type, and every other section
            ' passes VchID.
            If tspMain.Items.Count > 1 Then
                If tspMain.Items(1).Text = "Masters" Then
                    boolLoadForm = LoadForm(lblName.Tag.ToString, True, CurId, False, 0, 0, False, False, Nothing, False, Nothing, "")
                Else
                    boolLoadForm = LoadForm(lblName.Tag.ToString, True, CurId, False, VchID, 0, False, False, Nothing, False, Nothing, "")
                End If
            End If
            If boolLoadForm = False Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ' The edit window becomes an MDI child placed at the parent's top-left corner
                    ' and given this form's width and height.
                    frmEditWindow.MdiParent = frmMDIParent
                    frmEditWindow.Top = 0
                    frmEditWindow.Left = 0
                    frmEditWindow.Width = Val(Me.Width.ToString)
                    frmEditWindow.Height = Val(Me.Height.ToString)
                    frmEditWindow.Show()
                    frmEditWindow.Focus()

                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation)
                    Me.Cursor = Cursors.Default
                End Try

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, vbInformation)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Keyboard handling for the grid. Enter either opens a record or drills into a menu entry.
    ''' Backspace and Escape go back up by calling FillExplorerMenu with its first two arguments
    ''' False. Up and Down move the selection by hand.
    ''' </summary>
    Private Sub DGVExplorer_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DGVExplorer.KeyDown
        Dim strFrmName As String
        Dim CurID As Long
        Dim boolReturn As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            If e.KeyCode = Keys.Enter Then
                If Val(DGVExplorer.Rows.Count.ToString) < 1 Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If DGVExplorer.SelectedRows(0).Cells(1).Value.ToString() Is Nothing Then
                    Exit Sub
                End If
                strFrmName = DGVExplorer.SelectedRows(0).Cells(1).Value.ToString()
                CurID = Val(DGVExplorer.SelectedRows(0).Cells(0).Value.ToString)
                ' With more than seven breadcrumb items, the form name comes from Items(3) instead
                ' of the row's Cells(1). By AddAddressBar's layout (root, then name and ▸ pairs),
                ' Items(3) is the second path segment; for example "Masters->Customers->X" gives
                ' root, Masters, ▸, Customers, ▸, X, ▸.
                If tspMain.Items.Count > 7 Then
                    strFrmName = tspMain.Items(3).Text
                    If tspMain.Items(1).Text = "Masters" Then
                        boolReturn = LoadForm(strFrmName, True, CurID, False, 0, 0, False, False, Nothing, False, Nothing, "")
                    Else
                        boolReturn = LoadForm(strFrmName, True, CurID, False, VchID, 0, False, False, Nothing, False, Nothing, "")
                    End If
                Else
                    If tspMain.Items.Count > 0 Then
                        Dim boolTrans As Boolean = False
                        ' A selected cell reading "Transactions" (spaces trimmed) sets the flag
                        ' passed as FillExplorerMenu's fifth argument. The same test appears in
                        ' the Backspace/Escape branch and in the breadcrumb and double-click
                        ' handlers.
                        If Trim(DGVExplorer.SelectedCells(0).Value) = "Transactions" Then
                            boolTrans = True
                        End If
                        FillExplorerMenu(True, True, DGVExplorer.SelectedCells(0).Value, 0, boolTrans, 0)
                    End If
                End If
                ' Suppressing the key stops the grid's own Enter handling, which would otherwise
                ' move the current row down.
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Back Or e.KeyCode = Keys.Escape Then
                Dim boolTrans As Boolean = False
                If Trim(DGVExplorer.SelectedCells(0).Value) = "Transactions" Then
                    boolTrans = True
                End If
                FillExplorerMenu(False, False, DGVExplorer.SelectedCells(0).Value, 0, boolTrans, 0)
            End If
            ' Left and Right are matched but do nothing. Up and Down clear the selection and
            ' select the row next to the current cell. Stepping past either end throws, and the
            ' Catch then selects the first or last row instead.
            Select Case e.KeyCode
                Case Keys.Left
                Case Keys.Right
                Case Keys.Up
                    Try
                        DGVExplorer.ClearSelection()
                        ' On row 0, idx - 1 is -1, so Rows(-1) throws and the Catch selects row 0
                        ' again.
                        Dim idx As Integer = DGVExplorer.CurrentCell.RowIndex
                        DGVExplorer.Rows(idx - 1).Selected = True
                    Catch ex As Exception
                        DGVExplorer.Rows(0).Selected = True
                    End Try
                    DGVExplorer.Focus()
                Case Keys.Down
                    Try
                        DGVExplorer.ClearSelection()
                        Dim idx As Integer = DGVExplorer.CurrentCell.RowIndex
                        DGVExplorer.Rows(idx + 1).Selected = True
                    Catch ex As Exception
                        DGVExplorer.Rows(DGVExplorer.RowCount - 1).Selected = True
                    End Try
                    DGVExplorer.Focus()
            End Select

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Handles breadcrumb clicks. FillExplorerMenu is called first with an empty name. Then the
    ''' grid is refilled from the global menu array that matches the clicked text, and the
    ''' breadcrumb is rebuilt down to that one section. Clicking a ▸ label, or any text not listed,
    ''' leaves only the FillExplorerMenu call's effect.
    ''' </summary>
    Private Sub tspMain_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tspMain.ItemClicked
        Dim Trans As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            If Trim(e.ClickedItem.Text) = "Transactions" Then
                Trans = True
            End If
            FillExplorerMenu(True, True, "", 0, Trans, 0)
            If e.ClickedItem.Text = "ZensaNo" Then
                FillExplorerMenuArrayToGrid(gStrMainMenu, 0, False)
                AddAddressBar("")
            ElseIf e.ClickedItem.Text = "Masters" Then
                FillExplorerMenuArrayToGrid(gStrMastersMenu, 0, False)
                AddAddressBar("Masters->")
            ElseIf e.ClickedItem.Text = "Transactions" Then
                FillExplorerMenuArrayToGrid(gStrTransMenu, 0, False)
                AddAddressBar("Transactions->")
            ElseIf e.ClickedItem.Text = "Analysis" Then
                AddAddressBar("Analysis->")
                FillExplorerMenuArrayToGrid(gStrAnalysisMenu, 0, False)
            ElseIf e.ClickedItem.Text = "Accounts" Then
                AddAddressBar("Accounts->")
                FillExplorerMenuArrayToGrid(gStrAccountsMenu, 0, False)
            ElseIf e.ClickedItem.Text = "Reports" Then
                FillExplorerMenuArrayToGrid(gStrReportMenu, 0, False)
                AddAddressBar("Reports->")
            ElseIf e.ClickedItem.Text = "Tools" Then
                FillExplorerMenuArrayToGrid(gStrToolsMenu, 0, False)
                AddAddressBar("Tools->")
            ElseIf e.ClickedItem.Text = "UserAdmin" Then
                FillExplorerMenuArrayToGrid(gStrUserAdminMenu, 0, False)
                AddAddressBar("UserAdmin->")
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Rebuilds the breadcrumb from scratch. It adds the root button, then for each non-empty
    ''' segment of the path a drop-down button followed by a ▸ label, plus a text box after a
    ''' "DetailedList" segment. For example, "Masters-&gt;" splits into "Masters" and "", and the
    ''' trailing empty segment is skipped, giving three items: root, Masters, ▸. The other handlers
    ''' rely on this layout when they read Items(1), Items(3) or Count - 3.
    ''' </summary>
    Public Sub AddAddressBar(ByRef AddressSplit As String)
        Try
            tspMain.Items.Clear()
            Dim tdd As New ToolStripDropDownButton("ZensaNo", Nothing, Nothing, "ZensaNo")
            tdd.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            tspMain.BackColor = Color.White
            tspMain.Items.Add(tdd)
            Dim intCount As Long = 0
            Dim strArray() As String = Split(AddressSplit, "->")
            Dim Idx As Long
            Dim flag As Long = 0
            Idx = UBound(strArray)
            For intCount = 0 To Idx
                If strArray(intCount).ToString.Length > 0 Then
                    Dim td As New ToolStripDropDownButton(strArray(intCount).ToString(), Nothing, Nothing, strArray(intCount).ToString)

                    td.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                    tspMain.Items.Add(td)

                    Dim tl As New ToolStripLabel
                    tl.Text = "▸"
                    tspMain.Items.Add(tl)

                    If strArray(intCount).ToString() = "DetailedList" Then
                        Dim td1 As New ToolStripTextBox
                        tspMain.Items.Add(td1)
                    End If

                End If


            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Handles a double-click on a cell. With only the root in the breadcrumb, the clicked cell's
    ''' text is drilled into. Otherwise the click is treated as Edit when the item three from the
    ''' end is "DetailedList", which means the path ends with that segment, its ▸ and the text box.
    ''' Any other cell text is drilled into through FillExplorerMenu.
    ''' </summary>
    Private Sub DGVExplorer_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVExplorer.CellDoubleClick
        Dim boolTrans As Boolean
        Dim strStockitemName As String
        Dim boolSI As Boolean
        Try
            Me.Cursor = Cursors.AppStarting
            If tspMain.Items.Count < 2 Then
                If Trim(DGVExplorer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString) = "Transactions" Then
                    boolTrans = True
                End If
                FillExplorerMenu(True, True, DGVExplorer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString, 0, boolTrans, 0)
            Else
                If tspMain.Items(tspMain.Items.Count - 3).Text = "DetailedList" Then
                    strStockitemName = DGVExplorer.CurrentRow.Cells(0).Value
                    btnEdit_Click(sender, e)
                Else
                    If Trim(DGVExplorer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString) = "Transactions" Then
                        boolSI = True
                    End If
                    FillExplorerMenu(True, True, DGVExplorer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString, 0, boolSI, 0)
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Hovering gives the grid focus, so it receives the Enter, Backspace and arrow keys handled in
    ''' DGVExplorer_KeyDown.
    ''' </summary>
    Private Sub DGVExplorer_MouseHover(sender As Object, e As System.EventArgs) Handles DGVExplorer.MouseHover
        DGVExplorer.Focus() ' focus This datagridview as a trick

        ToolTip1.SetToolTip(DGVExplorer, "Double Click To Open")

    End Sub

    Private Sub DGVExplorer_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVExplorer.CellContentClick


    End Sub

    Private Sub shockwave_Enter(sender As System.Object, e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Back button. With only the root item there is nothing above, so a notification is shown.
    ''' When the first section is one of the six listed names, FillExplorerMenu gets that section
    ''' and the breadcrumb is reset to the root. Otherwise the breadcrumb is reset first, and the
    ''' current row's Cells(1) is passed with the fifth argument True.
    ''' </summary>
    Private Sub btnShowtrans_Click(sender As Object, e As System.EventArgs) Handles btnShowtrans.Click
        Dim strText As String
        Me.Cursor = Cursors.AppStarting
        Try
            If tspMain.Items.Count = 1 Then
                NotifyIcon("Explorer Back Button", "You have reached top Level. Nothing to show above this screen", 5000)
            Else
                If tspMain.Items(1).Text = "Masters" Or tspMain.Items(1).Text = "Transactions" Or tspMain.Items(1).Text = "Accounts" Or tspMain.Items(1).Text = "Reports" Or tspMain.Items(1).Text = "Analysis" Or tspMain.Items(1).Text = "Settings" Then
                    FillExplorerMenu(False, True, tspMain.Items(1).Text, 0, False, 0)
                    AddAddressBar("")
                Else
                    AddAddressBar("")
                    FillExplorerMenu(False, True, DGVExplorer.CurrentRow.Cells(1).Value.ToString, 0, True, 0)
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, vbCritical)
        End Try
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Try
            ' KeyData includes modifiers, so Shift+Enter gives "Enter, Shift" and does not match;
            ' only a plain Enter runs the lookup.
            If e.KeyData.ToString = Keys.Enter.ToString Then
                loadfromEasyKey(txtSearch.Text, sender, e)
                ' Suppressing the key ends the text box's own handling of the Enter that was just
                ' used for the search.
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up an easy key in VwMainSearch. A numeric VchtypeID marks a voucher type: LoadForm
    ''' gets that id and ParentID, with its seventh argument True. A non-numeric VchtypeID is itself
    ''' used as the form name. If no row matches, or LoadForm returns False, the quick search form
    ''' is opened and prefilled with the key.
    ''' </summary>
    Public Sub loadfromEasyKey(ByVal Searchkey As String, ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim Con As sqlControl
        Dim strFrmName As String
        Dim VchtypeID As Long
        Dim parentID As Long
        Dim BoolLoadForm As Boolean
        Try
            Con = New sqlControl
            ' Single quotes are doubled so the key stays inside the SQL string literal; for
            ' example, O'Neil becomes O''Neil.
            Con.Open("Select * from VwMainSearch where EasyKey='" & Replace(Searchkey, "'", "''") & "'")
            strFrmName = ""
            If Not Con.eof Then

                If IsNumeric(Con("VchtypeID").ToString) Then
                    VchtypeID = Val(Con("VchtypeID"))
                    parentID = Con("ParentID")
                    strFrmName = Con("ParentID")
                    BoolLoadForm = True
                Else
                    BoolLoadForm = False
                    VchtypeID = 0
                    parentID = Con("ParentID")
                    strFrmName = Con("VchtypeID")

                End If
            End If
            ' When no row matched, BoolLoadForm is still False and strFrmName is empty, so
            ' LoadForm is called with an empty form name before the fallback to the search form.
            If BoolLoadForm = False Then
                If LoadForm(strFrmName, False, 0, False, 0, 0, False, False, Nothing, False, Nothing, "") = False Then
                    btnSearch_Click(sender, e)
                    ' The key is copied into the quick search box only after btnSearch_Click has
                    ' shown and loaded that form.
                    frmQuickSearch.txtSearch.Text = Searchkey
                End If
            Else
                If LoadForm("", False, 0, False, VchtypeID, parentID, True, False, Nothing, False, Nothing, "") = False Then
                    btnSearch_Click(sender, e)
                    frmQuickSearch.txtSearch.Text = Searchkey
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Public Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The form is made an MDI child first (under Mono a form shown on its own refuses to become one), shown and
            ' then hidden so it exists before it is sized. It is made visible again only after loadwindow.
            frmQuickSearch.MdiParent = frmMDIParent
            frmQuickSearch.Show()
            frmQuickSearch.Visible = False
            ' Sizes the form to the grid plus 9 in width and 35 in height, 55 from the top and
            ' right-aligned 20 inside the MDI parent. For example, a parent 1200 wide and a grid
            ' 600 wide give Width 609 and Left 1200 - 609 - 20 = 571.
            frmQuickSearch.WindowState = FormWindowState.Normal
            frmQuickSearch.Top = 55
            frmQuickSearch.Width = DGVExplorer.Width + 9
            frmQuickSearch.Height = DGVExplorer.Height + 35
            frmQuickSearch.Left = frmMDIParent.Width - frmQuickSearch.Width - 20
            frmQuickSearch.loadwindow()
            frmQuickSearch.Visible = True
            frmQuickSearch.Focus()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Errors here only restore the cursor; no message is shown.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub frmExplorer_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reopens a window from the opened-windows list. Its subitems hold, in order, form name, load
    ''' mode, a comment value, detail id and master id. A load mode of "NEW" opens in new mode and
    ''' any other value in edit mode. With nothing selected, SelectedItems(0) throws and the error
    ''' is shown as a message.
    ''' </summary>
    Private Sub lsvOPenedWindows_Click(sender As System.Object, e As System.EventArgs) Handles lsvOPenedWindows.Click
        Dim strFrmName As String
        Dim strLoadMode As String
        Dim strComments As String
        Dim strDtlId As String
        Dim strMastId As String
        Dim boolLoadMode As String
        Try
            strFrmName = lsvOPenedWindows.SelectedItems(0).SubItems(0).Text
            strLoadMode = lsvOPenedWindows.SelectedItems(0).SubItems(1).Text
            strComments = lsvOPenedWindows.SelectedItems(0).SubItems(2).Text
            strDtlId = lsvOPenedWindows.SelectedItems(0).SubItems(3).Text
            strMastId = lsvOPenedWindows.SelectedItems(0).SubItems(4).Text
            boolLoadMode = IIf(strLoadMode = "NEW", False, True)
            ' The comment and detail-id columns go into LoadForm's fifth and sixth slots, the ones
            ' other callers fill with a voucher type id and a parent id.
            LoadForm(strFrmName, boolLoadMode, strMastId, False, strComments, strDtlId, False, False, Nothing, False, Nothing, "")

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub lsvOPenedWindows_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lsvOPenedWindows.MouseDoubleClick
        'used to clear MRU list
        Dim Path As String
        ' Only a right-button double-click acts; a left double-click does nothing here.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim clsFile As New ClsFileOperation
            ' The file name is the company code followed by "MRuLIst.txt" in the Resources folder
            ' under the startup path; for example, a code of "AB" gives
            ' ...\Resources\ABMRuLIst.txt.
            Path = Application.StartupPath & "\Resources\" & DCSApp.CompanyCode & "MRuLIst.txt"
            clsFile.FileOperation(Path, False, "", False)
        End If
    End Sub

    Private Sub lsvOPenedWindows_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lsvOPenedWindows.MouseDown

    End Sub

    Private Sub lsvOPenedWindows_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lsvOPenedWindows.SelectedIndexChanged


    End Sub
End Class
