' Handles events for the data migration form: it builds an error log path beside the executable
' and ensures the file exists, closes the shared log writer when the form closes, restyles the
' migration grid on clicks, and moves forward on Next.
Imports System.IO
Imports System.Security

Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form

    Private Sub TextBoxDCS1_TextChanged(sender As Object, e As EventArgs) Handles txtExcelFile.TextChanged

    End Sub
    Private Sub frmDataMigration_Click(sender As Object, e As EventArgs) Handles Me.Click

    End Sub

    Private Sub frmDataMigration_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The shared writer may never have been opened, so it is closed only when set, which
        ' releases the log file.
        If objStreamWriter IsNot Nothing Then
            objStreamWriter.Close()
            objStreamWriter.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form, so FormClosing runs, and then disposes it.
    ''' </summary>
    Private Sub frmDataMigration_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Function CreateLogFile() As Boolean
        Try
            LogFileName = "PelmemexSolbedexErrorLog.txt"
            ' Checking the last character avoids a doubled or missing separator. An empty
            ' StartupPath makes Substring throw, and the Catch turns that into False.
            If Application.StartupPath.Substring(Application.StartupPath.Length - 1, 1) = "\" Then
                LogFileName = Application.StartupPath & LogFileName
            Else
                LogFileName = Application.StartupPath & "\" & LogFileName
            End If
            ' An existing log is kept as is; otherwise the stream from File.Create is disposed at
            ' once so the handle is released.
            If System.IO.File.Exists(LogFileName) = True Then Return True
            System.IO.File.Create(LogFileName).Dispose()
            If File.Exists(LogFileName) = True Then Return True
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub frmDataMigration_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub CheckSelected()

    End Sub

    Private Sub dgvMigrationType_CellClick1(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMigrationType.CellClick
        SetDefaultMigrationCellStyle()

    End Sub

    Private Sub dgvMigrationType_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMigrationType.CellContentClick
        SetDefaultMigrationCellStyle()

    End Sub


    Private Sub tgsAmendData_CheckedChanged(sender As Object, e As EventArgs) Handles tgsAmendData.CheckedChanged

    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        MoveForward()
        ' After moving forward there is a step to return to, so Previous is enabled.
        btnPrevious.Enabled = True
    End Sub
End Class
