' Maintains area records in tblArea, where each record has a name, remarks and a parent area taken
' from the same table. Loadwindow sets the mode: edit mode fills the fields from the row with the
' given ID, and new mode clears them. Saving builds an INSERT or UPDATE string from the fields,
' runs it through cn and treats zero affected rows as failure. If a caller handed in a combo box
' through ControlPassed, a successful save pushes the result into that combo and closes the form;
' otherwise a new entry resets the form for the next one.
Imports VB = Microsoft.VisualBasic

Public Class frmArea
    ''' <summary>
    ''' Set only by Loadwindow. It picks insert or update and which permission is checked; it stays
    ''' False (new entry) if Loadwindow is never called.
    ''' </summary>
    Private MblnEditMode As Boolean
    Private cn As New sqlControl
    Private rs As New sqlControl
    ''' <summary>
    ''' Set by the calling form before showing this one. When present, a successful save selects the
    ''' saved area in it and closes this form.
    ''' </summary>
    Public ControlPassed As DCSCustomControls.ComboBoxDCS

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Edit mode checks UpdateEntry and new mode checks new_Entry. Without permission the
        ' handler returns before any validation.
        If CheckUserPermission(CType(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), UserActivity), "Area") = False Then Return

        Dim strSQL As String
        Dim lngMax As Integer
        Try


            ' A name that is blank or only spaces is rejected before any SQL is built.
            If VB.Trim(txtArea.Text.ToString) = "" Then
                MessageBox.Show("Please Enter Name.")
                txtArea.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            If MblnEditMode = False Then
                ' The new key is fetched before the insert because it is needed both in the SQL
                ' and in ControlPassed.AddItem below.
                lngMax = CInt(GetMaxID("tblArea", "AreaID"))
                ' Single quotes in the text fields are doubled so they cannot end the SQL literal
                ' early. The parent ID comes from the selected combo item's ItemData. Date and
                ' time are stored as separate strings, e.g. "05/Mar/2024" and "14:07:09".
                strSQL = "Insert Into tblArea (AreaID,Area,Remarks,ParentID,UserID,SystemName,LastUpdateDate,LastUpdateTime) values (" & lngMax & ",'" & Replace(txtArea.Text.ToString, "'", "''") & "','" & Replace(txtRemarks.Text.ToString, "'", "''") & "'," & Val(cmbParentArea.ItemData(cmbParentArea.SelectedIndex).ToString) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
            Else
                ' The row is found by the AreaID that Loadwindow stored in txtArea.Tag.
                strSQL = "Update tblArea set Area = '" & Replace(txtArea.Text.ToString, "'", "''") & "',Remarks = '" & Replace(txtRemarks.Text.ToString, "'", "''") & "',ParentID =" & Val(cmbParentArea.ItemData(cmbParentArea.SelectedIndex).ToString) & ", UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'  where AreaID =" & Val(txtArea.Tag.ToString)
            End If

            cn.Execute(strSQL)
            ' A zero RecordCount is treated as a failed write. The throw sends control to the
            ' Catch, which restores the cursor and shows the message a second time.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Throw New Exception("Unable to update to  Database tables")
            End If

            If MblnEditMode = False Then
                If ControlPassed IsNot Nothing Then
                    ' The new name is added with its freshly computed ID and then selected, so the
                    ' calling form shows the area it just created.
                    ControlPassed.AddItem(txtArea.Text, lngMax)
                    ControlPassed.SelectItem(CInt(Val(lngMax)))
                    If ControlPassed.Enabled = True And ControlPassed.Visible = True Then ControlPassed.Focus()
                    Me.Close()
                Else
                    ' With no caller combo, the form goes back to new mode with cleared fields,
                    ' ready for the next area.
                    Loadwindow(False)
                    If txtArea.Enabled = True And txtArea.Visible = True Then txtArea.Focus()
                End If
            Else
                If ControlPassed IsNot Nothing Then
                    ' The whole list is reloaded because the edited name may have changed; the
                    ' edited ID is then reselected.
                    loadcontrol(ControlPassed, "select areaid,area from tblarea order by areaid")
                    ControlPassed.SelectItem(CInt(Val(txtArea.Tag)))
                    If ControlPassed.Enabled = True And ControlPassed.Visible = True Then ControlPassed.Focus()
                    Me.Close()
                End If
                ' In edit mode the form closes whether or not ControlPassed was set.
                Me.Close()
            End If


            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    Private Sub ClearControl()
        Try

            ' A tag of 0 marks that no stored record is loaded.
            txtArea.Tag = 0
            txtArea.Text = ""
            txtRemarks.Text = ""
            txtArea.Focus()


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' blnEditMode is only read here. RefId is used only in edit mode; if no row matches, the
    ''' fields keep their earlier values while the mode is still edit.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If MblnEditMode = True Then

                rs.Open("select * from TBLArea where AreaID =" & RefId)
                If Not rs.eof() Then
                    txtArea.Tag = rs.fields("AreaID")
                    txtArea.Text = rs.fields("Area")
                    ' The parent is selected by ID, so it is found only if that ID is in
                    ' cmbParentArea's loaded list.
                    cmbParentArea.SelectItem(CInt(Val(rs.fields("ParentID"))))
                    txtRemarks.Text = rs.fields("Remarks")
                End If

            Else
                ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub
    Private Sub frmArea_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                ' F5 runs the same save path as the button, including the permission check.
                btnSave_Click(Me, e)
            Case Else
        End Select
    End Sub

    Private Sub frmArea_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            ' The parent list comes from the same table, ordered by name, so any existing area can
            ' be chosen as a parent.
            loadcontrol(cmbParentArea, "Select AreaID, Area From tblArea Order BY Area")

            Dim ws As New WindowStyles
            ws.changewindowColor(Me)

            Dim l As New mylanguage
            ' Language errors are caught here so they appear as a plain MsgBox rather than through
            ' the outer handler.
            Try
                l.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Try
            ' Only an empty name closes without asking; any text at all triggers the confirmation.
            If txtArea.Text = "" Then
                Me.Close()
            Else

                Select Case MessageBox.Show("You are in the middle of an entry.Are you sure to close?", My.Settings.MainProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        Me.Close()
                    Case Windows.Forms.DialogResult.No
                        txtArea.Focus()
                End Select

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Try

            ShowSearch(Me, "select AreaID,Area,Remarks from tblArea order by Area", "Area")

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtArea_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtArea.KeyDown
        Try

            If e.KeyCode = Keys.Down Then
                If txtArea.Text <> "" Then
                    ' Down arrow opens the area search with the typed text passed along; the Else
                    ' branch passes an empty string, which is the same value.
                    ShowSearch(Me, "select AreaID,Area,Remarks from tblArea order by Area", "Area", 0, txtArea.Text)
                Else
                    ShowSearch(Me, "select AreaID,Area,Remarks from tblArea order by Area", "Area", 0, "")
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As System.EventArgs) Handles btnSearch.MouseHover
        ' The tooltip text is set on each hover.
        ToolTip1.SetToolTip(btnSearch, "Click here to open the search window of existing Area")
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As System.EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close the this window")
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As System.EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(btnSave, "Click here to save Area.F5 is the keyboard shortcut")
    End Sub
End Class
