''' <summary>
''' A Windows form that adds or edits one row of tblTaxMode. Loadwindow must run first, because it
''' sets the edit-mode flag that the save path reads. In edit mode it loads the row with the given
''' ID into the controls and keeps that ID in txtTaxMode.Tag; otherwise it clears the controls.
''' btnSave_Click, also reached by F5, checks permission and builds an INSERT or UPDATE string from
''' the controls. It runs that string through cn, then either resets the form for another entry or
''' closes it.
''' </summary>
Public Class frmTaxMode
    Dim MblnEditMode As Boolean
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Asks for the update right in edit mode and the new-entry right otherwise; a False result
        ' ends the save before any validation.
        If CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "TaxMode", False, "") = False Then Exit Sub

        Try
            If Trim(txtTaxMode.Text.ToString) = "" Then MessageBox.Show("Please Enter TaxMode") : txtTaxMode.Focus() : Exit Sub

            ' With nothing chosen, the first calculation mode is used, so the stored CalculationID
            ' is never -1.
            If cmbCalculationMode.SelectedIndex < 0 Then cmbCalculationMode.SelectedIndex = 0

            Me.Cursor = Cursors.WaitCursor
            Dim SSQL As String
            If MblnEditMode = False Then
                ' The new key comes from GetMaxID over TaxModeID, not from the database on insert.
                Dim lngMaxid As Integer = GetMaxID("tblTaxMode", "TaxModeID", "")
                ' Quotes in the name are doubled so it stays one SQL literal, e.g. O'Neil becomes
                ' O''Neil; Val turns an empty sort number into 0, and the date and time are stored
                ' as separate formatted strings.
                SSQL = "Insert Into tblTaxMode (TaxModeID,TaxMode,CalculationID,SortNo,ActiveStatus,UserID,SystemName,LastUpdateDate,LastUpdateTime) values (" & lngMaxid & ",'" & Replace(txtTaxMode.Text.ToString, "'", "''") & "'," & Val(cmbCalculationMode.SelectedIndex) & "," & Val(txtSortNo.Text) & "," & IIf(tgsActiveStatus.Checked = True, 1, 0) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
            Else
                ' The row is picked by the ID kept in txtTaxMode.Tag, which Loadwindow sets from
                ' the loaded record.
                SSQL = "Update tblTaxMode set TaxMode = '" & Replace(txtTaxMode.Text.ToString, "'", "''") & "',CalculationID = " & Val(cmbCalculationMode.SelectedIndex) & ",SortNo =" & Val(txtSortNo.Text) & ",ActiveStatus =" & IIf(tgsActiveStatus.Checked = True, 1, 0) & ", UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'  where TaxModeID =" & Val(txtTaxMode.Tag.ToString)
            End If

            cn.Execute(SSQL)
            ' A count of zero counts as failure; the thrown exception reaches the Catch, which
            ' resets the cursor and leaves the form open.
            If cn.RecordCount = 0 Then MsgBox("Unable to update to  Database tables" & cn.Exception) : Throw New Exception("Unable to update to  Database tables")


            If MblnEditMode = False Then
                ' After an insert, the form reloads in new-entry mode, which clears it for the
                ' next record.
                Call Loadwindow(False)
            Else
                Me.Close()
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If MblnEditMode = True Then
                rs.Open("select * from tblTaxMode where TaxModeID =" & RefId)
                If Not rs.eof() Then
                    txtTaxMode.Tag = rs("TaxModeID")
                    txtTaxMode.Text = rs("TaxMode")
                    If cmbCalculationMode.SelectedIndex < 0 Then cmbCalculationMode.SelectedIndex = 0
                    ' CalculationID was saved as the combo index, so it maps straight back; e.g. a
                    ' stored 2 selects the third item.
                    cmbCalculationMode.SelectedIndex = CInt(Val(rs("CalculationID")))
                    txtSortNo.Text = rs("SortNo")
                    ' Only an ActiveStatus of 1 checks the toggle; any other value unchecks it.
                    tgsActiveStatus.Checked = IIf(Val(rs("ActiveStatus")) = 1, True, False)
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
            ' The Tag is reset to 0, so a later update made without a reload would match TaxModeID
            ' 0.
            txtTaxMode.Tag = 0
            txtTaxMode.Text = ""
            cmbCalculationMode.SelectedIndex = 0
            txtSortNo.Text = ""
            tgsActiveStatus.Checked = True
            txtTaxMode.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            ' Confirmation is asked only when the name box holds text.
            If Trim(txtTaxMode.Text.ToString) <> "" Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = vbYes Then Me.Close()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub frmTaxMode_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F5 runs the whole save path, including the permission check.
        If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
    End Sub
    Private Sub frmTaxMode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objWinStyle As New WindowStyles
        objWinStyle.changewindowColor(Me)
        Dim mylanguage As New mylanguage
        Try
            mylanguage.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tgsActiveStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles tgsActiveStatus.KeyDown
        KeyDownCode(e)
    End Sub
    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(btnSave, "Click here to save Product Group.F5 is the keyboard shortcut")
    End Sub
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close the this window")
    End Sub
End Class
