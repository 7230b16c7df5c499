''' <summary>
''' Lets the user add a new category or edit an existing one, holding a name and a discount
''' percentage in the tblCategories table. Loadwindow must run first, because it sets the edit-mode
''' flag that both the permission check and the save path depend on. Saving builds either an INSERT
''' or an UPDATE statement, runs it through cn and treats a zero RecordCount as failure. After a new
''' entry, the id and name go into the passed-in combo box and the form closes; if no combo box was
''' passed, the form resets for the next entry. Searching goes through ShowSearch, from a button or
''' the Down arrow in the name box.
''' </summary>
Public Class frmCategory

    Dim MblnEditMode As Boolean
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    Public ControlPassed As DCSCustomControls.ComboBoxDCS 'Returning Added/Ready
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The permission activity follows the mode: UpdateEntry when editing, new_Entry when
        ' adding. A False result ends the save before any input is checked.
        If CheckUserPermission(If(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "Category") = False Then
            Exit Sub
        End If

        Dim mIntMaxId As Integer
        Dim str As String
        Try

            ' Trim makes a name of only spaces count as empty, so nothing is written.
            If Trim(txtCategoryName.Text.ToString) = "" Then
                MessageBox.Show("Please Enter category Name.")
                txtCategoryName.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            If MblnEditMode = False Then

                mIntMaxId = GetMaxID("tblCategories", "CategoryID")
                ' Doubling single quotes keeps names such as O'Neil (stored as O''Neil) inside the
                ' SQL literal. Val turns blank or non-numeric discount text into 0 and reads
                ' leading digits only, so "12.5%" becomes 12.5.
                str = "Insert Into tblCategories (CategoryID,Category,CatDiscPer,UserID,SystemName,LastUpdateDate,LastUpdateTime) " & _
                    " values (" & mIntMaxId & ",'" & Replace(txtCategoryName.Text.ToString, "'", "''") & "'," & _
                    Val(txtDiscPer.Text.ToString) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"

            Else
                ' The row to update is found by the CategoryID that Loadwindow stored in the name
                ' box's Tag.
                str = "Update tblCategories set Category = '" & Replace(txtCategoryName.Text.ToString, "'", "''") & "'" & _
                    ",CatDiscPer=" & Val(txtDiscPer.Text) & ", UserID  = " & DCSApp.strUserID & _
                    ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "'" & " ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "' where CategoryID =" & Val(txtCategoryName.Tag.ToString)
            End If
            cn.Execute(str)


            ' A RecordCount of zero is treated as a failed write. The thrown exception sends
            ' control to the Catch, which resets the cursor and shows the message a second time.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Dim ex1 As New Exception("Unable to update to  Database tables")
                Throw ex1
            End If

            ' Only new entries touch ControlPassed. Edits always close the form without updating
            ' any combo box.
            If MblnEditMode = False Then
                If Not ControlPassed Is Nothing Then
                    ControlPassed.AddItem(txtCategoryName.Text, mIntMaxId)
                    ControlPassed.SelectItem(Val(mIntMaxId))
                    If ControlPassed.Enabled = True And ControlPassed.Visible = True Then ControlPassed.Focus()
                    Me.Close()
                Else
                    ' Passing False clears the fields and Tag, so the next save inserts another
                    ' row.
                    Loadwindow(False)
                    If txtCategoryName.Enabled = True And txtCategoryName.Visible = True Then txtCategoryName.Focus()
                End If
            Else
                Me.Close()
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmCategory_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F5 runs the same path as the Save button, including the permission check.
        If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
    End Sub

    Private Sub frmCategory_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim l As New mylanguage
        Try
            l.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)

    End Sub
    Private Sub ClearControl()
        Try
            ' Resetting Tag to 0 drops any id left from an earlier edit.
            txtCategoryName.Tag = 0
            txtCategoryName.Text = ""
            txtDiscPer.Text = ""
            txtCategoryName.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The flag is taken by reference but only read. In edit mode, if RefId matches no row, the
    ''' fields keep whatever they held before.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode

        Try
            If MblnEditMode = True Then
                rs.Open("select * from tblCategories where CategoryID =" & RefId)
                If Not rs.eof Then
                    txtCategoryName.Tag = rs.fields("CategoryID")
                    txtCategoryName.Text = rs.fields("Category")
                    txtDiscPer.Text = rs.fields("CatDiscPer")
                End If
            Else
                ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Dim mintResult As Integer
        Try

            ' Only the name is checked: with the name empty the form closes without a prompt, even
            ' if a discount was typed.
            If txtCategoryName.Text = "" Then
                Me.Close()
            Else
                mintResult = MessageBox.Show("You are in the middle of an entry.Are you sure to close?", My.Settings.MainProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' MessageBox.Show returns a DialogResult, and Yes and No have the same values as
                ' vbYes and vbNo, so these comparisons hold.
                If mintResult = vbYes Then
                    Me.Close()
                ElseIf mintResult = vbNo Then
                    txtCategoryName.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            Call ShowSearch(Me, "select CategoryID,Category,Remarks from tblcategories order by Category", "Category")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtCategoryName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCategoryName.KeyDown
        Try
            If e.KeyCode = Keys.Down Then
                If txtCategoryName.Text <> "" Then
                    ' Down arrow with text already typed opens the search with that text passed
                    ' in. With the box empty, the search opens with the full list.
                    Call ShowSearch(Me, "select CategoryID,Category,Remarks from tblcategories order by Category", "Category", 0, txtCategoryName.Text)
                Else
                    Call ShowSearch(Me, "select CategoryID,Category,Remarks from tblcategories order by Category", "Category")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ToolTip1.Show("To open search window of existing category", btnSearch)
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.Show("Click here to save the category.F5 is the keyboard shortcut", btnSave)
    End Sub

    Private Sub btnclose_MouseHover(sender As Object, e As EventArgs) Handles btnclose.MouseHover
        ToolTip1.Show("Click here to close this window", btnclose)
    End Sub
End Class
