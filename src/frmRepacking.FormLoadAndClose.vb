' Sets up the repacking form as a child of the main MDI window, centred slightly above the middle,
' and lets the Enter key in the serial number box start the same fill action as the fill button
' when the configured Enter mode is 9.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    Private Sub txtSerialNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSerialNo.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Any other Enter mode does nothing here.
                Select Case mytrans.intEnterKeyBehavourMode
                    Case 9
                        txtSerialNo.SuppressNavigation = True
                        btnFill_Click(sender, e)
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#Region "Load Form Details"

#Region "Form loading, Closing etc."
    Private Sub frmRepacking_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim x As Single = (frmMDIParent.ClientSize.Width - Me.Width) / 2
        ' For example, a parent client height of 800 and a form height of 500 give y = 150 - 30 =
        ' 120.
        Dim y As Single = (frmMDIParent.ClientSize.Height - Me.Height) / 2 - 30
        Me.SetBounds(CInt(x), CInt(y), Me.Width, Me.Height)
        MdiParent = frmMDIParent

        Dim mywinstyle As New mdlMain.WindowStyles
        mywinstyle.GridDefaultsStyle2(DGVBillSearch)
        Dim mylang As New mylanguage
        Try
            ' A language setup error only shows a message, so the form still loads.
            mylang.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

#End Region

End Class
