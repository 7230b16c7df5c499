' A Windows Forms editor for one cost-centre row in tblCostCentre. Loadwindow sets the mode: it
' either clears the fields or fills them from the row whose CCID matches. cmdSave_Click then
' builds one INSERT or UPDATE statement from the fields and runs it through cn. MblnEditMode and
' the CCID held in TxtCostCentre.Tag carry state from loading to saving, so Loadwindow should run
' before a save. After a new entry is saved the form resets for the next one; after an edit it
' closes.
Imports System.Data.SqlClient
Public Class frmCostCentre
    ''' <summary>
    ''' Set only by Loadwindow. It chooses INSERT or UPDATE, which permission is checked, and
    ''' whether the form closes after saving. Its default of False means new-entry mode.
    ''' </summary>
    Dim MblnEditMode As Boolean
    ''' <summary>
    ''' cn only runs the save statement and reports its affected count; rs only reads the record
    ''' shown in edit mode.
    ''' </summary>
    Dim cn As New sqlControl
    Dim rs As New sqlControl

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The permission checked depends on the mode. A refusal returns before validation and
        ' leaves the form as it was.
        If CheckUserPermission(If(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "CostCentre") = False Then Exit Sub

        Try
            ' Trim makes a name of only spaces count as empty.
            If Trim(TxtCostCentre.Text.ToString) = "" Then
                MessageBox.Show("Enter Cost Center Name")
                TxtCostCentre.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim sqlstr As String
            Dim maxid As Integer
            If Not MblnEditMode Then
                ' The key for a new row comes from GetMaxID over the CCID column, computed before
                ' the statement runs.
                maxid = GetMaxID("tblCostCentre", "CCID")
                ' Every text field has single quotes doubled, so A'B is sent as A''B. UserID is
                ' written unquoted. The date and time are stored as strings in dd/MMM/yyyy and
                ' HH:mm:ss form.
                sqlstr = "Insert Into tblCostCentre (ccid,ccName,Description1,Description2,Description3,UserID,SystemName,LastUpdateDate,LastUpdateTime) values (" & maxid & ",'" & Replace(TxtCostCentre.Text.ToString, "'", "''") & "','" & Replace(TxtDescription1.Text.ToString, "'", "''") & "','" & Replace(TxtDescription2.Text.ToString, "'", "''") & "','" & Replace(TxtDescription3.Text.ToString, "'", "''") & "'," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
            Else
                ' The row is picked by Val of the Tag. ClearControl sets the Tag to 0 and
                ' Loadwindow sets it to the loaded CCID; a non-numeric Tag also gives 0.
                sqlstr = "Update tblCostCentre set ccName = '" & Replace(TxtCostCentre.Text.ToString, "'", "''") & "',Description1 ='" & Replace(TxtDescription1.Text.ToString, "'", "''") & "',Description2 ='" & Replace(TxtDescription2.Text.ToString, "'", "''") & "',Description3 ='" & Replace(TxtDescription3.Text.ToString, "'", "''") & "', UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "' where ccid = " & Val(TxtCostCentre.Tag.ToString)
            End If
            cn.Execute(sqlstr)
            ' A zero affected count counts as failure. The throw sends control to the Catch, which
            ' resets the cursor and shows the message again.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Dim E1 As New Exception("Unable to update to  Database tables")
                Throw E1
            End If

            Me.Cursor = Cursors.Default
            If Not MblnEditMode Then
                ' Passing False reuses Loadwindow to clear the fields while staying in new-entry
                ' mode.
                Loadwindow(False, 0)
                If TxtCostCentre.Enabled = True And TxtCostCentre.Visible = True Then
                    TxtCostCentre.Focus()
                End If
            Else
                Me.Close()
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' In edit mode this reads the row with CCID equal to RefId (default 0) into the fields;
    ''' otherwise it clears them. If no row matches, the fields keep their earlier values.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode

        Try
            If MblnEditMode Then
                rs.Open("select * from tblcostcentre where ccid =" & RefId)
                If Not rs.eof Then
                    ' The UPDATE in cmdSave_Click later uses this Tag as its key.
                    TxtCostCentre.Tag = rs.fields("CCID")
                    TxtCostCentre.Text = rs.fields("CCNAME")
                    TxtDescription1.Text = rs.fields("Description1")
                    TxtDescription2.Text = rs.fields("Description2")
                    TxtDescription3.Text = rs.fields("Description3")
                End If

            Else
                ClearControl()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmCostCentre_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mylang As New mylanguage
        Try
            Call mylang.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        Dim mywindowstyle As New WindowStyles
        mywindowstyle.changewindowColor(Me)
    End Sub

    Private Sub ClearControl()
        Try

            ' A Tag of 0 marks that no stored record is loaded.
            TxtCostCentre.Tag = 0
            TxtCostCentre.Text = ""

            TxtDescription1.Text = ""
            TxtDescription2.Text = ""
            TxtDescription3.Text = ""
            TxtCostCentre.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try

            ' Opens the search window over every cost centre's id and name, sorted by name.
            ShowSearch(Me, "select ccid,ccname from tblcostcentre order by ccname", "CostCentre")

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            ' Only the name box decides whether to warn; text in the description boxes alone
            ' closes without asking.
            If TxtCostCentre.Text = "" Then
                Me.Close()
            Else
                Dim response As Integer
                response = MessageBox.Show("You are in the middle of an entry.Are you sure to close?", My.Settings.MainProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If response = Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                ElseIf response = Windows.Forms.DialogResult.No Then
                    TxtCostCentre.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmCostCentre_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.F5 Then
               ' F5 calls the save handler directly, so the same permission check and validation
               ' apply.
               cmdSave_Click(Me, e)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub TxtCostCentre_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCostCentre.KeyDown
        Try
            ' The Down arrow opens the same search; when the name box has text, that text is
            ' passed along with 0.
            If e.KeyCode = Keys.Down Then
                If TxtCostCentre.Text <> "" Then
                    ShowSearch(Me, "select ccid,ccname from tblcostcentre order by ccname", "CostCentre", 0, TxtCostCentre.Text)
                Else
                    ShowSearch(Me, "select ccid,ccname from tblcostcentre order by ccname", "CostCentre")
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub TxtCostCentre_TextChanged(sender As Object, e As EventArgs) Handles TxtCostCentre.TextChanged

    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ' Each hover sets the tooltip text again; the same holds for the two handlers below.
        ToolTip1.SetToolTip(btnSearch, "Click here to open search window of available CostCentre")
    End Sub

    Private Sub cmdSave_MouseHover(sender As Object, e As EventArgs) Handles cmdSave.MouseHover
        ToolTip1.SetToolTip(cmdSave, "Click here to save this CostCentre.F5 is the keyboard shortcut")
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close the this window")
    End Sub
End Class
