''' <summary>
''' Adds and edits account groups that sit in a ledger tree, where each group's parent is picked by
''' selecting a tree node. Loadwindow must run first: it sets the edit-mode flag, fills the tree
''' and, in edit mode, loads the record and preselects a node. btnSave_Click reads that flag, the
''' text fields and the selected node, then writes an Insert or an Update. The new group's parent
''' ID, HID chain and nature all come from the node. Tree clicks set NoNodeSelected and each save
''' clears it, and ControlPassed decides whether a new-entry save closes the form or resets it.
''' </summary>
Public Class frmAccountsGroup
    ''' <summary>
    ''' Set only by Loadwindow. It picks Update or Insert, the permission activity that is checked,
    ''' and whether a tree click is required before saving.
    ''' </summary>
    Dim MblnEditMode As Boolean
    Dim cn As sqlControl = New sqlControl()
    Dim rs As sqlControl = New sqlControl()
    ''' <summary>
    ''' True means the tree has been clicked since the last save, whatever the name suggests. New
    ''' entries cannot be saved while it is False.
    ''' </summary>
    Dim NoNodeSelected As Boolean
    ''' <summary>
    ''' When it is set, a successful new-entry save focuses this control and closes the form instead
    ''' of clearing it for another entry.
    ''' </summary>
    Public ControlPassed As DCSCustomControls.ComboBoxDCS

    ''' <summary>
    ''' The confirmation appears only when the group name holds text. An empty name closes the form
    ''' at once.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            If Me.txtAccountGroup.Text = "" Then
                Me.Close()
            Else
                Select Case MessageBox.Show("You are in the middle of an entry.Are you sure to close?", My.Settings.MainProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        Me.Close()
                    Case Windows.Forms.DialogResult.No
                        Me.txtAccountGroup.Focus()
                        Exit Sub
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' blnEditMode is ByRef but is only read. In edit mode the tree is filled before a node is
    ''' chosen, because GetNode searches the nodes already loaded. If RefId matches no row, the
    ''' fields keep their earlier values.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional RefId As Integer = 0)

        MblnEditMode = blnEditMode
        Try
            If MblnEditMode = True Then
                rs.Open("select *  from tblaccountGroup where accountGroupId =" & RefId)
                Dim FillFiles As New Treeviewdatafil
                Call FillFiles.FillTree(Me.trvAccountGroup, "Select * from VWLEDGERTREE Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")
                If Not rs.eof Then
                    Me.txtAccountGroup.Tag = rs.fields("AccountGroupID")
                    Me.txtAccountGroup.Text = rs.fields("AccountGroup")
                    Me.txtSortOrder.Text = rs.fields("SortOrder")
                    Dim ID As String
                    Dim pID As String
                    ID = rs.fields("aCCOUNTGROUPID").ToString
                    pID = rs.fields("ParentID").ToString
                    If Trim(ID) <> "" Then
                        ' A top-level group selects its own node, and any other group selects its
                        ' parent's node. An unchanged selection therefore saves the same parent.
                        ' For example, group 12 under group 5 selects KEY5 and saves with parent
                        ' 5. A top-level group's own node triggers the own-node branch in the save
                        ' handler.
                        If rs.fields("ParentID").ToString = 0 Then

                            Me.trvAccountGroup.SelectedNode = GetNode(ID, Me.trvAccountGroup.Nodes)
                        Else
                            Me.trvAccountGroup.SelectedNode = GetNode(pID, Me.trvAccountGroup.Nodes)
                        End If
                        Me.trvAccountGroup.Select()
                    End If
                    ' Any nonzero stored value turns the toggle on, and saving writes 1 for on and
                    ' 0 for off, so a 1/0 value comes back unchanged.
                    Me.tgsDeactive.Checked = IIf(Val(rs.fields("ACTIVESTATUS").ToString) = 0, False, True)
                    Me.tgsmaintain.Checked = IIf(Val(rs.fields("MaintainBudget").ToString) = 0, False, True)
                End If
            Else
                Call ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Refilling the tree drops any selection. A Tag of 0 marks a form with no loaded record, and
    ''' tgsDeactive defaults to on, so a new group is stored with ACTIVESTATUS 1 unless the user
    ''' turns it off.
    ''' </summary>
    Private Sub ClearControl()
        Try
            Dim FillFiles As New Treeviewdatafil
            Call FillFiles.FillTree(Me.trvAccountGroup, "Select * from VWLEDGERTREE Order by CH1,CH2, CH3,CH4, CH5,CH6,CH7")

            Me.txtAccountGroup.Tag = 0
            Me.txtAccountGroup.Text = ""
            Me.txtSortOrder.Text = ""
            Me.tgsDeactive.Checked = True
            Me.tgsmaintain.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' F5 calls the save handler directly, so it runs the same permission and validation checks as
    ''' the button.
    ''' </summary>
    Private Sub frmAccountsGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.F5 Then
                Call btnSave_Click(Me, e)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Language and icon errors are shown in a message. The colour styling runs outside the Try, so
    ''' its errors are not caught here.
    ''' </summary>
    Private Sub frmAccountsGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim myLan As New mylanguage
        Dim objWindowStyles As WindowStyles
        Try
            myLan.SetLanguageinForm(Me)
            Me.Icon = frmMDIParent.Icon
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        objWindowStyles = New WindowStyles
        objWindowStyles.changewindowColor(Me)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The permission check runs before the Try, and the activity it checks depends on the
        ' mode.
        If CheckUserPermission(IIf(MblnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), "AccountGroup", False, "") = False Then Exit Sub
        Try
            Dim strSQL As String
            Dim intParentID As Integer
            Dim accGroup As String
            Dim Hid As String
            If Trim(Me.txtAccountGroup.Text.ToString) = "" Then
                MessageBox.Show("Please Enter Account Group Name.")
                Me.txtAccountGroup.Focus()
                Exit Sub
            End If
            ' Only a new entry needs a tree click, because edit mode already has a node
            ' preselected by Loadwindow.
            If MblnEditMode = False Then
                If NoNodeSelected = False Then
                    MessageBox.Show("Please Select Account Group")
                    Me.trvAccountGroup.Focus()
                    Exit Sub
                End If
            End If
            ' Clearing the flag here means the next new entry needs a fresh tree click.
            NoNodeSelected = False
            Me.Cursor = Cursors.WaitCursor
            ' Node names have the form KEY plus an ID, and stripping the prefix leaves a string
            ' that is converted to Integer, so KEY17 gives 17. A name that does not convert, or a
            ' missing selection, raises an exception that the Catch below reports.
            intParentID = Replace(Me.trvAccountGroup.SelectedNode.Name, "KEY", "")
            ' The nature saved for the group is the display text of the selected node.
            accGroup = Me.trvAccountGroup.SelectedNode.Text
            ' The stored HID of the chosen parent is prefixed with a comma and the parent's ID to
            ' form the new group's ancestor chain. For example, parent 17 with HID ",5" gives
            ' ",17,5".
            Hid = GetTableValue("tblaccountGroup", "HID", " where Accountgroupid = " & intParentID)
            Hid = "," & intParentID & Hid
            ' A group cannot be its own parent; when its own node is selected, its stored
            ' parent, HID and nature are kept.
            If MblnEditMode = True And intParentID = Val(Me.txtAccountGroup.Tag.ToString) Then
                accGroup = GetTableValue("tblaccountGroup", "Nature", " where Accountgroupid = " & intParentID)
                Hid = GetTableValue("tblaccountGroup", "HID", " where Accountgroupid = " & intParentID)
                intParentID = Val(GetTableValue("tblaccountGroup", "ParentID", " where Accountgroupid = " & intParentID))
            End If
            If MblnEditMode = False Then
                ' The new key comes from GetMaxID over the AccountGroupID column of the same
                ' table.
                Dim intMaxid As Integer = GetMaxID("tblaccountGroup", "AccountGroupID", "")
                ' Single quotes in text values are doubled, the toggles become 1 or 0, and the
                ' current moment is written as a dd/MMM/yyyy date string and an HH:mm:ss time
                ' string.
                strSQL = "Insert Into tblaccountGroup (AccountGroupID,AccountGroup,MaintainBudget,SortOrder,ParentID,ACTIVESTATUS,HID,Nature,UserID,SystemName,LastUpdateDate,LastUpdateTime) " & _
                       " values (" & intMaxid & ",'" & Replace(Me.txtAccountGroup.Text.ToString, "'", "''") & "'," & IIf(Me.tgsmaintain.Checked = True, 1, 0) & "," & Val(Me.txtSortOrder.Text.ToString) & "," & intParentID & "," & IIf(Me.tgsDeactive.Checked = True, 1, 0) & ",'" & Replace(Hid, "'", "''") & "', '" & Replace(accGroup, "'", "''") & "'," & DCSApp.strUserID & " , '" & Replace(DCSApp.StrComputerName, "'", "''") & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
            Else
                ' The row is found by the ID held in the name box's Tag, which Loadwindow filled.
                strSQL = "Update tblaccountGroup set nature = '" & Replace(accGroup, "'", "''") & "' , HID ='" & Replace(Hid, "'", "''") & "' ,parentid = " & Val(intParentID) & ", AccountGroup = '" & Replace(Me.txtAccountGroup.Text.ToString, "'", "''") & "',SortOrder = " & Val(Me.txtSortOrder.Text.ToString) & ",MaintainBudget= " & IIf(Me.tgsmaintain.Checked = True, 1, 0) & ",ACTIVESTATUS=" & IIf(Me.tgsDeactive.Checked = True, 1, 0) & ", UserID  = " & DCSApp.strUserID & ",SystemName ='" & Replace(DCSApp.StrComputerName, "'", "''") & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'  where accountGroupId =" & Val(Me.txtAccountGroup.Tag.ToString)
            End If
            cn.Execute(strSQL)
            ' A RecordCount of zero after Execute counts as failure. The message shows the stored
            ' exception, and the thrown exception reaches the Catch, which reports it again and
            ' restores the cursor.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Throw New System.Exception("Unable to update to  Database tables")
            End If

            ' After a new entry the form either hands focus back to the calling control and
            ' closes, or calls Loadwindow(False) to clear and refill for the next entry. After an
            ' edit it always closes.
            If MblnEditMode = False Then
                If ControlPassed IsNot Nothing Then
                    If ControlPassed.Enabled = True And ControlPassed.Visible = True Then ControlPassed.Focus()
                    Me.Close()
                Else
                    Call Loadwindow(False)

                    If Me.txtAccountGroup.Enabled = True And Me.txtAccountGroup.Visible = True Then Me.txtAccountGroup.Focus()
                End If
            Else

                Me.Close()
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the master settings form as an MDI child, passing fixed arguments to SetVchSettings
    ''' and Loadwindow.
    ''' </summary>
    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        Try
            frmMasterSettings.MdiParent = frmMDIParent
            frmMasterSettings.SetVchSettings("EMPLOYEE")
            frmMasterSettings.Show()
            frmMasterSettings.Loadwindow(True, 509)
            frmMasterSettings.Focus()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Only Click sets the flag, and AfterSelect does nothing, so moving through the tree with the
    ''' keyboard alone does not satisfy the new-entry check.
    ''' </summary>
    Private Sub trvAccountGroup_Click(sender As Object, e As EventArgs) Handles trvAccountGroup.Click
        NoNodeSelected = True
    End Sub

    Private Sub trvAccountGroup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvAccountGroup.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsDeactive_KeyDown(sender As Object, e As KeyEventArgs) Handles tgsDeactive.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsmaintain_KeyDown(sender As Object, e As KeyEventArgs) Handles tgsmaintain.KeyDown
        KeyDownCode(e)
    End Sub

    ''' <summary>
    ''' The search lists every group's ID, name and nature, ordered by name, with no filter text.
    ''' </summary>
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Try
            ShowSearch(Me, "select AccountGroupID,AccountGroup,Nature from tblaccountgroup order by AccountGroup", "AccountGroup", 0, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' The Down arrow opens the same search, passing the typed name as the filter text when the box
    ''' is not empty.
    ''' </summary>
    Private Sub txtAccountGroup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAccountGroup.KeyDown
        Try
            If e.KeyCode = Keys.Down Then
                If txtAccountGroup.Text <> "" Then
                    ShowSearch(Me, "select AccountGroupID,AccountGroup,Nature from tblaccountgroup order by AccountGroup", "AccountGroup", 0, txtAccountGroup.Text, "", Date.MinValue, Date.MinValue)
                Else
                    ShowSearch(Me, "select AccountGroupID,AccountGroup,Nature from tblaccountgroup order by AccountGroup", "AccountGroup", 0, "", "", Date.MinValue, Date.MinValue)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub trvAccountGroup_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvAccountGroup.AfterSelect

    End Sub

    ''' <summary>
    ''' Each tooltip is set when the mouse first hovers over its control, not when the form loads.
    ''' </summary>
    Private Sub cmdSearch_MouseHover(sender As Object, e As EventArgs) Handles cmdSearch.MouseHover
        ToolTip1.SetToolTip(Me.cmdSearch, "Click here to open the search window of existing accountgroup")
    End Sub

    Private Sub btnSettings_MouseHover(sender As Object, e As EventArgs) Handles btnSettings.MouseHover
        ToolTip1.SetToolTip(Me.btnSettings, "Click here to open the master settings")
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(Me.btnClose, "Click here to close the accountgroup window")
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(Me.btnSave, "Click here to save AccountGroup.F5 is the keyboard shortcut")
    End Sub
End Class
