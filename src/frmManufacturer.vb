' Maintains manufacturer records in tblManufacturer through a Windows form. Loadwindow puts the
' form into add or edit mode: in edit mode it fills the name, the discount and the name box's Tag
' with the record id, and otherwise it clears them. btnSave_Click, also run by F5, checks
' permission and rejects a blank or duplicate name. It then builds an INSERT or UPDATE statement
' and runs it through cn. MblnEditMode, which only Loadwindow sets, chooses the save path, and
' txtManufactureName.Tag carries the record id from loading to saving.
Imports System.Windows.Forms
Public Class frmManufacturer
    Dim MblnEditMode As Boolean
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    ''' <summary>
    ''' Optional combo supplied by the caller; after a new manufacturer is saved it receives and
    ''' selects that entry, and when it is Nothing the form resets for another entry instead of
    ''' closing.
    ''' </summary>
    Public ControlPassed As DCSCustomControls.ComboBoxDCS
    ''' <summary>
    ''' In edit mode the record's own id is excluded, so resaving an unchanged name passes; for
    ''' example, editing id 5 named Acme only matches other rows named Acme. StrMNFName must already
    ''' have its quotes doubled. On an exception the message is shown and the function returns
    ''' False, so the save goes on.
    ''' </summary>
    Private Function CheckDuplicateMNF(ByRef IntMnfId As Integer, ByRef StrMNFName As String, ByRef blnEditMode As Boolean) As Boolean
        Dim dupCheck As New sqlControl
        Try
            CheckDuplicateMNF = False
            If blnEditMode = True Then
                dupCheck.Open("Select * from tblManufacturer where MnfName = '" & StrMNFName & "' And MnfId <>  " & IntMnfId)

                If dupCheck.RecordCount > 0 Then
                    CheckDuplicateMNF = True
                End If
            Else
                dupCheck.Open("Select * from tblManufacturer where MnfName = '" & StrMNFName & "'")

                If dupCheck.RecordCount > 0 Then
                    CheckDuplicateMNF = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Function
        End Try
    End Function
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If CheckUserPermission(IIf(MblnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), "Manufacturer", False, "") = False Then Exit Sub
        Try
            If Trim(txtManufactureName.Text.ToString) = "" Then
                MessageBox.Show("Please Enter Name.")
                txtManufactureName.Focus()
                Exit Sub
            End If
            Dim Str As String
            Dim intMNFID As Integer
            Dim RefIdPassed As Integer
            Dim strName As String
            ' Val turns a missing or non-numeric Tag into 0, the value ClearControl sets for a new
            ' record.
            RefIdPassed = CInt(Val(txtManufactureName.Tag.ToString()))
            ' Single quotes are doubled so a name containing an apostrophe stays inside the SQL
            ' string literal.
            strName = Replace(txtManufactureName.Text.ToString(), "'", "''")

            If CheckDuplicateMNF(RefIdPassed, strName, MblnEditMode) = True Then
                MsgBox("Manufacture Name is exists." & cn.Exception)
                txtManufactureName.Focus()
                Exit Sub
            End If
            If MblnEditMode = False Then
                intMNFID = GetMaxID("tblManufacturer", "mnfID", "")

                ' Val turns a blank discount into 0, and the date and time are stored as separate
                ' text columns formatted dd/MMM/yyyy and HH:mm:ss.
                Str = "Insert Into tblManufacturer (mnfID,mnfName,DiscPer,UserID,SystemName,LastUpdateDate,LastUpdateTime) values (" & intMNFID & ",'" & Replace(txtManufactureName.Text.ToString(), "'", "''") & "'," & Val(txtDiscPer.Text.ToString()) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"

            Else
                intMNFID = CInt(Val(txtManufactureName.Tag.ToString()))

                Str = "Update tblManufacturer set mnfName = '" & Replace(txtManufactureName.Text.ToString(), "'", "''") & "',DiscPer=" & Val(txtDiscPer.Text) & " , UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "'  where mnfID =" & Val(txtManufactureName.Tag.ToString)
            End If

            cn.Execute(Str)

            ' A RecordCount of zero after Execute is treated as a failed write. The message is
            ' shown, then the thrown exception reaches the catch below, which shows a second
            ' message and leaves the form open.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Dim updateError As New Exception("Unable to update to  Database tables")
                Throw updateError
            End If
            If Not MblnEditMode Then
                If Not ControlPassed Is Nothing Then
                    ' The new item is added under its new id and selected, and focus goes back to
                    ' the combo only if it is enabled and visible.
                    ControlPassed.AddItem(txtManufactureName.Text, intMNFID, "", -1)
                    ControlPassed.SelectItem(Val(intMNFID))

                    If ControlPassed.Enabled And ControlPassed.Visible Then
                        ControlPassed.Focus()
                    End If
                    Me.Close()
                Else
                ' With no calling combo, the form reloads in add mode so another manufacturer can
                ' be entered.
                Dim blnEditMode As Boolean = False
                Loadwindow(blnEditMode)
                End If
            Else
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

    End Sub
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try
            If MblnEditMode Then
                ' RefId is the mnfID to edit; if no row matches, the fields keep their earlier
                ' values while edit mode is on, so the Tag may still hold a previous id.
                rs.Open("select * from tblManufacturer where mnfID =" & RefId)
                If Not rs.eof Then
                    txtManufactureName.Tag = rs.fields("mnfID")
                    txtManufactureName.Text = rs.fields("mnfName")
                    txtDiscPer.Text = rs.fields("DiscPer")
                End If
            Else
                ClearControl()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub ClearControl()
        Try
            ' Tag 0 marks the record as new for btnSave_Click.
            txtManufactureName.Tag = 0
            txtManufactureName.Text = ""
            txtDiscPer.Text = ""
            txtManufactureName.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub frmManufacturer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F5 Then
            ' F5 runs the same save path as the button, including the permission and duplicate
            ' checks.
            btnSave_Click(Me, e)
        End If
    End Sub
    Private Sub frmManufacturer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LN As New mylanguage
        Dim CU As mdlMain.WindowStyles
        Try
            ' A failure to apply the language is only reported, and the window colour is still
            ' applied afterwards.
            LN.SetLanguageinForm(Me)
        Catch mm As Exception

            MsgBox(mm.Message)
        End Try
        CU = New mdlMain.WindowStyles
        CU.changewindowColor(Me)
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Confirmation is asked only when the name box has text; a discount entered alone does not
        ' trigger it.
        If Trim(txtManufactureName.Text.ToString) <> "" Then
            If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Try
            ' The search lists id, name and discount ordered by name.
            ShowSearch(Me, "select mnfid,mnfname,DiscPer from tblmanufacturer order by mnfname", "Manufacturer", 0, "", "", DateTime.MinValue, DateTime.MinValue)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
    End Sub
    Private Sub txtManufactureName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtManufactureName.KeyDown
        Try
            ' The Down arrow opens the same search, passing along any text already typed as an
            ' extra argument.
            If e.KeyCode = Keys.Down Then

                If txtManufactureName.Text <> "" Then
                    ShowSearch(Me, "select mnfid,mnfname,DiscPer from tblmanufacturer order by mnfname", "Manufacturer", 0, txtManufactureName.Text, "", DateTime.MinValue, DateTime.MinValue)
                Else
                    ShowSearch(Me, "select mnfid,mnfname,DiscPer from tblmanufacturer order by mnfname", "Manufacturer", 0, "", "", DateTime.MinValue, DateTime.MinValue)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
    End Sub
    Private Sub txtManufactureName_TextChanged(sender As Object, e As EventArgs) Handles txtManufactureName.TextChanged

    End Sub
End Class
