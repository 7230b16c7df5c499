''' <summary>
''' Colour picker of the settings window. SHOWwITHcOLOR presets it to a colour; after ShowDialog the
''' caller reads the chosen colour from MYColor.BackColor. Cancel (or closing the window) leaves the
''' preset colour there, so the caller keeps what it had.
''' </summary>
Public Class frmColorPallete
    Private mStartColor As Color
    Private mblnChosen As Boolean

    Public Sub SHOWwITHcOLOR(ByVal MyStartColor As Color)
        mStartColor = MyStartColor
        mblnChosen = False
        MYColor.BackColor = MyStartColor
    End Sub

    Private Sub Swatch_Click(sender As Object, e As EventArgs)
        MYColor.BackColor = CType(sender, Label).BackColor
    End Sub

    Private Sub Swatch_DoubleClick(sender As Object, e As EventArgs)
        MYColor.BackColor = CType(sender, Label).BackColor
        btnOK_Click(sender, e)
    End Sub

    Private Sub btnMore_Click(sender As Object, e As EventArgs) Handles btnMore.Click
        Using dlg As New ColorDialog
            dlg.FullOpen = True
            dlg.Color = MYColor.BackColor
            If dlg.ShowDialog(Me) = DialogResult.OK Then MYColor.BackColor = dlg.Color
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        mblnChosen = True
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmColorPallete_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not mblnChosen Then MYColor.BackColor = mStartColor
    End Sub

    Private Sub frmColorPallete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            ' One swatch for each named colour that is not a system colour, built once.
            If flpColors.Controls.Count = 0 Then
                For Each k As KnownColor In [Enum].GetValues(GetType(KnownColor))
                    Dim c As Color = Color.FromKnownColor(k)
                    If c.IsSystemColor OrElse c.A < 255 Then Continue For
                    Dim sw As New Label With {.BackColor = c, .Size = New Size(22, 22), .Margin = New Padding(2), .BorderStyle = BorderStyle.FixedSingle}
                    ToolTip1.SetToolTip(sw, c.Name)
                    AddHandler sw.Click, AddressOf Swatch_Click
                    AddHandler sw.DoubleClick, AddressOf Swatch_DoubleClick
                    flpColors.Controls.Add(sw)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
