''' <summary>
''' Shows a voucher's item grid in a window of its own with every column, hidden ones included, for
''' a full look at the rows. It is a copy: editing here does not touch the voucher.
''' </summary>
Public Class frmGrid
    Public Sub showgrid(ByVal dgv As DataGridView)
        DGVGrid.Rows.Clear()
        DGVGrid.Columns.Clear()
        For Each c As DataGridViewColumn In dgv.Columns
            Dim header As String = If(c.HeaderText <> "", c.HeaderText, c.Name)
            DGVGrid.Columns.Add(c.Name, header)
        Next
        For Each r As DataGridViewRow In dgv.Rows
            If r.IsNewRow Then Continue For
            Dim values(dgv.Columns.Count - 1) As Object
            For i As Integer = 0 To dgv.Columns.Count - 1
                values(i) = If(TypeOf r.Cells(i).Value Is Image, Nothing, r.Cells(i).Value)
            Next
            DGVGrid.Rows.Add(values)
        Next
        DGVGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        Me.Text = "Grid - " & If(dgv.FindForm() IsNot Nothing, dgv.FindForm().Text, dgv.Name)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = frmMDIParent
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)
    End Sub
End Class
