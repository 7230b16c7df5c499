''' <summary>
''' The customer-facing screen, placed by the billing window on the last monitor. The billing window
''' fills it: tab 0 shows the bill being made (items, totals, amount in words, customer points), tab 1
''' the counter-closed message and tab 2 the counter-open message.
''' </summary>
Public Class frmSecondScreen
    ''' <summary>
    ''' On a monitor other than the main one the screen covers that monitor without a frame; on the
    ''' main monitor it stays an ordinary window that can be closed.
    ''' </summary>
    Private Sub frmSecondScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)
        lblCustomer.Font = New Font(My.Settings.FontName, 20, FontStyle.Bold)
        lblBalance.Font = New Font(My.Settings.FontName, 36, FontStyle.Bold)
        lblBalanceCaption.Font = New Font(My.Settings.FontName, 20, FontStyle.Bold)
        lblInwords.Font = New Font(My.Settings.FontName, 14, FontStyle.Italic)
        lblClosed.Font = New Font(My.Settings.FontName, 40, FontStyle.Bold)
        lblOpen.Font = New Font(My.Settings.FontName, 40, FontStyle.Bold)
        DGVItem.Font = New Font(My.Settings.FontName, 16, FontStyle.Regular)
        DGVItem.RowTemplate.Height = 34
        colItemName.FillWeight = 300
        Dim scr As Screen = Screen.FromPoint(Me.Location)
        If Not scr.Primary Then
            Me.FormBorderStyle = FormBorderStyle.None
            Me.Bounds = scr.Bounds
        End If
    End Sub
End Class
