''' <summary>
''' Edits a group item: one finished item plus a list of raw-material items, each with a unit and a
''' quantity, stored as rows of tblGroupItemMaster that share one ID. The finished item and each raw
''' material are looked up by exact item code in vwstockQty or, when no code matches, picked through
''' frmSubwindow, which is given this form and the target text box. Entered raw materials collect in
''' DvgRawMaterial through btnFill, with cell tags holding IDs and cell values holding display text.
''' Loadwindow sets the edit mode and fills or clears the controls, and BtnSave_Click depends on
''' that mode, because in edit mode it deletes the stored rows before writing the grid back under
''' the same ID.
''' </summary>
Public Class frmGroupItem
    Dim MblnEditMode As Boolean
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    Dim rsDetails As New sqlControl
    Dim bsdata As New sqlControl
    Dim mytrans As mdlVouchertype.transSettings

    ''' <summary>
    ''' Column indexes into DvgRawMaterial. In each row, the tags of the item and unit cells hold
    ''' IDs and their values hold the text that is shown.
    ''' </summary>
    Const CItemName As Integer = 0
    Const CUnit As Integer = 1
    Const CQty As Integer = 2
    Const Cdelete As Integer = 3
    Dim CurRowPos As Integer
    ''' <summary>
    ''' Looks up the finished item by exact item code, doubling any single quote so the code stays
    ''' inside the SQL literal. On a match it stores the stock ID in lblFinished.Tag and the item ID
    ''' in txtFinishedItem.Tag. It returns False for empty input, for no match, or after showing an
    ''' error.
    ''' </summary>
    Private Function FillItem(ByVal SearchString As String) As Boolean
        Try
            If SearchString <> "" Then
                rs.Open("Select * from vwstockQty where ItemCode='" & SearchString.Replace("'", "''") & "'")
                If Not rs.eof() Then
                    lblFinished.Tag = rs.Item("itemstockID")
                    txtFinishedItem.Tag = rs.Item("ItemID")
                    txtFinishedItem.Text = rs.Item("itemname")
                    Return True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function

#Region "DGV"

    ''' <summary>
    ''' Same exact-code lookup for a raw material, writing to txtItemName and lblItem instead. It
    ''' also fills cboUnit with every unit whose tblitemstock row shares the matched stock row's
    ''' ItemStockGroupId.
    ''' </summary>
    Private Function FillItem1(ByVal SearchString As String) As Boolean
        Try
            If SearchString <> "" Then
                rs.Open("Select * from vwstockQty where ItemCode = '" & SearchString.Replace("'", "''") & "'")
                If Not rs.eof() Then
                    txtItemName.Text = rs.Item("itemname")
                    lblItem.Tag = rs.Item("itemstockID")
                    txtItemName.Tag = rs.Item("ItemID")
                    ' An item with no stock batch gets only a notification. Exit Function leaves
                    ' the default return value False, so the unit list is not loaded.
                    If Val(rs.Item("itemstockID")) = 0 Then

                        NotifyIcon("Unit", "Please enter Stock batch from Item master.", 5000)
                        Exit Function

                    End If
                    loadcontrol(cboUnit, "select  Unitid ,unit1  from tblitemstock where   ItemStockGroupId in (select M.ItemStockGroupId from  tblitemstock M where " &
                    "m.ItemStockID = " & rs.Item("itemstockID") & " ) ", False, False, True, False)
                    Return True

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function

#End Region

    Private Sub txtFinishedItem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFinishedItem.KeyDown

    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' The permission checked depends on the mode: UpdateEntry when editing, new_Entry when
        ' adding.
        If CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "GroupItem", False, "") = False Then Exit Sub

        Try
            If Trim(txtFinishedItem.Text.ToString) = "" Then
                MessageBox.Show("Enter Finished Item Name")
                txtFinishedItem.Focus()
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor

            Dim sSQL As String
            Dim iRecID As Integer
            ' A new group gets the next ID from GetMaxID. An edit reuses the ID that Loadwindow
            ' stored in dvgFinishedItem.Tag and first removes every row with that ID, so the grid
            ' becomes the complete new list.
            If MblnEditMode = False Then
                iRecID = GetMaxID("tblGroupItemMaster", "ID", "")
            Else    'delete previous items and later enter new items
                iRecID = Val(dvgFinishedItem.Tag)
                sSQL = "Delete from tblGroupItemMaster where ID = " & Val(dvgFinishedItem.Tag)
                cn.Execute(sSQL)
            End If

            sSQL = ""
            ' The last grid row is the empty new-entry row, so the loop stops at RowCount - 2.
            ' With three entered items RowCount is 4 and i runs 0 to 2, which writes one row per
            ' item.
            For i As Integer = 0 To DvgRawMaterial.RowCount - 2
                sSQL = "Insert Into tblGroupItemMaster (ID,FinishedItemID,RawMaterialItemID,UnitID,Unit,Qty,UserID,SystemName,LastUpdateDate,LastUpdateTime)" & _
                       "    values (" & iRecID & "," & Val(txtFinishedItem.Tag) & "," & Val(DvgRawMaterial.Item(CItemName, i).Tag.ToString) & "," & Val(DvgRawMaterial.Item(CUnit, i).Tag.ToString) & ",'" & DvgRawMaterial.Item(CUnit, i).Value.ToString.Replace("'", "''") & "'," & Val(DvgRawMaterial.Item(CQty, i).Value.ToString).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "')"
                cn.Execute(sSQL)
            Next
            ' The check runs once, after the loop, on the state cn holds at that point.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to GroupItem tables" & cn.Exception)
                Throw New Exception("Unable to update to GroupItem tables")
            End If
            Cursor = Cursors.Default

            ' After adding a new group the form is reset for the next entry, while a finished edit
            ' closes the form.
            If MblnEditMode = False Then
                Loadwindow(False, 0)
                If txtFinishedItem.Enabled = True And txtFinishedItem.Visible = True Then txtFinishedItem.Focus()
            Else
                Me.Close()
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' In edit mode this loads group RefId: the header query joins on FinishedItemID to get the
    ''' finished item's name, and the detail query joins the same rows on RawMaterialItemID, giving
    ''' one grid line per raw material. Otherwise it clears every control. The mode is kept in
    ''' MblnEditMode for BtnSave_Click.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode

        Try
            If MblnEditMode Then
                rs.Open("select * from tblgroupItemMaster inner Join tblItemmaster on  tblgroupItemMaster.FinishedItemID = tblItemmaster.ItemId  where ID =" & RefId)
                If Not rs.eof Then
                    dvgFinishedItem.Tag = Val(rs.fields("ID"))
                    txtFinishedItem.Tag = Val(rs.fields("FinishedItemID"))
                    txtFinishedItem.Text = rs.fields("ItemName").ToString
                    rsDetails.Open("select * from tblgroupItemMaster inner Join tblItemmaster on  tblgroupItemMaster.RawMaterialItemID = tblItemmaster.ItemId  where ID =" & RefId)
                    If Not rs.eof Then
                        With DvgRawMaterial
                            DvgRawMaterial.Rows.Clear()
                            ' Each Rows.Add inserts above the new-entry row, so RowCount - 2 is
                            ' always the row just added.
                            Do While Not rsDetails.eof
                                .Rows.Add()
                                .Item(CItemName, .RowCount - 2).Tag = rsDetails.Item("RawMaterialItemID")
                                .Item(CItemName, .RowCount - 2).Value = rsDetails.Item("ItemName")
                                .Item(CUnit, .RowCount - 2).Tag = rsDetails.Item("UnitID")
                                .Item(CUnit, .RowCount - 2).Value = rsDetails.Item("Unit")
                                .Item(CQty, .RowCount - 2).Value = rsDetails.Item("Qty")
                                .Item(Cdelete, .RowCount - 2).Value = "Delete"
                                rsDetails.MoveNext()
                            Loop
                        End With
                    End If
                End If
            Else
                ClearControl()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Resets the header fields and the grid, and sets row selection and column sizing. It calls
    ''' ClearControlDvg before focusing txtFinishedItem, so focus ends on the finished item and not
    ''' on the item box.
    ''' </summary>
    Private Sub ClearControl()
        Try
            txtFinishedItem.Tag = 0
            txtFinishedItem.Text = ""
            dvgFinishedItem.Tag = 0
            DvgRawMaterial.Rows.Clear()
            DvgRawMaterial.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DvgRawMaterial.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            DvgRawMaterial.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            ClearControlDvg()
            txtFinishedItem.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Zero tags mark the item boxes and labels as holding no looked-up item. Clearing cboUnit
    ''' forces a new lookup before another line can be added.
    ''' </summary>
    Private Sub ClearControlDvg()
        Try
            txtItemName.Tag = 0
            txtItemName.Text = ""
            txtQty.Text = ""
            lblFinished.Tag = 0
            lblItem.Tag = 0
            cboUnit.Items.Clear()
            txtItemName.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub frmGroupItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 runs the same save as the button, including its permission check.
        If e.KeyCode = Keys.F5 Then
            BtnSave_Click(Me, e) 'save record
        End If
    End Sub

    Private Sub frmGroupItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lng As New mylanguage

        Try
            lng.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Dim mdi As New mdlMain.WindowStyles
        mdi.changewindowColor(Me)

        ' Load always opens in edit mode on group ID 1, so if that group exists its data appears
        ' at startup.
        Loadwindow(True, 1)

    End Sub

    Private Sub txtItemName_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtItemName.KeyDown
        Try
            ' F12 or Enter tries the typed text as an exact item code. On success focus moves
            ' toward the quantity, otherwise to lblItem.
            If e.KeyCode = Keys.F12 Or e.KeyCode = Keys.Enter Then
                If FillItem1(txtItemName.Text.ToString) = True Then
                    lblqty.Focus()
                Else
                    lblItem.Focus()

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The four checks run in this order and stop at the first empty field. After them, the entered
    ''' item, unit and quantity become a new grid row with a Delete button, and the entry fields are
    ''' cleared.
    ''' </summary>
    Private Sub btnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFill.Click
        Try
            If txtItemName.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Item details.", 5000)
                Exit Sub
            End If
            If cboUnit.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Unit.", 5000)
                Exit Sub
            End If
            If txtQty.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Qty.", 5000)
                Exit Sub
            End If
            If txtFinishedItem.Text.ToString = "" Then
                NotifyIcon("ButtonFill", "Please enter Group Item.", 5000)
                Exit Sub
            End If

            DvgRawMaterial.Rows.Add()
            CurRowPos = DvgRawMaterial.Rows.Count - 2
            DvgRawMaterial.Item(CItemName, CurRowPos).Value = txtItemName.Text
            DvgRawMaterial.Item(CItemName, CurRowPos).Tag = Val(txtItemName.Tag)
            DvgRawMaterial.Item(CUnit, CurRowPos).Value = cboUnit.Text
            ' The unit ID comes from cboUnit.ItemData at the selected index, matching the Unitid
            ' column that FillItem1 loaded.
            DvgRawMaterial.Item(CUnit, CurRowPos).Tag = Val(cboUnit.ItemData(cboUnit.SelectedIndex))
            DvgRawMaterial.Item(CQty, CurRowPos).Value = txtQty.Text
            Dim ButtonCell As New DataGridViewButtonCell
            ButtonCell = DvgRawMaterial.Rows(CurRowPos).Cells(Cdelete)
            ButtonCell.Value = "Delete"
            ClearControlDvg()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub DvgRawMaterial_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DvgRawMaterial.CellClick
        Try
            Dim strText As String = ""

            strText = DvgRawMaterial.CurrentCell.Value

            ' Column 3 is Cdelete. A row is removed only when the clicked cell reads "Delete" and
            ' the grid has at least two rows. The empty new-entry row carries no "Delete" value,
            ' so it is never removed.
            If e.ColumnIndex = 3 And strText = "Delete" And DvgRawMaterial.Rows.Count - 1 > 0 Then
                DvgRawMaterial.Rows.RemoveAt(e.RowIndex)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        Try

            ' Enter in the quantity box looks up the item again, which reloads the unit list for
            ' the current item text.
            If e.KeyCode = Keys.Enter Then
                If Trim(txtItemName.Text) <> "" Then

                    FillItem1(txtItemName.Text)

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any non-empty change to the item text opens the item lookup window as an MDI child.
    ''' CONTROLPASSED and frmMyGoupItem tell it where to write the chosen item.
    ''' </summary>
    Private Sub txtItemName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItemName.TextChanged
        If txtItemName.Text.ToString <> "" Then
            Try
                With frmSubwindow
                    .MdiParent = My.Forms.frmMDIParent

                    Dim tagValue As Integer

                    tagValue = Val(txtItemName.Tag)
                    'we are passing the control on which we want
                    'the result finally
                    .CONTROLPASSED = txtItemName
                    .frmMyGoupItem = Me
                End With

            Finally
            End Try
            ' Shown once it is an MDI child: Mono refuses MdiParent on a window already shown.
            frmSubwindow.Show()
            frmSubwindow.SetFormType(Me, "", "ITEMMASTER", 0)
            frmSubwindow.Focus()

        End If
    End Sub

    Private Sub txtQty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQty.TextChanged

    End Sub

    ''' <summary>
    ''' An exact code match fills the finished item directly. Any other non-empty text opens the
    ''' same lookup window aimed at txtFinishedItem, and empty text just returns focus to the box.
    ''' </summary>
    Private Sub txtFinishedItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFinishedItem.TextChanged
        Try
            If FillItem(txtFinishedItem.Text.ToString) = True Then
                lblItem.Focus()
            ElseIf txtFinishedItem.Text.ToString <> "" Then
                Try
                    With frmSubwindow
                        .MdiParent = My.Forms.frmMDIParent

                        Dim tagValue As Integer

                        tagValue = Val(txtFinishedItem.Tag)
                        'we are passing the control on which we want
                        'the result finally
                        .CONTROLPASSED = txtFinishedItem
                        .frmMyGoupItem = Me
                    End With

                Finally
                End Try
                frmSubwindow.Show()
                frmSubwindow.SetFormType(Me, "", "ITEMMASTER", 0)
                frmSubwindow.Focus()
                Exit Sub
            Else
                txtFinishedItem.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each hover assigns the tooltip again. The text for BtnSave names F5, the key that
    ''' frmGroupItem_KeyDown maps to the save.
    ''' </summary>
    Private Sub btnFill_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFill.MouseHover
        ToolTip1.SetToolTip(btnFill, "Click here to add items to the grid")
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close this window")
    End Sub

    Private Sub BtnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.MouseHover
        ToolTip1.SetToolTip(BtnSave, "Click here to save this Item.F5 is the keyboard shortcut")
    End Sub
End Class
