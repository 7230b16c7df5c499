''' <summary>
''' Version upgrade, opened from the command window by the command CONVERT: converts the open
''' company's database to this version of the program by running the command window's database
''' update steps on it (each of them reports its own end, e.g. the update's DONE).
''' </summary>
Public Class frmVersionUpgrade

    Private Function ProgramVersion() As String
        With My.Application.Info.Version
            Return .Major & "." & Format(.Minor, "00") & "." & .Build
        End With
    End Function

    Private Sub btnConvert_Click(sender As Object, e As EventArgs) Handles btnConvert.Click
        Try
            If MsgBox("Convert the database of " & DCSApp.CompanyName & " (" & DCSApp.CompanyCode & ") to version " & ProgramVersion() & "?" & vbCrLf & "Take a backup before converting.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Settings.MainProductName) <> MsgBoxResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            btnConvert.Enabled = False
            lblStatus.Text = "Converting database, please wait..."
            Application.DoEvents()
            frmCommandWindow.UpgradeDatabaseToThisVersion()
            lblStatus.Text = "Database converted to version " & ProgramVersion()
            Me.Cursor = Cursors.Default
            btnConvert.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            btnConvert.Enabled = True
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmVersionUpgrade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            lblVersion.Text = "Program version " & ProgramVersion()
            lblCompany.Text = "Company: " & DCSApp.CompanyName & " (" & DCSApp.CompanyCode & ")"
            lblStatus.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
