''' <summary>
''' Edits one row of tblStates, a state record that carries a code, a name, a type and a country.
''' Loadwindow sets the mode. In edit mode it reads the row by StateId into the fields and keeps
''' that id in txtStateCode.Tag; otherwise it clears the form. btnSave_Click, also reached by F5,
''' checks the fields and builds an Insert, or an Update keyed on that Tag. It runs the statement
''' through cn and then either updates the caller's ComboBoxDCS in ControlPassed and closes, or
''' resets for another entry. MblnEditMode starts False, so a save inserts unless Loadwindow was
''' called with True first.
''' </summary>
Public Class frmStates
    Private MblnEditMode As Boolean
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    Dim thread As Threading.Thread
    Public ControlPassed As DCSCustomControls.ComboBoxDCS
    Private Sub frmStates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objStyle As New WindowStyles
        objStyle.changewindowColor(Me)
        Dim st1 As New mylanguage
        Try
            st1.SetLanguageinForm(Me)
            loadcontrol(cmbCountry, "Select CountryID,Country,Country as c From tblCountry Order BY Country", False, False, True, False)
            cmbStateType.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Countries()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            ' Confirmation is asked only when a code has been typed; an empty or spaces-only code
            ' closes at once.
            If Trim(txtStateCode.Text.ToString) <> "" Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Me.Close()
                End If
            Else
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' IIf picks UpdateEntry in edit mode and new_Entry otherwise; a False result ends the save
        ' with nothing written.
        If CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "State", False, "") = False Then
            Exit Sub
        End If

        Dim strSQL As String
        Dim insertedid As Integer
        Try
            ' Trim makes a code of only spaces count as empty, so the user must enter a real
            ' value.
            If Trim(txtStateCode.Text.ToString) = "" Then
                MessageBox.Show("Please Enter The StateCode")
                txtStateCode.Focus()
                Exit Sub
            End If

            If Trim(txtStateName.Text.ToString) = "" Then
                MessageBox.Show("Please Enter The StateName")
                txtStateName.Focus()
                Exit Sub
            End If
            ' Fall back to the first state type and to DCSApp.CountryID so that
            ' ItemData(SelectedIndex) below reads a selected country.
            If cmbStateType.SelectedIndex < 0 Then cmbStateType.SelectedIndex = 0
            If cmbCountry.SelectedIndex < 0 Then cmbCountry.SelectItem(DCSApp.CountryID)
            Me.Cursor = Cursors.WaitCursor
            If MblnEditMode = False Then
                ' The new id is kept in insertedid so it can be added to ControlPassed after the
                ' insert succeeds.
                insertedid = CInt(GetMaxID("tblStates", "StateId", ""))

                ' Each single quote in the text fields is doubled so it stays inside its SQL
                ' literal, e.g. O'Brien becomes O''Brien. The date and time are written as text in
                ' dd/MMM/yyyy and HH:mm:ss form, e.g. 14:05:09.
                strSQL = "Insert Into tblStates (StateId,StateCode,State,StateType,Country,CountryID,UserID,SystemName,LastUpdateDate,LastUpdateTime)    values (" & insertedid & ",'" & Replace(txtStateCode.Text.ToString, "'", "''") & "','" & Replace(txtStateName.Text.ToString, "'", "''") & "','" & Replace(cmbStateType.Text.ToString, "'", "''") & "','" & Replace(cmbCountry.Text.ToString, "'", "''") & "'," & cmbCountry.ItemData(cmbCountry.SelectedIndex) & "," & DCSApp.strUserID & " , '" & Replace(DCSApp.StrComputerName.ToString, "'", "''") & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
            Else
                ' The row is found by the id Loadwindow stored in txtStateCode.Tag; Val turns a
                ' Tag of "12" into 12.
                strSQL = "Update tblStates set StateCode = '" & Replace(txtStateCode.Text.ToString, "'", "''") & "',State = '" & Replace(txtStateName.Text.ToString, "'", "''") & "',StateType ='" & Replace(cmbStateType.Text.ToString, "'", "''") & "',Country ='" & Replace(cmbCountry.Text.ToString, "'", "''") & "',countryid=" & cmbCountry.ItemData(cmbCountry.SelectedIndex) & ", UserID  = " & DCSApp.strUserID & ",SystemName ='" & Replace(DCSApp.StrComputerName.ToString, "'", "''") & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'   where StateId =" & Val(txtStateCode.Tag.ToString)
            End If
            cn.Execute(strSQL)
            ' A zero RecordCount counts as a failed save. The message is shown, then the thrown
            ' exception reaches the Catch, which shows it again, resets the cursor and leaves the
            ' form open.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Dim ex As New Exception("Unable to update to  Database tables")
                Throw ex
            End If
            ' After an insert with a caller combo, the new name is added under insertedid,
            ' selected and focused if the combo is usable, and the form closes. Without a caller
            ' combo, Loadwindow(False, 0) clears the form for the next state.
            If MblnEditMode = False Then
                If Not ControlPassed Is Nothing Then
                    ControlPassed.AddItem(txtStateName.Text, insertedid, "", -1)
                    ControlPassed.SelectItem(CInt(Val(insertedid)))
                    If ControlPassed.Enabled And ControlPassed.Visible Then
                        ControlPassed.Focus()
                    End If
                    Me.Close()
                Else
                    Loadwindow(False, 0)
                End If
            Else
                If Not ControlPassed Is Nothing Then
                    ' The whole list is reloaded because an edit may have changed the name, and
                    ' the item is reselected by the Tag id.
                    loadcontrol(ControlPassed, "select StateID,State from tblStates order by State", False, False, True, False)
                    ControlPassed.SelectItem(CInt(Val(txtStateCode.Tag)))
                    If ControlPassed.Enabled And ControlPassed.Visible Then
                        ControlPassed.Focus()
                    End If
                    Me.Close()
                End If
                ' In edit mode the form closes whether or not a caller combo was given.
                Me.Close()
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' blnEditMode is only read here. RefId is the StateId to load and is used only when
    ''' blnEditMode is True.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If MblnEditMode Then
                rs.Open("select * from tblStates where StateId =" & RefId)
                ' When no row matches RefId, the fields keep their current values while the mode
                ' is still set to edit.
                If Not rs.eof Then
                    ' The Tag keeps StateId so the Update in btnSave_Click targets this row.
                    txtStateCode.Tag = rs("StateId")
                    txtStateCode.Text = rs("StateCode")
                    txtStateName.Text = rs("State")
                    ' With no type selected, the first entry is used and the stored type is
                    ' skipped; otherwise the stored type is set by its text.
                    If cmbStateType.SelectedIndex < 0 Then
                        cmbStateType.SelectedIndex = 0
                    Else
                        cmbStateType.Text = rs("StateType").ToString
                    End If
                    ' Or evaluates both sides. The default country is used when nothing is
                    ' selected or the row's CountryID is empty.
                    If cmbCountry.SelectedIndex < 0 Or rs("CountryID").ToString = "" Then
                        cmbCountry.SelectItem(DCSApp.CountryID)
                    Else
                        cmbCountry.SelectItem(CInt(Val(rs("CountryID"))))
                    End If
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
            ' A Tag of 0 clears the id left over from an earlier edit.
            txtStateCode.Tag = 0
            txtStateCode.Text = ""
            txtStateName.Text = ""
            cmbStateType.SelectedIndex = 0
            txtStateCode.Focus()
            ' The default country is selected only once the list has been filled.
            If cmbCountry.Items.Count > 0 Then
                cmbCountry.SelectItem(DCSApp.CountryID)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A form-level KeyDown sees keys typed in child controls only when the form's KeyPreview is
    ''' on.
    ''' </summary>
    Private Sub frmStates_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F5 Then
            btnSave_Click(Me, e)
        End If

    End Sub

    Private Sub cmbCountry_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbCountry.SelectionChangeCommitted
        ' Any committed country whose text is not "India" shows the notice; the selection itself
        ' is kept.
        If cmbCountry.GetItemText(cmbCountry.SelectedItem) <> "India" Then
            MsgBox("Default country got changed", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try

            ' The search is opened with an empty string where txtStateCode_KeyDown may pass the
            ' typed code.
            ShowSearch(Me, "Select StateId,StateCode,State,StateType From tblStates order by State", "State", 0, "", "", Date.MinValue, Date.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub txtStateCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStateCode.KeyDown
        Try
            ' The Down arrow opens the same search, passing the typed code in place of the empty
            ' string when there is one.
            If e.KeyCode = Keys.Down Then
                If txtStateCode.Text <> "" Then
                    ShowSearch(Me, "Select StateId,StateCode,State,StateType From tblStates order by State", "State", 0, txtStateCode.Text, "", Date.MinValue, Date.MinValue)
                Else
                    ShowSearch(Me, "Select StateId,StateCode,State,StateType From tblStates order by State", "State", 0, "", "", Date.MinValue, Date.MinValue)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtStateCode_TextChanged(sender As Object, e As EventArgs) Handles txtStateCode.TextChanged

    End Sub
    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ' Tooltips are assigned on hover, so each one shows from the first hover on that button.
        ToolTip1.SetToolTip(btnSearch, "Click here to open search window of available States")
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(btnSave, "Click here to save this State.F5 is the keyboard shortcut")
    End Sub
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close the this window")
    End Sub
End Class
