''' <summary>
''' The program's message box: the title on a bar in the title-bar colour, the message on the
''' window colour, and the buttons and icon MsgBox would give for the same MsgBoxStyle.
''' </summary>
Public Class frmCustomMessageBox
    Private Result As MsgBoxResult = MsgBoxResult.Cancel

    ''' <summary>Shows Message under Title as a modal box and returns the button pressed.</summary>
    Public Shared Function ShowMessage(ByVal Title As String, ByVal Message As String, ByVal Style As MsgBoxStyle) As MsgBoxResult
        Using frm As New frmCustomMessageBox
            frm.Text = Title
            frm.lblTitle.Text = Title
            frm.lblMessage.Text = Message
            ' The button set is in the low three bits, the icon in the next three and the
            ' default button in bits 8-9, as MsgBox reads them.
            Select Case Style And 7
                Case MsgBoxStyle.OkCancel : frm.AddButtons(MsgBoxResult.Ok, MsgBoxResult.Cancel)
                Case MsgBoxStyle.AbortRetryIgnore : frm.AddButtons(MsgBoxResult.Abort, MsgBoxResult.Retry, MsgBoxResult.Ignore)
                Case MsgBoxStyle.YesNoCancel : frm.AddButtons(MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Cancel)
                Case MsgBoxStyle.YesNo : frm.AddButtons(MsgBoxResult.Yes, MsgBoxResult.No)
                Case MsgBoxStyle.RetryCancel : frm.AddButtons(MsgBoxResult.Retry, MsgBoxResult.Cancel)
                Case Else : frm.AddButtons(MsgBoxResult.Ok)
            End Select
            Select Case Style And &H70
                Case MsgBoxStyle.Critical : frm.picIcon.Image = SystemIcons.Error.ToBitmap
                Case MsgBoxStyle.Question : frm.picIcon.Image = SystemIcons.Question.ToBitmap
                Case MsgBoxStyle.Exclamation : frm.picIcon.Image = SystemIcons.Exclamation.ToBitmap
                Case MsgBoxStyle.Information : frm.picIcon.Image = SystemIcons.Information.ToBitmap
                Case Else : frm.picIcon.Visible = False
            End Select
            Dim intDefault As Integer = (Style And &H300) \ &H100
            If intDefault < frm.flpButtons.Controls.Count Then frm.AcceptButton = CType(frm.flpButtons.Controls(intDefault), Button)
            frm.ShowDialog()
            Return frm.Result
        End Using
    End Function

    ''' <summary>
    ''' One button per result, left to right. Closing the box any other way gives Cancel, or the
    ''' only button when there is one.
    ''' </summary>
    Private Sub AddButtons(ByVal ParamArray Results() As MsgBoxResult)
        For Each r As MsgBoxResult In Results
            Dim btn As New Button With {.Text = r.ToString, .Tag = r, .Width = 90, .Height = 32, .FlatStyle = FlatStyle.Flat, .BackColor = My.Settings.MyBgColorDark}
            btn.FlatAppearance.BorderSize = 0
            btn.FlatAppearance.MouseDownBackColor = My.Settings.MyButtonColor
            btn.FlatAppearance.MouseOverBackColor = My.Settings.MyButtonHOverColor
            AddHandler btn.Click, AddressOf Button_Click
            flpButtons.Controls.Add(btn)
        Next
        If Results.Length = 1 Then Result = Results(0)
        If Array.IndexOf(Results, MsgBoxResult.Cancel) >= 0 OrElse Results.Length = 1 Then CancelButton = CType(flpButtons.Controls(flpButtons.Controls.Count - 1), Button)
    End Sub

    Private Sub Button_Click(sender As Object, e As EventArgs)
        Result = CType(CType(sender, Button).Tag, MsgBoxResult)
        Close()
    End Sub

    Private Sub frmCustomMessageBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = My.Settings.MyBGColor
        pnlTitle.BackColor = My.Settings.MyTitlebarColor
        lblTitle.ForeColor = My.Settings.MyBGFontColor
        lblMessage.ForeColor = My.Settings.MyBGFontColor
        lblTitle.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize) + 2, FontStyle.Bold)
        lblMessage.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
        For Each btn As Control In flpButtons.Controls
            btn.Font = lblMessage.Font
        Next
    End Sub
End Class
