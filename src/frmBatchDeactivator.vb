''' <summary>
''' Lists item stock batches that belong to active item masters, narrowed by search text and a
''' display-style choice, and lets the user set their ActiveStatus in bulk. cmdShow_Click rebuilds
''' the grid through loadcontrol, then inserts an unbound checkbox column just before the last (raw
''' ActiveStatus) column and ticks it from that value. The activate, deactivate and save handlers
''' read rows by position, join the stock IDs into an IN list and run UPDATEs through the shared Cn,
''' then call cmdShow_Click again to reload. Every action checks the "BatchDeactivator" permission
''' first and relies on the column layout cmdShow_Click leaves behind.
''' </summary>
Public Class frmBatchDeactivator
    ''' <summary>
    ''' Shared SQL connection used by every update; its RecordCount is read right after each Execute
    ''' to decide whether to notify and log.
    ''' </summary>
    Dim Cn As New sqlControl
    Dim BlnSrate1 As Boolean
    Dim BlnSrate2 As Boolean
    Dim BlnSrate3 As Boolean
    Dim BlnSrate4 As Boolean
    Dim BlnSrate5 As Boolean
    Dim StrSrate1 As String
    Dim StrSrate2 As String
    Dim StrSrate3 As String
    Dim StrSrate4 As String
    Dim StrSrate5 As String
    Private Sub dgvItem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItem.CellContentClick
        ' Forwards content clicks, such as checkbox toggles, to the CellValueChanged handler, so
        ' logic placed there also runs on a click.
        dgvItem_CellValueChanged(sender, e)

    End Sub

    Private Sub frmBatchDeactivator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mylang As New mylanguage
        Try


            mylang.SetLanguageinForm(Me)
            ' Selects the first display style; the grid itself stays empty until Show is pressed
            ' or Enter is hit in the search box.
            cmbDisplayStyle.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        '=================color fucntion=============
        txtSearch.Focus()
        Dim mycolor As New WindowStyles
        mycolor.changewindowColor(Me)
    End Sub

    ''' <summary>
    ''' Deactivates every listed row, whatever its checkbox says.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        Try

            If Not CheckUserPermission(UserActivity.new_Entry, "BatchDeactivator") Then
                Exit Sub
            End If


            If dgvItem.Rows.Count <= 0 Then
                MsgBox("No Items to deactivate", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The button and grid stay disabled while the update runs and are re-enabled on both
            ' the normal and the exception path.
            Button1.Enabled = False
            dgvItem.Enabled = False
            If MsgBox("Do you want to deactivate all listed items. Once deactivated it won't list in transaction windows. are you sure", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim J As Integer = 0
                ' The list is seeded with -1 so the IN clause is never empty; "-1" is two
                ' characters long, so the Len > 2 test below passes only once a real ID has been
                ' appended.
                Dim ItemStockID As String = "-1"
                Dim ItemStockID2 As String = ""
                For Each row As DataGridViewRow In dgvItem.Rows
                    ' Column 2 is read as the ItemStockID; Val turns a blank or non-numeric cell
                    ' into 0. Two rows holding 15 and 22 give "-1,15,22".
                    ItemStockID += "," & Val(dgvItem.Rows(J).Cells(2).Value).ToString
                    ' Column 4 values are joined with " , " only for the user log, which myleft
                    ' cuts to 1400 characters.
                    ItemStockID2 = ItemStockID2 & " , " & dgvItem.Rows(J).Cells(4).Value
                    J += 1
                Next
                If Len(ItemStockID) > 2 Then

                    Cn.Execute("Update tblitemstock set ActiveStatus =0 where ItemStockId in(" & ItemStockID & ")")
                    ' The notification and log entry appear only when the UPDATE reports affected
                    ' rows.
                    If Cn.RecordCount > 0 Then
                        NotifyIcon("Deactivated", "Deactivated " & Cn.RecordCount & " Items ", 5000)
                        ' The catch below only re-enables the controls, so a failed update shows
                        ' no message.
                        writeuserlog(UserActivity.UpdateEntry, myleft(ItemStockID2, 1400), "Batch deactivated", 0, 0, CStr(0), 0, "Batch Deactivator")

                    End If

                End If

                lblHelp.Text = "Finished"
                ' Reloads the grid so the current filter reflects the new statuses.
                cmdShow_Click(Nothing, Nothing)


            End If
            Button1.Enabled = True
            dgvItem.Enabled = True
        Catch ex As Exception
            Button1.Enabled = True
            dgvItem.Enabled = True
        End Try

    End Sub




    ''' <summary>
    ''' Same flow as Button1_Click but sets ActiveStatus to 1 for every listed row.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click


        Try

            If Not CheckUserPermission(UserActivity.new_Entry, "BatchDeactivator") Then
                Exit Sub
            End If


            If dgvItem.Rows.Count <= 0 Then
                MsgBox("No Items to activate", MsgBoxStyle.Information)
                Exit Sub
            End If
            Button2.Enabled = False
            dgvItem.Enabled = False
            If MsgBox("Do you want to Activate all listed items. Once Activated it will list in transaction windows. are you sure to proceed", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim J As Integer = 0
                Dim ItemStockID As String = "-1"
                Dim ItemStockID2 As String = ""

                For Each row As DataGridViewRow In dgvItem.Rows
                    ItemStockID += "," & Val(dgvItem.Rows(J).Cells(2).Value).ToString
                    ItemStockID2 = ItemStockID2 & " , " & dgvItem.Rows(J).Cells(4).Value
                    J += 1

                Next
                If Len(ItemStockID) > 2 Then

                    Cn.Execute("Update tblitemstock set ActiveStatus =1 where ItemStockId in(" & ItemStockID & ")")
                End If

                lblHelp.Text = "Finished"
                ' Rows is known to be non-empty here, so Execute has always run and RecordCount
                ' belongs to this UPDATE.
                If Cn.RecordCount > 0 Then
                    NotifyIcon("Activated", "Activated " & Cn.RecordCount & " Items ", 5000)
                    writeuserlog(UserActivity.UpdateEntry, myleft(ItemStockID2, 1400), "Batch Activated", 0, 0, CStr(0), 0, "Batch Deactivator")

                End If
                cmdShow_Click(Nothing, Nothing)
            End If
            Button2.Enabled = True
            dgvItem.Enabled = True
        Catch ex As Exception
            Button2.Enabled = True
            dgvItem.Enabled = True
        End Try

    End Sub

    Private Sub btnClose_Click_1(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click

        Try

            ' Listing needs only the DisplayWindow right, while the status changes need new_Entry.
            If Not CheckUserPermission(UserActivity.DisplayWindow, "BatchDeactivator") Then
                Exit Sub
            End If

            Dim Sqls As String
            Dim StrCondition As String = ""
            If txtSearch.Text <> "" Then
                ' Matches against code, name and batch concatenated, so a search may hit text that
                ' spans the join, for example the end of a code plus the start of a name. Single
                ' quotes are doubled to keep the literal intact.
                StrCondition = " and  dbo.tblItemMaster.ItemCode + dbo.tblItemMaster.ItemName + dbo.tblItemStock.BatchUnique like '%" & txtSearch.Text.Replace("'", "''") & "%' "
            End If


            Cursor = Cursors.AppStarting
            cmdShow.Enabled = False

            Dim filter As String = ""

            ' The combo text is compared in upper case; text matching no case leaves the filter
            ' empty, which lists the same rows as "<ALL ITEMS>".
            Select Case cmbDisplayStyle.Text.ToUpper
                Case "<ALL ITEMS>"
                    filter = ("")
                Case "Orphan Batches".ToUpper
                    ' Orphan batches are stock rows whose BatchUnique never appears in
                    ' tblItemHistory.
                    filter = "and  ItemStockID in(SELECT  [ItemStockID]   FROM [tblItemStock]   where BatchUnique  not in(Select BatchUnique from tblItemHistory)) "
                Case "Negative /Zero Qty Batches".ToUpper
                    filter = (" and isnull(tblItemStock.qty,0)<=0 ")
                Case "Active Batches".ToUpper
                    filter = (" and isnull(tblItemStock.ActiveStatus,0)=1 ")
                Case "Deactive Batches".ToUpper
                    filter = (" and isnull(tblItemStock.ActiveStatus,0)=0 ")

            End Select


            ' Rates are rounded to DCSApp.GQtydecimal places, and only batches of items whose
            ' master is active are listed. ActiveStatus is selected last so it becomes the grid's
            ' final column.
            Sqls = " SELECT        TOP (100) PERCENT dbo.tblItemMaster.ItemID, dbo.tblItemStock.ItemStockID,  dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName,dbo.tblItemStock.BatchUnique,tblItemStock.Qty, 
                    CONVERT(DECIMAL(20,  " & DCSApp.GQtydecimal & "), dbo.tblItemStock.Prate ) as Prate, CONVERT(DECIMAL(20,  " & DCSApp.GQtydecimal & "), dbo.tblItemStock.Crate ) as Crate,CONVERT(DECIMAL(20,  " & DCSApp.GQtydecimal & "), dbo.tblItemStock.MRP ) as MRP,tblItemStock.ActiveStatus " &
                    " FROM            dbo.tblItemMaster INNER JOIN                          dbo.tblItemStock ON dbo.tblItemMaster.ItemID = dbo.tblItemStock.ItemID " &
                    " WHERE   (dbo.tblItemMaster.ActiveStatus = 1) " & StrCondition & filter & "   ORDER BY dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName "


            ' Columns are cleared too, because loadcontrol rebuilds them from the query and the
            ' checkbox column is added again below.
            dgvItem.Rows.Clear()
            dgvItem.Columns.Clear()

            loadcontrol(dgvItem, Sqls, False, False)

            If dgvItem.Rows.Count > 0 Then

                Dim cbcol As New DataGridViewCheckBoxColumn()
                ' Inserting at Count-1 puts the checkbox just before the raw ActiveStatus column.
                ' Every other handler finds the checkbox at Count-2 and the raw value at Count-1.
                dgvItem.Columns.Insert(dgvItem.Columns.Count - 1, cbcol)
                dgvItem.Columns(1).Visible = False
                dgvItem.Columns(2).Visible = False

                dgvItem.Columns(dgvItem.Columns.Count - 1).Visible = False
                dgvItem.Columns(dgvItem.Columns.Count - 2).HeaderText = "Active Status"

                dgvItem.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
                Dim j As Integer = 0
                For Each row As DataGridViewRow In dgvItem.Rows
                    ' A raw value of 1 ticks the box; 0, null or anything else leaves it unticked.
                    dgvItem(dgvItem.Columns.Count - 2, j).Value = IIf(Val(dgvItem(dgvItem.Columns.Count - 1, j).Value) = 1, CheckState.Checked, CheckState.Unchecked)
                    j = j + 1
                Next
            End If

            dgvItem.Focus()
            Cursor = Cursors.Default
            dgvItem.Cursor = Cursors.Default
            cmdShow.Enabled = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Cursor = Cursors.Default
            cmdShow.Enabled = True
            dgvItem.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies each row's checkbox: ticked rows are activated and all others deactivated, in two
    ''' separate UPDATEs.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            Cursor = Cursors.WaitCursor
            If Not CheckUserPermission(UserActivity.new_Entry, "BatchDeactivator") Then
                Cursor = Cursors.Default
                Exit Sub
            End If


            If dgvItem.Rows.Count <= 0 Then
                MsgBox("No Items to activate", MsgBoxStyle.Information)
                Cursor = Cursors.Default
                Exit Sub
            End If

            Dim ActivateCount As Long = 0
            Dim DeactivateCount As Long = 0
            Button2.Enabled = False
            dgvItem.Enabled = False
            If MsgBox("Do you want to change active statuses of all listed items. Once Activated it will list in transaction windows else vice versa. Are you sure to proceed", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim J As Integer = 0
                Dim ItemStockID As String = "-1"
                Dim DeItemStockID As String = "-1"
                Dim ItemStockID2 As String = ""
                Dim DeItemStockID2 As String = ""

                For Each row As DataGridViewRow In dgvItem.Rows
                    ' The cell may still hold the CheckState set by cmdShow_Click or a Boolean
                    ' after the user edits it, so 1, Checked and True all count as active.
                    If row.Cells(dgvItem.Columns.Count - 2).Value = 1 Or row.Cells(dgvItem.Columns.Count - 2).Value = CheckState.Checked Or row.Cells(dgvItem.Columns.Count - 2).Value = True Then
                        ItemStockID += "," & Val(row.Cells(2).Value).ToString
                        ItemStockID2 = ItemStockID2 & " , " & row.Cells(4).Value
                        ActivateCount += 1
                    Else
                        DeItemStockID += "," & Val(row.Cells(2).Value).ToString
                        DeItemStockID2 = DeItemStockID2 & " , " & row.Cells(4).Value
                        DeactivateCount += 1
                    End If
                    J += 1

                Next
                ' Each list starts at "-1" and is updated only if it gained an ID. If every row is
                ' ticked, only the activate UPDATE runs.
                If Len(ItemStockID) > 2 Then

                    Cn.Execute("Update tblitemstock set ActiveStatus =1 where ItemStockId in(" & ItemStockID & ")")
                    If Cn.RecordCount > 0 Then
                        ' The message shows the number of rows counted in the loop, not
                        ' Cn.RecordCount.
                        NotifyIcon("Activated", "Activated " & ActivateCount & " Items ", 5000)
                        writeuserlog(UserActivity.UpdateEntry, myleft(ItemStockID2, 1400), "Batch Activated", 0, 0, CStr(0), 0, "Batch Deactivator")

                    End If
                End If

                If Len(DeItemStockID) > 2 Then

                    Cn.Execute("Update tblitemstock set ActiveStatus =0 where ItemStockId in(" & DeItemStockID & ")")
                    If Cn.RecordCount > 0 Then
                        NotifyIcon("DeActivated", "DeActivated " & DeactivateCount & " Items ", 5000)
                        writeuserlog(UserActivity.UpdateEntry, myleft(DeItemStockID2, 1400), "Batch deactivated", 0, 0, CStr(0), 0, "Batch Deactivator")

                    End If
                End If

                lblHelp.Text = "Finished"
                ' The reload resets every checkbox to the status now stored in the database.
                cmdShow_Click(Nothing, Nothing)
            End If
            Button2.Enabled = True
            dgvItem.Enabled = True
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Button2.Enabled = True
            dgvItem.Enabled = True
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub cmbDisplayStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDisplayStyle.SelectedIndexChanged

    End Sub

    Private Sub dgvItem_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItem.CellValueChanged

    End Sub
    ''' <summary>
    ''' Writes the status of the grid's current row, taken from its checkbox cell: 1 when the value
    ''' equals True, otherwise 0. The ItemStockID argument picks the database row. Returns True only
    ''' when the UPDATE affected a row; after an exception the function ends without a Return, so it
    ''' gives False.
    ''' </summary>
    Private Function SetAtiveStatus(ByVal ItemStockID As Long, ByVal ActiveStatus As Integer) As Boolean
        Try
            If Not CheckUserPermission(UserActivity.new_Entry, "BatchDeactivator") Then
                Return False
            End If

            dgvItem.Enabled = False
            Cursor = Cursors.AppStarting
            ' DoEvents lets the disabled grid and cursor repaint before the blocking UPDATE.
            Application.DoEvents()

            Cn.Execute("Update tblitemstock set ActiveStatus =" & Val(IIf(dgvItem.Rows(dgvItem.CurrentCell.RowIndex).Cells(dgvItem.Columns.Count - 2).Value = True, 1, 0)) & " where ItemStockId = " & ItemStockID)
            dgvItem.Enabled = True
            Application.DoEvents()
            Cursor = Cursors.Default

            If Cn.RecordCount > 0 Then

                Return True
            End If
            Return False

        Catch ex As Exception
            dgvItem.Enabled = True
            Application.DoEvents()
            Cursor = Cursors.Default
        End Try
    End Function


    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' The permission is checked on every key press before Enter is tested.
        If Not CheckUserPermission(UserActivity.DisplayWindow, "BatchDeactivator") Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            cmdShow_Click(Nothing, Nothing)
        End If

    End Sub



    Private Sub dgvItem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItem.CellClick

    End Sub

    Private Sub cmdShow_KeyDown(sender As Object, e As KeyEventArgs) Handles cmdShow.KeyDown

    End Sub

    Private Sub frmBatchDeactivator_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape asks for confirmation and then disposes the form rather than calling Close.
            If MsgBox("Do you want to close this window ", vbYesNo) = vbYes Then
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub dgvItem_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItem.CellEndEdit

    End Sub

    Private Sub dgvItem_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvItem.CurrentCellDirtyStateChanged

    End Sub
End Class
