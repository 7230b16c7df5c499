''' <summary>
''' Order assist: lists the party's pending sales-order lines (orders neither converted, cancelled nor
''' on hold, lines with a balance quantity) to pick into the invoice. OK leaves the picked lines in
''' gobjprint.OrderDetails as "ItemID=Qty" entries joined by "/", which the invoice then fills in; any
''' other way out leaves it empty.
''' </summary>
Public Class frmOrderAssist
    ''' <summary>
    ''' Setting DialogResult to None means an OK from an earlier showing does not carry over when
    ''' the form is reused.
    ''' </summary>
    Public Sub SetWindow()
        DialogResult = DialogResult.None
        gobjprint.OrderDetails = ""
        dgvOrders.Rows.Clear()
        lblParty.Text = ""
        lblStatus.Text = ""
    End Sub

    Public Sub FillItems(ByVal PartyID As Long, ByVal PartyName As String)
        gobjprint.OrderDetails = ""
        lblParty.Text = PartyName
        dgvOrders.Rows.Clear()
        Dim rs As New sqlControl
        rs.AddParam("@LedgerID", PartyID)
        ' The filter is on the voucher type's ParentID, so orders of every voucher type under
        ' SalesOrder are listed.
        rs.AddParam("@ParentID", VchTypes.SalesOrder)
        ' A line with no BalQty counts with its full Qty. A line whose blndelete is null or 1 is
        ' kept. Lines come in order of date, then invoice, then serial number.
        rs.Open("select o.InvNo, o.InvDate, i.ItemId, m.ItemCode, m.ItemName, isnull(i.BalQty, i.Qty) as BalQty from tblOrder o inner join tblOrderItem i on i.invid=o.InvId " &
                "inner join tblItemMaster m on m.ItemID=i.ItemId inner join tblVchType v on v.VchTypeID=o.VchTypeID where o.LedgerId=@LedgerID and v.ParentID=@ParentID " &
                "and isnull(o.blnconverted,0)=0 and isnull(o.Cancelled,0)=0 and isnull(o.blnHold,0)=0 and isnull(i.blndelete,1)=1 and isnull(i.BalQty, i.Qty)>0 order by o.InvDate, o.InvId, i.SlNo")
        Do While Not rs.eof
            ' The balance goes into both of the last two cells, so the quantity to bring in starts
            ' at the full balance. InvDate is left blank when it does not parse as a date.
            dgvOrders.Rows.Add(False, rs("InvNo") & "", If(IsDate(rs("InvDate") & ""), Format(CDate(rs("InvDate")), "dd/MMM/yyyy"), ""), rs("ItemId"), rs("ItemCode") & "", rs("ItemName") & "", Val(rs("BalQty") & ""), Val(rs("BalQty") & ""))
            rs.MoveNext()
        Loop
        lblStatus.Text = dgvOrders.Rows.Count & " pending order line(s)"
    End Sub

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        ' EndEdit commits a tick that is still being edited, so it counts toward allPicked.
        dgvOrders.EndEdit()
        ' If every row is ticked, all rows are unticked; otherwise all rows are ticked. An empty
        ' cell reads as False.
        Dim allPicked As Boolean = dgvOrders.Rows.Cast(Of DataGridViewRow).All(Function(r) CBool(r.Cells(colSelect.Index).Value))
        For Each r As DataGridViewRow In dgvOrders.Rows
            r.Cells(colSelect.Index).Value = Not allPicked
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        dgvOrders.EndEdit()
        Dim picked As New List(Of String)
        For Each r As DataGridViewRow In dgvOrders.Rows
            Dim qty As Double = Val(r.Cells(colQty.Index).Value & "")
            ' For example, item 42 with quantity 2.5 gives "42=2.5"; the invariant culture keeps
            ' "." as the decimal mark on any workstation. Rows that are unticked or have a
            ' quantity of zero or less are skipped.
            If CBool(r.Cells(colSelect.Index).Value) AndAlso qty > 0 Then picked.Add(Val(r.Cells(colItemID.Index).Value & "") & "=" & qty.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
        If picked.Count = 0 Then
            MsgBox("Tick the order lines to bring into the invoice", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Two picked lines give, for example, "42=2.5/17=1". Two lines for the same item produce
        ' two entries.
        gobjprint.OrderDetails = String.Join("/", picked)
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gobjprint.OrderDetails = ""
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmOrderAssist_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then btnOK_Click(sender, e)
    End Sub

    Private Sub frmOrderAssist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The window styling spreads the grid's columns evenly; the designed widths are put back.
        Dim widths() As Integer = dgvOrders.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width).ToArray()
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)
        For i As Integer = 0 To widths.Length - 1
            dgvOrders.Columns(i).Width = widths(i)
        Next
    End Sub
End Class
