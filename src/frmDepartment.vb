' Creates or edits one row of tblDepartment. Loadwindow sets the shared edit flag and either fills
' the name and description boxes from the database or clears them. btnSave_Click reads that flag
' to choose an INSERT under a new ID from GetMaxID or an UPDATE keyed by the department ID held in
' txtDepartmentName.Tag, so Loadwindow must run before a save in edit mode. After an insert, a
' combo box passed in through ControlPassed gets the new item and the form closes; without one,
' the form clears itself for the next entry.
Imports System.Data.SqlClient
Public Class frmDepartment
    ''' <summary>
    ''' Set only by Loadwindow; it picks insert or update in btnSave_Click and decides which
    ''' permission is checked.
    ''' </summary>
    Dim MblnEditMode As Boolean
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    ''' <summary>
    ''' Optional combo box set by the caller; when it is not Nothing, a newly inserted department is
    ''' added to it and selected.
    ''' </summary>
    Public ControlPassed As DCSCustomControls.ComboBoxDCS
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Edit mode checks UpdateEntry and new mode checks new_Entry; a False result exits before
        ' any validation or database work.
        If CheckUserPermission(CType(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), UserActivity), "Department", False, "") = False Then Exit Sub
        Dim strSql As String
        Dim newid As Integer
        Try
            ' Trim makes a name of only spaces count as empty.
            If Trim(txtDepartmentName.Text.ToString) = "" Then
                MessageBox.Show("Please Enter Department Name.")
                txtDepartmentName.Focus()
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            If MblnEditMode = False Then
                ' newid is both the inserted row's key and the value of the item later added to
                ' ControlPassed.
                newid = CInt(GetMaxID("tblDepartment", "DepartmentID", ""))
                ' Single quotes in the text are doubled to keep the SQL literal intact, so O'Neil
                ' is stored through 'O''Neil'. Date and time go into separate columns as
                ' dd/MMM/yyyy and HH:mm:ss text.
                strSql = "Insert Into tblDepartment (DepartmentID,Department,Description,UserID,SystemName,LastUpdateDate,LastUpdateTime) " & _
                    " values (" & newid & ",'" & Replace(txtDepartmentName.Text.ToString, "'", "''") & "','" & Replace(Me.txtDescription.Text.ToString, "'", "''") & _
                    "'," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
            Else
                ' Val turns the Tag set by Loadwindow back into the numeric DepartmentID used in
                ' the WHERE clause.
                strSql = "Update tblDepartment set Department = '" & Replace(txtDepartmentName.Text.ToString, "'", "''") & "',Description='" & Replace(Me.txtDescription.Text.ToString, "'", "''") & _
                    "', UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "' where DepartmentID =" & Val(txtDepartmentName.Tag.ToString)
            End If
            cn.Execute(strSql)
            ' Zero affected rows counts as failure: a message box appears, then the thrown
            ' exception reaches the Catch below, which shows a second message and skips the close
            ' or reset steps.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Dim u As New Exception("Unable to update to  Database tables")
                Throw u
            End If
            If MblnEditMode = False Then
                If ControlPassed IsNot Nothing Then
                    ControlPassed.AddItem(txtDepartmentName.Text, newid, "", -1)
                    ControlPassed.SelectItem(CInt(Val(newid)))
                    If ControlPassed.Enabled = True And ControlPassed.Visible = True Then ControlPassed.Focus()
                    Me.Close()
                Else
                    ' Resets the form to new mode and clears the boxes so another department can
                    ' be entered straight away.
                    Loadwindow(False)
                    If txtDepartmentName.Enabled = True And txtDepartmentName.Visible = True Then txtDepartmentName.Focus()
                End If
            Else
                Me.Close()
            End If
            ' The wait cursor is reset here on success and in the Catch on failure; the empty-name
            ' exit above leaves before the cursor is changed.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmDepartment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '-----------------------------------------------------------
        'PURPOSE: Handles Form Level KeyDown Event
        '-----------------------------------------------------------
        If e.KeyCode = Windows.Forms.Keys.F5 Then
            ' F5 runs the same save path, permission check included.
            Call btnSave_Click(Me, e)
        End If
    End Sub

    Private Sub frmDepartment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '-----------------------------------------------------------
        'PURPOSE: Handles Load form
        '-----------------------------------------------------------
        Dim objLanguage As New mylanguage
        Dim objWindowThemes As WindowStyles
        Try
            objLanguage.SetLanguageinForm(Me)
        Catch ex As Exception
            ' A language error is only shown; the theme below is still applied.
            MsgBox(ex.Message)
        End Try
        objWindowThemes = New WindowStyles
        objWindowThemes.changewindowColor(Me)
    End Sub
    Private Sub ClearControl()
        Try
            ' Resetting Tag to 0 keeps a previously loaded ID from surviving into a new entry.
            txtDepartmentName.Tag = 0
            txtDepartmentName.Text = ""
            txtDescription.Text = ""
            txtDepartmentName.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' blnEditMode is ByRef but only read. RefId is used only in edit mode; if no row matches, the
    ''' boxes keep whatever they held before.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If MblnEditMode = True Then
                rs.Open("select * from tblDepartment where DepartmentID =" & RefId)
                If Not rs.eof Then
                    txtDepartmentName.Tag = rs.fields("DepartmentID")
                    txtDepartmentName.Text = rs.fields("Department")
                    txtDescription.Text = rs.fields("Description")
                End If
            Else
                ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Try

            ' Only the name box is checked, so text typed in the description alone closes the form
            ' without a prompt.
            If txtDepartmentName.Text = "" Then
                Me.Close()
            Else
                Dim msg As Integer
                msg = MessageBox.Show("You are in the middle of an entry.Are you sure to close?", My.Settings.MainProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If msg = DialogResult.Yes Then
                    Me.Close()
                ElseIf msg = DialogResult.No Then
                    txtDepartmentName.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        '-----------------------------------------------------------
        'PURPOSE: Handles Searchbutton Click
        '-----------------------------------------------------------
        Dim FieldsToSearch As String
        Try
            FieldsToSearch = "select DepartmentID,Department,Description from tblDepartment order by Department"
            ' The search lists ID, name and description sorted by name, and is shown with this
            ' form as its first argument.
            ShowSearch(Me, FieldsToSearch, "Department", 0, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtDepartmentName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDepartmentName.KeyDown
        Dim strFieldToSearch As String
        Try

            If e.KeyCode = Windows.Forms.Keys.Down Then
                ' Down arrow opens the same search; the two branches differ only in whether the
                ' current name text is passed as the fifth argument.
                If txtDepartmentName.Text <> "" Then
                    strFieldToSearch = "select DepartmentID,Department,Description from tblDepartment order by Department"
                    ShowSearch(Me, strFieldToSearch, "Department", 0, txtDepartmentName.Text, "", Date.MinValue, Date.MinValue)
                Else
                    strFieldToSearch = "select DepartmentID,Department,Description from tblDepartment order by Department"
                    ShowSearch(Me, strFieldToSearch, "Department", 0, "", "", Date.MinValue, Date.MinValue)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub btnSearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.MouseHover
        ToolTip1.Show("To open search window of existing Department", btnSearch)
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        ToolTip1.Show("Click here to save the Department.F5 is the keyboard shortcut", btnSave)
    End Sub

    Private Sub btnclose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.MouseHover
        ToolTip1.Show("Click here to close this window", btnclose)
    End Sub
End Class
