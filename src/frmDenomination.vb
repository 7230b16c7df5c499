''' <summary>
''' Counts cash by denomination. The denominations come from the Denominations application setting
''' (tblAppSettings). OK writes the breakdown, as "note x count" pairs joined by commas (for example
''' "500x2,100x3"), to Denomination.DenominationString and the total to Denomination.TotalAmount and to
''' the text box in ctlpassed.
''' </summary>
Public Class frmDenomination
    Public ctlpassed As TextBox

    ''' <summary>Lists the denominations with the counts of a saved breakdown; an empty one leaves all counts blank.</summary>
    Public Sub LoadDenomimation(ByVal StrDenomination As String)
        Dim counts As New Dictionary(Of Double, Double)
        For Each part As String In Split(StrDenomination & "", ",")
            Dim pair() As String = Split(part, "x")
            If UBound(pair) = 1 AndAlso Val(pair(0)) > 0 Then counts(Val(pair(0))) = Val(pair(1))
        Next
        Dim notes As New List(Of Double)
        For Each d As String In Split(AppSettingsManage("Denominations", False, "5,10,20,50,100,200,500,2000"), ",")
            If Val(d) > 0 AndAlso Not notes.Contains(Val(d)) Then notes.Add(Val(d))
        Next
        For Each d As Double In counts.Keys
            If Not notes.Contains(d) Then notes.Add(d)
        Next
        notes.Sort()
        notes.Reverse()
        dgvDenomination.Rows.Clear()
        For Each d As Double In notes
            Dim n As Double = If(counts.ContainsKey(d), counts(d), 0)
            dgvDenomination.Rows.Add(d, If(n = 0, "", n.ToString), "")
        Next
        CalcTotal()
    End Sub

    Private Function CalcTotal() As Double
        Dim total As Double = 0
        For Each r As DataGridViewRow In dgvDenomination.Rows
            Dim amount As Double = Val(r.Cells(colDenomination.Index).Value & "") * Val(r.Cells(colCount.Index).Value & "")
            r.Cells(colAmount.Index).Value = If(amount = 0, "", Format(amount, DCSApp.GBizAmt))
            total += amount
        Next
        lblTotal.Text = Format(total, DCSApp.GBizAmt)
        Return total
    End Function

    Private Sub dgvDenomination_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDenomination.CellEndEdit
        CalcTotal()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        dgvDenomination.EndEdit()
        Dim total As Double = CalcTotal()
        Dim parts As New List(Of String)
        For Each r As DataGridViewRow In dgvDenomination.Rows
            Dim n As Double = Val(r.Cells(colCount.Index).Value & "")
            If n <> 0 Then parts.Add(Val(r.Cells(colDenomination.Index).Value & "").ToString(System.Globalization.CultureInfo.InvariantCulture) & "x" & n.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
        Denomination.DenominationString = String.Join(",", parts)
        Denomination.TotalAmount = total.ToString(System.Globalization.CultureInfo.InvariantCulture)
        If ctlpassed IsNot Nothing Then ctlpassed.Text = Denomination.TotalAmount
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>The window is shown again for every count; the last count's result must not carry over.</summary>
    Private Sub frmDenomination_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then DialogResult = DialogResult.None
    End Sub

    Private Sub frmDenomination_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then btnOK_Click(sender, e)
    End Sub

    Private Sub frmDenomination_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)
        lblTotal.Font = New Font(My.Settings.FontName, 18, FontStyle.Bold)
        If dgvDenomination.Rows.Count = 0 Then LoadDenomimation("")
    End Sub
End Class
