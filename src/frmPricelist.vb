''' <summary>
''' Price list updator: lists the items' batches with their rate in one price list and writes new
''' rates back. Price lists 1 to 5 are tblItemStock.Srate1 to Srate5 and price list 6 is MRP, as the
''' voucher windows read them; only the base unit rows (UnitID 0) that the item master shows are
''' listed. A new rate is typed in the grid or worked out from a base rate and a percentage.
''' </summary>
Public Class frmPricelist
    ' The rate column the grid was loaded from; Save writes to this one.
    Private mRateColumn As String = ""
    ''' <summary>
    ''' Stays False while Load fills the combos, so their change events do not reload the grid
    ''' before Load's own LoadItems call.
    ''' </summary>
    Private mblnLoaded As Boolean

    Private Function RateColumn() As String
        ' Returns "" when nothing is selected or the PLID is outside 1 to 6, for example PLID 7.
        ' LoadItems then leaves the grid empty and Save does nothing.
        If cmbPriceList.SelectedIndex < 0 Then Return ""
        Dim PLID As Long = cmbPriceList.ItemData(cmbPriceList.SelectedIndex)
        If PLID >= 1 And PLID <= 5 Then Return "Srate" & PLID
        If PLID = 6 Then Return "MRP"
        Return ""
    End Function

    Private Sub LoadItems()
        Try
            ' This is set before the grid is cleared, so an unmapped price list leaves both an
            ' empty grid and an empty mRateColumn, and the empty mRateColumn blocks Save.
            mRateColumn = RateColumn()
            dgvItems.Rows.Clear()
            If mRateColumn = "" Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim rs As New sqlControl
            rs.AddParam("@CategoryID", If(cmbCategory.SelectedIndex < 0, 0, cmbCategory.ItemData(cmbCategory.SelectedIndex)))
            ' The wildcards on both sides give a contains match on name or code; an empty search
            ' box becomes "%%" and lists everything.
            rs.AddParam("@Search", "%" & Trim(txtSearch.Text) & "%")
            rs.Open("SELECT s.ItemStockID, m.ItemCode, m.ItemName, s.BatchUnique, s.Prate, s.Crate, s.MRP, s." & mRateColumn & " AS CurrentRate " &
                    "FROM tblItemStock s INNER JOIN tblItemMaster m ON m.ItemID = s.ItemID " &
                    "WHERE s.UnitID = 0 AND (@CategoryID = 0 OR m.CategoryID = @CategoryID) AND (m.ItemName LIKE @Search OR m.ItemCode LIKE @Search) " &
                    "ORDER BY m.ItemName, s.BatchUnique")
            Do While Not rs.eof
                ' The last cell is the empty New Rate, which Save skips until Apply or the user
                ' fills it.
                dgvItems.Rows.Add(rs("ItemStockID"), rs("ItemCode") & "", rs("ItemName") & "", rs("BatchUnique") & "", Val(rs("Prate") & ""), Val(rs("Crate") & ""), Val(rs("MRP") & ""), Val(rs("CurrentRate") & ""), "")
                rs.MoveNext()
            Loop
            colCurrentRate.HeaderText = cmbPriceList.Text
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        LoadItems()
    End Sub

    Private Sub cmbPriceList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPriceList.SelectedIndexChanged, cmbCategory.SelectedIndexChanged
        If mblnLoaded Then LoadItems()
    End Sub

    ''' <summary>New rate of every listed row = base rate + base rate x percentage / 100 (a negative percentage lowers it).</summary>
    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ' Choose is 1-based: index 0 is current rate, 1 is Prate, 2 is Crate and 3 is MRP. With no
        ' selection the index is -1, so Choose(0) returns Nothing and the next line falls back to
        ' the current rate.
        Dim baseCol As DataGridViewColumn = Choose(cmbRateBase.SelectedIndex + 1, colCurrentRate, colPrate, colCrate, colMRP)
        If baseCol Is Nothing Then baseCol = colCurrentRate
        ' Rounds to DCSApp.Gdecimal places when that is positive, otherwise to 2.
        Dim intDecimals As Integer = If(Val(DCSApp.Gdecimal & "") > 0, CInt(Val(DCSApp.Gdecimal & "")), 2)
        For Each r As DataGridViewRow In dgvItems.Rows
            Dim dblBase As Double = Val(r.Cells(baseCol.Index).Value & "")
            ' For example, base 120 with 10 gives 132, and with -5 gives 114. This overwrites
            ' every row's New Rate, including rates typed by hand.
            r.Cells(colNewRate.Index).Value = Math.Round(dblBase + dblBase * Val(txtPercent.Text) / 100, intDecimals)
        Next
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim cn As New sqlControl
        Try
            dgvItems.EndEdit()
            If mRateColumn = "" Then Exit Sub
            Dim intCount As Integer = 0
            Me.Cursor = Cursors.WaitCursor
            ' All updates share one transaction, so a failure on any row rolls back every row
            ' already written in this save.
            cn.BeginTrans = True
            For Each r As DataGridViewRow In dgvItems.Rows
                If Trim(r.Cells(colNewRate.Index).Value & "") = "" Then Continue For
                ' Text that is not numeric reads as 0, so it is written as a zero rate unless the
                ' current rate is already 0.
                Dim dblRate As Double = Val(r.Cells(colNewRate.Index).Value & "")
                ' An unchanged rate is skipped, so intCount counts only real changes.
                If dblRate = Val(r.Cells(colCurrentRate.Index).Value & "") Then Continue For
                cn.AddParam("@Rate", dblRate)
                cn.AddParam("@ItemStockID", Val(r.Cells(colItemStockID.Index).Value & ""))
                cn.Execute("UPDATE tblItemStock SET " & mRateColumn & " = @Rate WHERE ItemStockID = @ItemStockID")
                ' A non-empty cn.Exception jumps to the Catch, which rolls back the transaction.
                If cn.Exception <> "" Then Throw New Exception("Unable to update to  Database tables" & cn.Exception)
                intCount += 1
            Next
            cn.CommitTrans = True
            Me.Cursor = Cursors.Default
            MessageBox.Show(intCount & " rate(s) of " & cmbPriceList.Text & " updated.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reloading shows the saved rates as current and clears the New Rate column.
            LoadItems()
        Catch ex As Exception
            cn.RollbackTrans = True
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPricelist_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F5 saves, the same as the Save button.
        If e.KeyCode = Keys.F5 Then btnSave_Click(sender, e)
    End Sub

    Private Sub frmPricelist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            loadcontrol(cmbPriceList, "Select PLID, PriceListName from tblPriceList where ActiveStatus=1 order by PLID", False, False, False, False)
            ' Item data 0 matches the "@CategoryID = 0" test in LoadItems.
            cmbCategory.AddItem("<ALL>", 0)
            loadcontrol(cmbCategory, "Select CategoryID, Category from tblCategories order by Category", False, True, False, False)
            cmbCategory.SelectedIndex = 0
            ' This order must match the Choose order in btnApply_Click.
            cmbRateBase.Items.AddRange(New Object() {"Current Rate", "Purchase Rate", "Cost Rate", "MRP"})
            cmbRateBase.SelectedIndex = 0
            mblnLoaded = True
            LoadItems()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
