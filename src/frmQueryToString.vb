''' <summary>
''' Command window tool: turns a query typed on several lines into the Visual Basic string the code
''' uses, e.g. query = "SELECT *" &amp; vbCrLf &amp; "FROM tblItemMaster", each line on its own row with
''' its quotes doubled.
''' </summary>
Public Class frmQueryToString

    Private Function QueryToVBString(ByVal StrQuery As String, ByVal StrVariable As String) As String
        Dim lines As New List(Of String)(Split(Replace(StrQuery, vbCrLf, vbLf), vbLf))
        ' Blank lines at the end would only add empty pieces.
        While lines.Count > 1 AndAlso Trim(lines(lines.Count - 1)) = ""
            lines.RemoveAt(lines.Count - 1)
        End While
        Dim sb As New System.Text.StringBuilder(If(Trim(StrVariable) = "", "", Trim(StrVariable) & " = "))
        For i As Integer = 0 To lines.Count - 1
            sb.Append("""" & Replace(lines(i), """", """""") & """")
            If i < lines.Count - 1 Then sb.Append(" & vbCrLf &" & vbCrLf & Space(8))
        Next
        Return sb.ToString
    End Function

    Private Sub btnConvert_Click(sender As Object, e As EventArgs) Handles btnConvert.Click
        txtVBString.Text = QueryToVBString(txtQuery.Text, txtVariable.Text)
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Try
            If txtVBString.Text = "" Then btnConvert_Click(sender, e)
            If txtVBString.Text <> "" Then Clipboard.SetText(txtVBString.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmQueryToString_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then btnConvert_Click(sender, e)
    End Sub

    Private Sub frmQueryToString_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            ' Query text is taken as typed: no case formatting.
            txtQuery.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
            txtVBString.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
            txtVariable.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
