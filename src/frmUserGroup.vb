''' <summary>
''' User groups (tblUserGroupMaster) and what each may do in every window: one row per window in
''' dgvRights, one tick per activity, saved to tblUserGroupRights as CheckUserPermission reads it.
''' A window with no tick gets no row, which refuses it.
''' </summary>
Public Class frmUserGroup
    ''' <summary>
    ''' True when Loadwindow opened an existing group. Saving then updates that group and closes the
    ''' window instead of inserting a new group and clearing the form.
    ''' </summary>
    Private MblnEditMode As Boolean
    ''' <summary>The tblUserGroupRights columns, which are also the names of the tick columns of dgvRights.</summary>
    Private ReadOnly RightColumns() As String = {"BlnDisplay", "BlnNew", "BlnUpdate", "BlnDelete", "BlnCancel", "BlnPrint", "BlnDateChange"}

    ''' <summary>Keys compare as CheckUserPermission compares them: without case and spaces.</summary>
    Private Function KeyOf(ByVal WindowKey As String) As String
        ' The & "" turns a Nothing cell value into an empty string before trimming. For example, "
        ' end of year " and "End Of Year" both become "ENDOFYEAR".
        Return UCase(Replace(Trim(WindowKey & ""), " ", ""))
    End Function

    ''' <summary>
    ''' Scans the grid top to bottom and returns the first row whose key matches, or Nothing.
    ''' AddWindow uses it to refuse duplicates, and Loadwindow uses it to find the row for a saved
    ''' key.
    ''' </summary>
    Private Function FindRow(ByVal WindowKey As String) As DataGridViewRow
        For Each r As DataGridViewRow In dgvRights.Rows
            If KeyOf(r.Cells("WindowKey").Value) = KeyOf(WindowKey) Then Return r
        Next
        Return Nothing
    End Function

    Private Sub AddWindow(ByVal WindowKey As String, ByVal Caption As String)
        ' Blank keys and keys already listed are skipped. A window that appears in two menus keeps
        ' one row, with the caption from its first appearance.
        If Trim(WindowKey & "") = "" OrElse FindRow(WindowKey) IsNot Nothing Then Exit Sub
        ' The values follow the grid's column order: key, caption, then one False for each entry
        ' of RightColumns. The grid columns and the count of Falses must stay in step with
        ' RightColumns.
        dgvRights.Rows.Add(WindowKey, Caption, False, False, False, False, False, False, False)
    End Sub

    ''' <summary>
    ''' Lists the windows: the Settings entries and the menus the explorer builds (their text is
    ''' the key LoadForm checks), then every voucher type as "&lt;VchTypeID&gt;Key". The master
    ''' windows of tblVchType (500-999) are already in the Masters menu.
    ''' </summary>
    Private Sub FillWindows()
        ' Clearing first means a second call, after a new group is saved, starts with every tick
        ' cleared.
        dgvRights.Rows.Clear()
        For Each strKey As String In {"Create Company", "Delete Company", "Application Settings", "End Of Year", "Register Application"}
            AddWindow(strKey, strKey)
        Next
        For Each menu() As String In {gStrMastersMenu, gStrAnalysisMenu, gStrAccountsMenu, gStrReportMenu, gStrUserAdminMenu, gStrToolsMenu}
            If menu Is Nothing Then Continue For
            For Each strKey As String In menu
                ' Logout and Exit are menu commands, not windows, so they get no row.
                If UCase(strKey & "") <> "LOGOUT" And UCase(strKey & "") <> "EXIT" Then AddWindow(strKey, strKey)
            Next
        Next
        Using rs As New sqlControl
            ' Only voucher types outside 500-999 are read, because the master windows in that
            ' range already come in through the Masters menu.
            rs.Open("Select VchTypeID, VchType From tblVchType Where VchTypeID < 500 Or VchTypeID > 999 Order By SortOrder, VchType")
            Do While Not rs.eof
                ' The key is the numeric ID followed by "Key", so VchTypeID 12 gives "12Key". The
                ' voucher type name is shown as the caption.
                AddWindow(Val(rs("VchTypeID")) & "Key", rs("VchType") & "")
                rs.MoveNext()
            Loop
        End Using
    End Sub

    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            FillWindows()
            ' A Tag of 0 marks a new group. Save reads the Tag only in edit mode.
            txtGroupName.Tag = 0
            txtGroupName.Text = ""
            If MblnEditMode = True Then
                Using rs As New sqlControl
                    rs.AddParam("@ID", RefId)
                    rs.Open("Select ID, GroupName From tblUserGroupMaster Where ID=@ID")
                    If Not rs.eof Then
                        txtGroupName.Tag = rs("ID")
                        txtGroupName.Text = rs("GroupName") & ""
                    End If
                    rs.AddParam("@GroupID", RefId)
                    rs.Open("Select * From tblUserGroupRights Where GroupID=@GroupID")
                    Do While Not rs.eof
                        ' A saved key no longer listed (a menu hidden by a feature) keeps its row.
                        AddWindow(rs("WindowKey") & "", rs("WindowKey") & "")
                        ' After AddWindow the row exists, whether it was listed already or just
                        ' added. r is Nothing only when the saved key is blank.
                        Dim r As DataGridViewRow = FindRow(rs("WindowKey") & "")
                        If r IsNot Nothing Then
                            For Each strCol As String In RightColumns
                                ' A stored 1 ticks the box. Any other value, including an empty
                                ' field (Val gives 0), leaves it clear.
                                r.Cells(strCol).Value = (Val(rs(strCol) & "") = 1)
                            Next
                        End If
                        rs.MoveNext()
                    Loop
                End Using
            End If
            If txtGroupName.Enabled And txtGroupName.Visible Then txtGroupName.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The check is made against the "User Group" window, as an update in edit mode or a new
        ' entry otherwise. A refusal exits before anything is read or written.
        If CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "User Group") = False Then Exit Sub
        Try
            If Trim(txtGroupName.Text) = "" Then
                MessageBox.Show("Please Enter Group Name.")
                txtGroupName.Focus()
                Exit Sub
            End If
            ' Commits a checkbox that is still being edited, so its tick is counted in the loops
            ' below.
            dgvRights.EndEdit()
            ' A new group uses ID 0, so the ID<>@ID test below compares the name against every
            ' existing group. In edit mode it skips the group's own row.
            Dim lngID As Long = IIf(MblnEditMode, Val(txtGroupName.Tag & ""), 0)
            Using rs As New sqlControl
                rs.AddParam("@GroupName", Trim(txtGroupName.Text))
                rs.AddParam("@ID", lngID)
                rs.Open("Select ID From tblUserGroupMaster Where GroupName=@GroupName And ID<>@ID")
                If Not rs.eof Then
                    MessageBox.Show("Group Name Exists.")
                    txtGroupName.Focus()
                    Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                ' The new ID is taken only after the name check passes.
                If MblnEditMode = False Then lngID = GetMaxID("tblUserGroupMaster", "ID", "")
                ' The master write, the delete of old rights and the inserts of new rights all run
                ' inside this transaction. It is committed only after every row is written, and
                ' any throw before that skips the commit.
                rs.BeginTrans = True
                rs.AddParam("@ID", lngID)
                rs.AddParam("@GroupName", Trim(txtGroupName.Text))
                rs.AddParam("@UserID", DCSApp.strUserID)
                rs.AddParam("@SystemName", DCSApp.StrComputerName)
                rs.AddParam("@Now", Now)
                If MblnEditMode = False Then
                    rs.Execute("Insert Into tblUserGroupMaster (ID, GroupName, UserID, SystemName, LastUpdateDate, LastUpdateTime) Values (@ID, @GroupName, @UserID, @SystemName, @Now, @Now)")
                Else
                    rs.Execute("Update tblUserGroupMaster Set GroupName=@GroupName, UserID=@UserID, SystemName=@SystemName, LastUpdateDate=@Now, LastUpdateTime=@Now Where ID=@ID")
                End If
                ' A write that affects no row is treated as a failure. This stops rights being
                ' stored without a matching master row.
                If rs.RecordCount = 0 Then Throw New Exception("Unable to update to  Database tables" & rs.Exception)
                rs.AddParam("@GroupID", lngID)
                ' All of the group's rights are removed and then only the ticked rows are
                ' reinserted. Clearing every tick on a row therefore deletes that window's row,
                ' which refuses the window.
                rs.Execute("Delete From tblUserGroupRights Where GroupID=@GroupID")
                For Each r As DataGridViewRow In dgvRights.Rows
                    Dim blnAny As Boolean = False
                    For Each strCol As String In RightColumns
                        blnAny = blnAny Or CBool(r.Cells(strCol).Value)
                    Next
                    ' A row with only BlnPrint ticked is still saved, with 0 in every other
                    ' column.
                    If Not blnAny Then Continue For
                    ' The parameters are added again for each row before its insert.
                    rs.AddParam("@GroupID", lngID)
                    rs.AddParam("@WindowKey", r.Cells("WindowKey").Value & "")
                    For Each strCol As String In RightColumns
                        rs.AddParam("@" & strCol, IIf(CBool(r.Cells(strCol).Value), 1, 0))
                    Next
                    ' Join builds the column list and the parameter list in the same order, for
                    ' example "GroupID, WindowKey, BlnDisplay, BlnNew, …" against "@GroupID,
                    ' @WindowKey, @BlnDisplay, @BlnNew, …".
                    rs.Execute("Insert Into tblUserGroupRights (GroupID, WindowKey, " & Join(RightColumns, ", ") & ") Values (@GroupID, @WindowKey, @" & Join(RightColumns, ", @") & ")")
                    ' An error on any row throws, so the commit is never reached.
                    If rs.Exception <> "" Then Throw New Exception(rs.Exception)
                Next
                rs.CommitTrans = True
            End Using
            ' The log entry is written only after the commit.
            writeuserlog(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), Trim(txtGroupName.Text), "User Group " & Trim(txtGroupName.Text), 513, 513, Trim(txtGroupName.Text), lngID, "USER GROUP")
            Me.Cursor = Cursors.Default
            If MblnEditMode = False Then
                ' After a new group is saved, the form is reloaded empty, ready for the next
                ' group.
                Loadwindow(False, 0)
            Else
                Me.Close()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>A click on a column header ticks that activity for every window, or clears it when all are ticked.</summary>
    Private Sub dgvRights_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvRights.ColumnHeaderMouseClick
        Dim strCol As String = dgvRights.Columns(e.ColumnIndex).Name
        ' Clicks on the key and caption headers are ignored.
        If Array.IndexOf(RightColumns, strCol) < 0 Then Exit Sub
        dgvRights.EndEdit()
        ' If 3 of 5 rows are ticked, blnAll ends False and every row gets ticked. A second click
        ' finds all ticked and clears them. With no rows, nothing changes.
        Dim blnAll As Boolean = True
        For Each r As DataGridViewRow In dgvRights.Rows
            blnAll = blnAll And CBool(r.Cells(strCol).Value)
        Next
        For Each r As DataGridViewRow In dgvRights.Rows
            r.Cells(strCol).Value = Not blnAll
        Next
    End Sub

    Private Sub frmUserGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            Dim l As New mylanguage
            ' A failure to apply the language only shows a message. The colours set above stay
            ' applied.
            Try
                l.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmUserGroup_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' F5 goes through the same save path, including the permission check.
        If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' A blank group name closes without asking. Otherwise the user must confirm first.
        If Trim(txtGroupName.Text) = "" OrElse MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Me.Close()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' The search lists the ID and GroupName of every group, sorted by name.
        ShowSearch(Me, "select ID,GroupName from tblUserGroupMaster order by GroupName", "User Group", 0, "", "", Date.MinValue, Date.MinValue)
    End Sub
End Class
