''' <summary>
''' Whenever the form is resized, it moves itself to the top-left corner and spans the primary
''' screen's full width, keeping its own height.
''' </summary>
Public Class frmInitialize

    Private Sub btnClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub frmInitialize_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Errors from any assignment below are ignored, and the remaining assignments still run.
        On Error Resume Next
        Me.Top = 0
        Me.Left = 0
        Me.Width = Screen.PrimaryScreen.Bounds.Width
    End Sub
End Class
