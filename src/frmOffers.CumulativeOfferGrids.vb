Partial Public Class frmOffers
    Inherits Form

    Private Sub txtnoqtyoffer_TextChanged(sender As Object, e As EventArgs) Handles txtnoqtyoffer.TextChanged
        Try
            ' Re-runs the offer-type handler so anything it derives is recalculated whenever this
            ' quantity changes.
            cboTypeofoffer_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub dgvSubMenu_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvSubMenu.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                mdlMain.NotifyIcon("", "Please focus to search text box. you cant click enter from here", 5000)
                Dim mindex As Integer
                ' The first cell of the selected row holds the itemstockid. Val returns 0 for
                ' non-numeric text, so a bad cell looks up id 0 instead of throwing.
                mindex = Val(dgvSubMenu.Rows(dgvSubMenu.SelectedCells(0).RowIndex).Cells(0).Value.ToString)
                ' IntSerach picks the target box: 1 fills the selling item, 2 fills the offer
                ' item. Any other value fills neither, but Enter is still sent.
                If IntSerach = 1 Then
                    txtSellingitem.Text = GetTableValue("tblItemStock", "batchunique", "where itemstockid=" & mindex)
                    txtSellingitem.Focus()
                End If
                If IntSerach = 2 Then
                    txtofferitem.Text = GetTableValue("tblItemStock", "batchunique", "where itemstockid=" & mindex)
                    txtofferitem.Focus()

                End If
                ' Focus has already moved to the filled text box, so this Enter runs that box's
                ' own Enter handling as if the user pressed it there.
                SendKeys.Send("{ENTER}")
            Catch ex As Exception

            End Try
            ' Stops the grid's default Enter behaviour of moving to the next row, so the selection
            ' is not shifted after the item has been picked.
            e.SuppressKeyPress = True
        End If
    End Sub


    Private Sub frmOffers_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' The panel takes the lower part of the form: its top is at 45% of the height and it
            ' is 45% tall. A form 800 high gives top 360, height 360 and bottom 720.
            panelsearch.Top = Me.Height * 0.45
            ' With Left at 10, subtracting 30 leaves about 20 pixels at the right edge.
            panelsearch.Width = Me.Width - 30
            panelsearch.Height = Me.Height * 0.45
            panelsearch.Left = 10

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub btnTimeBoundary_Click(sender As Object, e As EventArgs) Handles btnTimeBoundary.Click
        If PanelBoundaries.Visible = True Then
            PanelBoundaries.Visible = False
            PanelBoundaries.SendToBack()
        Else
            PanelBoundaries.BringToFront()
            PanelBoundaries.Show()
            mdlMain.NotifyIcon("Warning", "Time and Day Boundaries work for Single Bill Offers only", 5000)
            PanelBoundaries.BringToFront()
        End If
    End Sub

    Private Sub btnDayBoundary_Click(sender As Object, e As EventArgs) Handles btnDayBoundary.Click
        If PanelBoundaries.Visible = True Then
            PanelBoundaries.Visible = False
            PanelBoundaries.SendToBack()
        Else

            PanelBoundaries.Show()
            mdlMain.NotifyIcon("Warning", "Time and Day Boundaries work for Single Bill Offers only", 5000)
            PanelBoundaries.BringToFront()
        End If
    End Sub
    Private Sub btnBoundary_Click(sender As Object, e As EventArgs) Handles btnBoundary.Click
        Try

            If chkSetTimeBoundary.Checked = True Then
                ' The 24-hour format keeps the range unambiguous, for example "09:00:00 -
                ' 17:30:00".
                btnTimeBoundary.Text = Format(dtpBoundaryFromTime.Value, "HH:mm:ss") & " - " & Format(dtpBoundaryToTime.Value, "HH:mm:ss")
            Else
                btnTimeBoundary.Text = "None"
            End If

            Dim MyOutput As String = ""
            ' An empty result means no weekday is selected, and that is shown as "None".
            MyOutput = GetSetDayBoundary(True, "")

            If MyOutput = "" Then
                btnDayBoundary.Text = "None"
            Else
                btnDayBoundary.Text = MyOutput
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' This sits outside the Try, so the panel closes even when building the captions fails.
        PanelBoundaries.Hide()
    End Sub

    Private Sub GetItemId(Currow As Integer)
        Try
            Dim ItemId As Integer = DGVItemWiseLaw.Rows(Currow).Cells(0).Value
            ' Column 3's Tag carries the item id next to the MRP value shown in that cell.
            DGVItemWiseLaw.Rows(Currow).Cells(3).Tag = 0
            DGVItemWiseLaw.Rows(Currow).Cells(3).Tag = ItemId
            ' Only stock rows with UnitId 0 are read. When none exist, rate and MRP are shown as
            ' 0.
            rs.Open("Select top 1 PRate, MRP from tblItemStock where UnitId = 0  and ItemId=" & ItemId)
            If rs.RecordCount > 0 Then
                DGVItemWiseLaw.Rows(Currow).Cells(2).Value = rs!Prate
                DGVItemWiseLaw.Rows(Currow).Cells(3).Value = rs!MRP
            Else
                DGVItemWiseLaw.Rows(Currow).Cells(2).Value = 0
                DGVItemWiseLaw.Rows(Currow).Cells(3).Value = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub GetCategoryId(Currow As Integer)
        Try
            ' Appending "" turns a Nothing cell into an empty string, and doubling quotes keeps a
            ' name containing an apostrophe valid inside the SQL literal.
            Dim CatgeoryId As Integer = Val(GetTableValue("tblCategories", "CategoryID", " Where Category ='" & Replace(DGVCategoryWiseLaw.Rows(Currow).Cells(0).Value & "", "'", "''") & "'"))
            DGVCategoryWiseLaw.Rows(Currow).Cells(1).Tag = 0
            DGVCategoryWiseLaw.Rows(Currow).Cells(1).Tag = CatgeoryId
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub DVGItemWiseLaw_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        CurRowPos = e.RowIndex

        Dim cur As String = ""
        cur = DGVItemWiseLaw.CurrentCell.Value
    End Sub
    Private Sub LoadNewItem()
        Try
            ' Index 0 is removed twice because the second column shifts into index 0 after the
            ' first removal. The two combo columns are then inserted at 0 and 1, which is where
            ' other handlers expect them.
            DGVItemWiseLaw.Columns.Remove(DGVItemWiseLaw.Columns(0))
            DGVItemWiseLaw.Columns.Remove(DGVItemWiseLaw.Columns(0))


            Dim catColumn2 As New DataGridViewComboBoxColumn()
            Dim catColumn3 As New DataGridViewComboBoxColumn()

            With catColumn2
                bs.Open("Select distinct ItemId, ItemCode from tblItemMaster where activestatus=1 order by ItemCode")
                .DataSource = bs.bsData
                .DisplayMember = "ItemCode"
                .ValueMember = "ItemId"
                .HeaderText = "ItemCode"
                .Name = "ItemCode"
            End With
            DGVItemWiseLaw.Columns.Insert(0, catColumn2)

            With catColumn3
                bsB.Open("Select distinct ItemId,ItemName from tblItemMaster where activestatus=1 order by ItemName")
                .DataSource = bsB.bsData
                .DisplayMember = "ItemName"
                .ValueMember = "ItemId"
                .HeaderText = "ItemName"
                .Name = "ItemName"
            End With
            DGVItemWiseLaw.Columns.Insert(1, catColumn3)
            ' Leaves one empty row ready for entry after the columns are rebuilt.
            DGVItemWiseLaw.Rows.Add()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub loadItem()

        Try
            Dim rs As New sqlControl
            Dim cmb As New DataGridViewComboBoxCell
            Dim cmby As New DataGridViewComboBoxCell
            ' The query is run again for every row, so each row's combo gets the full list of
            ' active items.
            For counts = 0 To DGVItemWiseLaw.Rows.Count - 1
                cmb = CType(DGVItemWiseLaw.Rows(counts).Cells(0), DataGridViewComboBoxCell)
                cmby = CType(DGVItemWiseLaw.Rows(counts).Cells(1), DataGridViewComboBoxCell)
                cmb.Items.Clear()
                rs.Open("Select distinct ItemCode, iTEMnAME from tblItemMaster where activestatus=1 order by ItemCode")
                Do While Not rs.eof
                    ' Codes and names are added from the same rows in ItemCode order, so the two
                    ' lists line up position by position.
                    cmb.Items.Add(rs("ItemCode"))
                    cmby.Items.Add(rs("ITEMnAME"))
                    rs.MoveNext()
                Loop
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub loadItemName()

        Try
            Dim rs As New sqlControl
            Dim cmb As New DataGridViewComboBoxCell
            For counts = 0 To DGVItemWiseLaw.Rows.Count - 1
                cmb = CType(DGVItemWiseLaw.Rows(counts).Cells(1), DataGridViewComboBoxCell)
                cmb.Items.Clear()
                rs.Open("Select distinct ItemId ,ItemName from tblItemMaster where activestatus=1 order by ItemName")
                Do While Not rs.eof
                    cmb.Items.Add(rs("ItemName"))
                    rs.MoveNext()
                Loop
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub DVGItemWiseLaw_CellLeave(sender As Object, e As DataGridViewCellEventArgs)
        Try
            Dim cur As String = ""

            cur = DGVItemWiseLaw.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            If e.ColumnIndex = 0 Then
                GetItemId(e.RowIndex)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub DVGCategoryWiseLaw_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        CurRowPos = e.RowIndex

        Dim cur As String = ""
        cur = DGVCategoryWiseLaw.CurrentCell.Value
        ' Categories are loaded only when the clicked column-0 cell is empty. Clearing the items
        ' would otherwise drop a value that is already chosen.
        If cur = Nothing And e.ColumnIndex = 0 Then
            LoadCate()
        End If
    End Sub
    Private Sub LoadCate()
        Try
            Dim rs As New sqlControl
            Dim cmb As New DataGridViewComboBoxCell
            For counts = 0 To DGVCategoryWiseLaw.Rows.Count - 1
                cmb = CType(DGVCategoryWiseLaw.Rows(counts).Cells(0), DataGridViewComboBoxCell)
                cmb.Items.Clear()
                rs.Open("Select distinct CategoryID ,Category from tblCategories  order by Category")
                Do While Not rs.eof
                    cmb.Items.Add(rs("Category"))
                    rs.MoveNext()
                Loop
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub DVGCategoryWiseLaw_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub DGVCategoryWiseLaw_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVCategoryWiseLaw.CellEnter
        Try

            Dim cur As String = ""
            cur = DGVCategoryWiseLaw.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If e.ColumnIndex = 0 Then
                GetCategoryId(e.RowIndex)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub DVGCategoryWiseLaw_CellLeave(sender As Object, e As DataGridViewCellEventArgs)
        Try

            Dim cur As String = ""

            cur = DGVCategoryWiseLaw.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            If e.ColumnIndex = 0 Then
                GetCategoryId(e.RowIndex)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub DVGItemWiseLaw_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub DGVItemWiseLaw_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItemWiseLaw.CellEnter
        Try

            Dim cur As String = ""
            cur = DGVItemWiseLaw.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If e.ColumnIndex = 0 Then
                GetItemId(e.RowIndex)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub txtItem_Invalidated(sender As Object, e As InvalidateEventArgs) Handles txtItem.Invalidated

    End Sub

    Private Sub txtItem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItem.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.F3 Then
                If FillItemPO(txtItem.Text.ToString) = True Then

                Else
                    frmSubwindow.Show()
                    With frmSubwindow
                        .MdiParent = frmMDIParent
                        Dim id As Integer
                        id = Val(txtItem.Tag)
                        .CONTROLPASSED = txtItem
                        .frmOffers = Me
                    End With
                    frmSubwindow.SetFormType(Me, "", "ITEMMASTER", 0)
                    frmSubwindow.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub txtItem_TextChanged(sender As Object, e As EventArgs) Handles txtItem.TextChanged
        Dim cntl As Control = Me.ActiveControl
        ' The search only runs while txtItem has focus, so filling the box from code (as the grid
        ' click does) does not open the lookup.
        If cntl.Name <> txtItem.Name Then
            Exit Sub
        End If

        Try
            Dim s As TextBox = sender
            If mytrans.IntSmartSearchBehavourMode = 0 Then
                ShowSubWindow(s.Text)
            ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
                If dgvSubMenu.Visible = True Then
                    ShowSubWindow(s.Text)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Try
            ' Clearing the text also clears the Tag, so a stale item id is not saved with an empty
            ' name. Val of "" is 0.
            If txtItem.Text.Length = 0 Then
                txtItem.Text = ""
                txtItem.Tag = ""
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnAddCum_Click(sender As Object, e As EventArgs) Handles btnAddCum.Click
        Try
            If txtItem.Text = "" Then
                Dim shwNt As New notifier
                shwNt.shownotification("Add Offer", "Please Enter Items .... ")

                Exit Sub
            End If
            ' The check only requires the quantity and the sale amount not to sum to zero, so
            ' filling just one of them is enough.
            If (Val(txtsaleQty.Text) + Val(txtsales.Text)) = 0 Then
                Dim shwNt As New notifier
                shwNt.shownotification("Add Offer", "Please Enter Offer Quatity or Sale amount ... ")
                Exit Sub
            End If
            If Val(txtPointSales.Text) = 0 Then
                Dim shwNt As New notifier
                shwNt.shownotification("Add Offer", "Please Enter Offer Point per Sales/Qty ... ")
                Exit Sub
            End If

            ' The button caption acts as the mode flag. CellContentClick sets it to "Update", and
            ' a successful update sets it back to "Add".
            If btnAddCum.Text = "Update" Then
                ' In update mode the edited row's index is passed, while add mode passes 0.
                If CheckDuplicateItemCum(Val(txtItem.Tag), CurRowPos) = True Then
                    MsgBox("Item already Exist in Offer Please Select another item", MsgBoxStyle.Information)
                    txtItem.Focus()
                    Exit Sub
                End If
                btnAddCum.Text = "Add"
            Else
                ' This assumes the grid keeps its trailing new-row placeholder, so Count - 2 is
                ' the last real row. With 3 data rows Count is 4. After Rows.Add it is 5, and
                ' index 3 is the new row.
                CurRowPos = DGVItemWiseLaw.Rows.Count - 2
                If CheckDuplicateItemCum(Val(txtItem.Tag), 0) = True Then
                    MsgBox("Item already Exist in Offer Please Select another item", MsgBoxStyle.Information)
                    txtItem.Focus()
                    Exit Sub
                End If
                DGVItemWiseLaw.Rows.Add()
                CurRowPos = DGVItemWiseLaw.Rows.Count - 2
            End If
            DGVItemWiseLaw.Item("ItemName", CurRowPos).Value = txtItem.Text
            ' The item id lives in the cell Tag and is read back into txtItem.Tag when the row is
            ' clicked for editing.
            DGVItemWiseLaw.Item("ItemName", CurRowPos).Tag = Val(txtItem.Tag)
            DGVItemWiseLaw.Item("Prate", CurRowPos).Value = Val(txtPrate.Text)
            DGVItemWiseLaw.Item("MRP", CurRowPos).Value = Val(TxtMrp.Text)
            DGVItemWiseLaw.Item("OnSalesValue", CurRowPos).Value = Val(txtsales.Text)
            DGVItemWiseLaw.Item("OnQty", CurRowPos).Value = Val(txtsaleQty.Text)
            DGVItemWiseLaw.Item("Points", CurRowPos).Value = Val(txtPointSales.Text)

            Dim btnCell As New DataGridViewButtonCell
            btnCell = CType(DGVItemWiseLaw.Rows(CurRowPos).Cells("DeleteRow"), DataGridViewButtonCell)
            btnCell.Value = "Delete"

            clearItemGridSide()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub DGVItemWiseLaw_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItemWiseLaw.CellClick
        Try

            Dim cur As String = ""
            cur = DGVItemWiseLaw.CurrentCell.Value
            ' Column 6 is the Delete button column. The count test requires at least one row
            ' beyond the placeholder.
            If e.ColumnIndex = 6 And cur = "Delete" And DGVItemWiseLaw.Rows.Count - 1 > 0 Then
                DGVItemWiseLaw.Rows.RemoveAt(e.RowIndex)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub DGVItemWiseLaw_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItemWiseLaw.CellContentClick

        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' A click on any other column loads that row into the editors and switches to update mode,
        ' with CurRowPos recording the row to overwrite.
        If e.ColumnIndex <> 6 Then
            btnAddCum.Text = "Update"
            CurRowPos = e.RowIndex
            txtItem.Text = DGVItemWiseLaw.Item("ItemName", e.RowIndex).Value
            txtItem.Tag = DGVItemWiseLaw.Item("ItemName", e.RowIndex).Tag
            txtPrate.Text = Val(DGVItemWiseLaw.Item("Prate", e.RowIndex).Value)
            TxtMrp.Text = Val(DGVItemWiseLaw.Item("MRP", e.RowIndex).Value)
            txtsales.Text = Val(DGVItemWiseLaw.Item("OnSalesValue", e.RowIndex).Value)
            txtsaleQty.Text = Val(DGVItemWiseLaw.Item("OnQty", e.RowIndex).Value)
            txtPointSales.Text = Val(DGVItemWiseLaw.Item("Points", e.RowIndex).Value)
            txtItem.Focus()

        End If

    End Sub

    Private Sub RbtnSalesValue_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnSalesValue.CheckedChanged
        Try

            If RbtnSalesValue.Checked = True Then
                ' Both pages are removed before one is added back, so exactly one page shows
                ' whichever was visible before.
                tabItemSales.TabPages.Remove(mTabP2)
                tabItemSales.TabPages.Remove(mTabP1)
                tabItemSales.TabPages.Add(mTabP1)
            Else
                tabItemSales.TabPages.Remove(mTabP2)
                tabItemSales.TabPages.Remove(mTabP1)
                tabItemSales.TabPages.Add(mTabP2)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
