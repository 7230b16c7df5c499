' Handles the employee form's button clicks, key presses and hover tooltips. The Search button and
' the Down arrow in the code box both open the shared search window with the same employee query:
' up to 1000 rows, ordered by name. The Down-arrow path also passes whatever code has been typed.
' Browse and delete-photo replace the picture box image, dispose the old one and keep the
' imagepath field matching what is shown. The toggle switches hand their key presses to
' KeyDownCode, and Settings opens the master settings window under frmMDIParent with the
' "EMPLOYEE" key.
Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' This query and the "EMPLOYEE" key appear twice more in txtEmpCode_KeyDown, so a
            ' change here must be copied there to keep both entry points listing the same rows.
            ShowSearch(Me, "SELECT TOP (1000) [EmpID] ,[Name] ,[Address] ,[PhNo] FROM [tblEmployee]   Order by [Name]  ", "EMPLOYEE", 0L, "", "", DateTime.MinValue, DateTime.MinValue)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.ShowReadOnly = False
            OpenFileDialog1.Filter = "All Files|*.*|Bitmap Files (*)|*.bmp;*.gif;*.jpg"
            ' FilterIndex is 1-based, so 2 preselects the image filter instead of All Files.
            OpenFileDialog1.FilterIndex = 2
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' If the chosen file is not a readable image, this throws and the Catch shows the
                ' message, so the current picture and imagepath stay as they were.
                Dim newImage As Image = Image.FromFile(OpenFileDialog1.FileName)
                Dim oldImage As Image = pbEmployee.Image
                pbEmployee.Image = newImage
                ' The old image is disposed only after the box holds the new one, so the control
                ' never points at a disposed image.
                If oldImage IsNot Nothing Then oldImage.Dispose()
                ' Set after a successful load, so imagepath always names the file currently
                ' displayed.
                imagepath = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnDeletePhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePhoto.Click
        ' The same detach-then-dispose order as in btnBrowse_Click; the null check makes a click
        ' on an empty box do nothing harmful.
        Dim oldImage As Image = pbEmployee.Image
        pbEmployee.Image = Nothing
        If oldImage IsNot Nothing Then oldImage.Dispose()
        ' Cleared together with the picture so imagepath never names a photo that is no longer
        ' shown.
        imagepath = Nothing
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Try
            frmMasterSettings.MdiParent = frmMDIParent
            ' The "EMPLOYEE" key matches the one passed to ShowSearch, so the settings opened here
            ' belong to this form.
            frmMasterSettings.SetVchSettings("EMPLOYEE")
            frmMasterSettings.Show()
            frmMasterSettings.Loadwindow(True, 503)
            frmMasterSettings.Focus()
        Catch ex As Exception
            ' Inside a Catch block, VB sets Err to the caught exception, so Err.Description gives
            ' the same text as ex.Message.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub cmbEmployeeLedger_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbEmployeeLedger.KeyDown

    End Sub

    Private Sub tgsOwnerOfResidence_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsOwnerOfResidence.KeyDown
        ' Only the event args are passed, so every toggle switch shares whatever key handling
        ' KeyDownCode applies.
        KeyDownCode(e)
    End Sub

    Private Sub tgsSpouseEmployed_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsSpouseEmployed.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsMaritalStatus_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsMaritalStatus.KeyDown
        KeyDownCode(e)
    End Sub

    Private Sub tgsSex_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        KeyDownCode(e)
    End Sub

    Private Sub tgsStaffLedger_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsStaffLedger.KeyDown
        KeyDownCode(e)

    End Sub

    Private Sub tgsSalesMan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsSalesMan.KeyDown
        KeyDownCode(e)

    End Sub

    Private Sub txtEmpCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmpCode.KeyDown
        Try
            ' Only the Down arrow opens the search; every other key is left to normal text
            ' editing.
            If e.KeyCode = Keys.Down Then
                If txtEmpCode.Text <> "" Then
                    ' A non-empty code is passed as the fifth argument. The Else branch repeats
                    ' btnSearch_Click's call exactly.
                    ShowSearch(Me, "SELECT TOP (1000) [EmpID] ,[Name] ,[Address] ,[PhNo] FROM [tblEmployee]   Order by [Name]  ", "EMPLOYEE", 0L, txtEmpCode.Text, "", DateTime.MinValue, DateTime.MinValue)
                Else
                    ShowSearch(Me, "SELECT TOP (1000) [EmpID] ,[Name] ,[Address] ,[PhNo] FROM [tblEmployee]   Order by [Name]  ", "EMPLOYEE", 0L, "", "", DateTime.MinValue, DateTime.MinValue)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtEmpCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpCode.TextChanged

    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        ' SetToolTip replaces the control's earlier text, so repeated hovers do not stack
        ' tooltips.
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to save this item.F5 is the keyboard shortcut")
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        Me.ToolTip1.SetToolTip(Me.btnClose, "Click here to close the item window")
    End Sub

    Private Sub btnDeletePhoto_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeletePhoto.MouseHover
        Me.ToolTip1.SetToolTip(Me.btnDeletePhoto, "Click here to delete the image of this Employee")
    End Sub

    Private Sub btnBrowse_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseHover
        Me.ToolTip1.SetToolTip(Me.btnBrowse, "Click here to select image of the Employee")
    End Sub

    Private Sub btnSearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.MouseHover
        Me.ToolTip1.SetToolTip(Me.btnSearch, "Click here to open search window of available Employee")
    End Sub

    Private Sub btnSettings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSettings.MouseHover
        Me.ToolTip1.SetToolTip(Me.btnSettings, "Click here to open the master setings of this window")
    End Sub

End Class
