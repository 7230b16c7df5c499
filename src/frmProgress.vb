''' <summary>
''' A small window that shows how far a long job has come: prg is the bar, lblStatus the step
''' being done. Callers set prg.Maximum, move the bar through changeprgValue and close or hide the
''' window when done.
''' </summary>
Public Class frmProgress

    ''' <summary>
    ''' Moves the bar to NEwValue and repaints. A value outside 0..Maximum is dropped, as the bar
    ''' would refuse it.
    ''' </summary>
    Public Sub changeprgValue(ByVal NEwValue As Long)
        Try
            prg.Value = Val(NEwValue)
            Me.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmProgress_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = My.Settings.MyBGColor
        TableLayoutPanelCust1.BackColor = My.Settings.MyContrastColor
        lblStatus.ForeColor = My.Settings.MyContrastFontColor
        lblStatus.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
    End Sub

    ''' <summary>The status text is repainted at once, as the callers' loops run on the UI thread.</summary>
    Private Sub lblStatus_TextChanged(sender As Object, e As EventArgs) Handles lblStatus.TextChanged
        lblStatus.Refresh()
    End Sub
End Class
