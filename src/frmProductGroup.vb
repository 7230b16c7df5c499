' Maintains product groups, each a name and a discount percentage, in tblProductGroup. A caller
' sets up the form through Loadwindow, which stores the edit flag and either loads the row for a
' given PGID or clears the fields. That flag is then read on saving to choose between an insert
' and an update. Saving runs from the Save button or F5: it checks permission and a non-blank
' name, then writes through the cn helper. If a combo box was passed in through ControlPassed, a
' newly inserted group is added to it and selected before the form closes.
Imports System.Data.SqlClient

Public Class frmProductGroup
    ''' <summary>
    ''' Set only by Loadwindow. False makes Save insert a new row; true makes it update the row
    ''' whose PGID is held in the name box's Tag.
    ''' </summary>
    Dim MblnEditMode As Boolean
    ''' <summary>
    ''' cn runs the insert and update statements, and rs reads the row that is loaded for editing.
    ''' </summary>
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    ''' <summary>
    ''' Optional combo box from the calling form. When it is set, a newly inserted group is added to
    ''' it and selected, then this form closes. When it is Nothing, the form clears for another
    ''' entry.
    ''' </summary>
    Public ControlPassed As DCSCustomControls.ComboBoxDCS
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The activity checked follows the edit flag: update rights for an edit and new-entry
        ' rights for an insert. A refusal leaves without saving.
        If Not CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "ProductGroup", False, "") Then

            Exit Sub
        End If
        Try
            Dim mSql As String
            Dim mRefID As Integer
            If Trim(txtProductGroupName.Text.ToString) = "" Then
                MessageBox.Show("Please Enter Name.")
                txtProductGroupName.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            If MblnEditMode = False Then
                ' The new PGID is fetched before the insert so that the same value can be handed
                ' to the combo box afterwards.
                mRefID = GetMaxID("tblProductGroup", "PGID", "")
                ' Single quotes in the name are doubled, so O'Neil becomes O''Neil. Val turns a
                ' blank or non-numeric discount into 0.
                mSql = "Insert Into tblProductGroup (PGID,PGName,PGDiscPer,UserID,SystemName,LastUpdateDate,LastUpdateTime) values (" & mRefID & ",'" & Replace(txtProductGroupName.Text.ToString, "'", "''") & "'," & Val(txtDiscPer.Text.ToString) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
            Else
                ' The target row is the PGID that Loadwindow stored in the Tag.
                mSql = "Update tblProductGroup set PGName = '" & Replace(txtProductGroupName.Text.ToString, "'", "''") & "',PGDiscPer=" & Val(txtDiscPer.Text) & ", UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'  where PGID =" & Val(txtProductGroupName.Tag.ToString)
            End If
            cn.Execute(mSql)
            ' A zero RecordCount after Execute counts as a failed write. The thrown exception goes
            ' to the Catch, which restores the cursor and shows a second message.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Dim ex As New Exception("Unable to update to  Database tables")
                Throw ex
            End If

            If MblnEditMode = False Then
                If ControlPassed IsNot Nothing Then
                    ControlPassed.AddItem(txtProductGroupName.Text, mRefID, "", -1)
                    ControlPassed.SelectItem(Val(mRefID))
                    If ControlPassed.Enabled And ControlPassed.Visible Then ControlPassed.Focus()
                    Me.Close()
                Else
                ' After an insert with no caller combo box, the form resets to insert mode with
                ' empty fields and stays open for the next entry.
                Dim blnEditMode As Boolean = False
                Loadwindow(blnEditMode)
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

    Private Sub frmProductGroup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            ' F5 runs the same save path as the Save button, including the permission and name
            ' checks.
            btnSave_Click(Me, e)
        End If
    End Sub

    Private Sub frmProductGroupMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mylanguage As New mylanguage
        Try
            mylanguage.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Dim wd As New WindowStyles
        wd.changewindowColor(Me)
    End Sub

    ''' <summary>
    ''' In edit mode, the row for RefId is loaded and its PGID kept in the Tag. If no row matches,
    ''' the fields keep their earlier contents. In insert mode, the fields are cleared.
    ''' </summary>
    Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If MblnEditMode Then
                rs.Open("select * from tblProductGroup where PGID =" & RefId)
                If Not rs.eof() Then
                    txtProductGroupName.Tag = rs.fields("PGID")
                    txtProductGroupName.Text = rs.fields("PGName")
                    txtDiscPer.Text = rs.fields("PGDiscPer")
                End If
            Else
                ClearControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub ClearControl()
        Try
            ' The Tag is reset to 0 so that no PGID from an earlier edit stays behind.
            txtProductGroupName.Tag = 0
            txtProductGroupName.Text = ""
            txtDiscPer.Text = ""
            txtProductGroupName.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        ' Confirmation is asked only when a name has been typed; an empty name box closes at once.
        If Trim(txtProductGroupName.Text.ToString) <> "" Then
            If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            ShowSearch(Me, "select PGID,PGName,PGDiscPer from tblproductgroup order by PGName", "ProductGroup", 0, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtProductGroupName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtProductGroupName.KeyDown
        Try
            ' The Down arrow opens the same search as the Search button and also passes the typed
            ' name when there is one.
            If e.KeyCode = Keys.Down Then
                If txtProductGroupName.Text <> "" Then
                    ShowSearch(Me, "select PGID,PGName,PGDiscPer from tblproductgroup order by PGName", "ProductGroup", 0, txtProductGroupName.Text, "", Date.MinValue, Date.MinValue)
                Else
                    ShowSearch(Me, "select PGID,PGName,PGDiscPer from tblproductgroup order by PGName", "ProductGroup", 0, "", "", Date.MinValue, Date.MinValue)
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ToolTip1.SetToolTip(Me.btnSearch, "Click here to open the search window of existing ProductGroup")
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(Me.btnSave, "Click here to save Product Group.F5 is the keyboard shortcut")
    End Sub

    Private Sub btnclose_MouseHover(sender As Object, e As EventArgs) Handles btnclose.MouseHover
        ToolTip1.SetToolTip(Me.btnclose, "Click here to close the this window")
    End Sub
End Class
