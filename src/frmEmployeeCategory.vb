''' <summary>
''' Edits and adds rows of tblPayCategories, each holding a category name and remarks. Loadwindow
''' sets the shared edit flag and either fills the text boxes from the row with the given
''' CategoryID, keeping that ID in txtCategory.Tag, or clears them. btnSave_Click reads the same
''' flag to choose between an INSERT with a new ID and an UPDATE keyed by the Tag. After an insert
''' the form resets for another entry; after an update it closes. F5 and the Down key act as
''' shortcuts for saving and for opening the search window.
''' </summary>
Public Class frmEmployeeCategory
    ''' <summary>
    ''' Set only by Loadwindow, and read by btnSave_Click to pick the permission to check, the SQL
    ''' to build and what happens after saving.
    ''' </summary>
    Dim MblnEditMode As Boolean
    Private cn As New sqlControl
    Private rs As New sqlControl
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Permission is checked before any validation; IIf picks UpdateEntry in edit mode and
        ' new_Entry otherwise, and a False result leaves without saving.
        If CheckUserPermission(IIf(MblnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), "EmployeeCategory", False, "") = False Then Exit Sub

        Try

            If Trim(txtCategory.Text.ToString) = "" Then
                MessageBox.Show("Please Enter CategoryName.")
                txtCategory.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Dim strsql As String
            If MblnEditMode = False Then
                ' The new key comes from GetMaxID over CategoryID, called with an empty third
                ' argument.
                Dim IntID As Integer = GetMaxID("tblPayCategories", "CategoryID", "")
                ' Doubling single quotes keeps text such as Men's inside the SQL literal as
                ' Men''s. The audit columns take the user, the machine name, the date as
                ' dd/MMM/yyyy and the time as HH:mm:ss.
                strsql = "Insert Into tblPayCategories (CategoryID,Category,Remarks,UserID,SystemName,LastUpdateDate,LastUpdateTime)  values (" & IntID & ",'" & Replace(txtCategory.Text.ToString, "'", "''") & "','" & Replace(txtRemarks.Text.ToString, "'", "''") & "'," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
            Else
                ' Tag holds the CategoryID loaded by Loadwindow; after ClearControl it is 0, so
                ' Val gives 0.
                strsql = "Update tblPayCategories set Category = '" & Replace(txtCategory.Text.ToString, "'", "''") & "',Remarks= '" & Replace(txtRemarks.Text.ToString, "'", "''") & "', UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "' where CategoryID =" & Val(txtCategory.Tag.ToString)
            End If

            cn.Execute(strsql)
            If MblnEditMode = False Then
                ' Passing False clears the boxes and keeps insert mode, so the next save adds
                ' another row.
                Loadwindow(False)
                If txtCategory.Enabled = True And txtCategory.Visible = True Then
                    txtCategory.Focus()
                End If
            Else
                Me.Close()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
            ' The cursor is reset here because an exception skips the reset after the If block.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' When no row matches RefId, the boxes keep their earlier values while the mode still becomes
    ''' edit. RefId defaults to 0 when it is omitted.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If MblnEditMode = True Then
                rs.Open("select * from tblPayCategories where CategoryID =" & RefId)
                If Not rs.eof Then
                    txtCategory.Tag = rs.fields("CategoryID")
                    txtCategory.Text = rs.fields("Category")
                    txtRemarks.Text = rs.fields("Remarks")
                End If
            Else
                ClearControl()
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ClearControl()
        Try
            ' A Tag of 0 marks a new entry that has no stored row yet.
            txtCategory.Tag = 0
            txtCategory.Text = ""
            txtRemarks.Text = ""
            txtCategory.Focus()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub frmEmployeeCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' A form-level KeyDown sees keys pressed in child controls only when the form's
            ' KeyPreview is enabled.
            If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub frmEmployeeCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Style As New WindowStyles
        Style.changewindowColor(Me)
        ' The form opens in edit mode on CategoryID 1, so Save updates that row unless Loadwindow
        ' is called again with other arguments.
        Call Loadwindow(True, 1)
        Dim mlanguagechange As New mylanguage
        Try
            mlanguagechange.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            ' Confirmation is asked only when a category name has been typed; a blank name closes
            ' the form at once.
            If Trim(txtCategory.Text.ToString) <> "" Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCategory.KeyDown
        Try
            If e.KeyCode = Keys.Down Then
                ' The Down arrow opens the category search, passing the typed text as the fifth
                ' argument when there is any and an empty string otherwise.
                If txtCategory.Text <> "" Then
                    ShowSearch(Me, "select CategoryID,category,remarks  from tblPayCategories order by category", "EmployeeCategory", 0L, txtCategory.Text, "", Date.MinValue, Date.MinValue)
                Else
                    ShowSearch(Me, "select CategoryID,category,remarks  from tblPayCategories order by category", "EmployeeCategory", 0L, "", "", Date.MinValue, Date.MinValue)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtCategory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCategory.TextChanged

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' The search button runs the same query as the Down key but always passes empty text.
            ShowSearch(Me, "select CategoryID,category,remarks  from tblPayCategories order by category", "EmployeeCategory", 0L, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnSearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.MouseHover
        ToolTip1.SetToolTip(btnSearch, "Click here to open search window of available Employee Category")
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(btnSave, "Click here to save this Employee Category.F5 is the keyboard shortcut")
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close the this window")
    End Sub
End Class
