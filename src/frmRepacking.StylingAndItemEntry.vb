' Runs the repacking form's item-entry screen: search text filters a lookup list, quantity and
' rate entry recalculate the line amount, and the main item grid responds to clicks by deleting,
' editing or reloading a row. Grid clicks and validation feed CALCTOTAL, and deleting an item also
' removes its linked rows from the raw-material grid. Shared state read throughout includes the
' mytrans settings object, which picks the search behaviour, the Enter-key mode and the close
' guard, and the edit-mode flags, which decide whether refresh is allowed. Several handlers use On
' Error Resume Next, so a failing statement is skipped and the handler carries on.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports System.Web
Imports Google.Apis.Drive.v3
Imports Newtonsoft.Json
Imports Google.Apis.Drive.v3.Data
Imports System.Drawing.Printing
Imports PJLControls
Imports Tulpep.NotificationWindow
Imports Google.Apis.Upload
Imports ZensaNo.PurchaseOrderProductApi
Imports ZensaNo.BatchFunctions
Imports ZensaNo.Voucherposting
Imports System.Web.Script.Serialization

Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the window only in new mode with a zero balance, calling SetWindow, then
    ''' clearControl, then BindSubwindow; Val reads "0.00" as 0, so a formatted zero still counts.
    ''' Otherwise a notification shows for 5000 ms.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        On Error Resume Next
        If mblnEditMode = False And Val(lblBalance.Text) = 0 Then
            SetWindow(mytrans.MVchTypeID)
            clearControl()
            BindSubwindow()
        Else
            NotifyIcon("Refresh", "you are in edit mode or middle  of a transaction. please use Refresh in new mode only", 5000)
        End If
        ' Runs in both branches, whether or not the window was reset.
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' When mytrans.blnDontCloseSalesWithItems is set, closing is cancelled if any item row's code
    ''' tag holds a positive number; Exit For keeps the message to one showing.
    ''' </summary>
    Private Sub frmRepacking_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If mytrans.blnDontCloseSalesWithItems = True Then
            For i = 0 To DGVItem.RowCount - 1
                If Val(DGVItem(CItemCode, i).Tag) > 0 Then
                    MsgBox("You are not able to close the window. Permission denied to close the window", MsgBoxStyle.Critical)
                    e.Cancel = True
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Styles the item, raw-material and, only when mytrans.blnshowscrap is set, scrap grids each
    ''' time the window handle is created.
    ''' </summary>
    Private Sub frmRepacking_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        On Error Resume Next
        Dim WS As New WindowStyles
        WS.changewindowColor(Me, tlbgrid)
        WS.changewindowColor(Me, tlbRawMaterials)
        If mytrans.blnshowscrap = True Then
            WS.changewindowColor(Me, tlbScrap)
        End If
        panelHold.Visible = False
        panelPrintSettings.Visible = False
        DGVItem.EnableHeadersVisualStyles = False

        For Each column In DGVItem.Columns
            column.HeaderCell.Style.BackColor = Color.FromArgb(38, 64, 81)
            column.HeaderCell.Style.ForeColor = Color.WhiteSmoke
        Next

        DGVItem.EditMode = DataGridViewEditMode.EditOnEnter
        DGVItem.DefaultCellStyle.SelectionBackColor = Color.FromArgb(253, 111, 81)
        DGVItem.DefaultCellStyle.SelectionForeColor = Color.Black

        DGVItem.RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
        DGVItem.RowsDefaultCellStyle.BackColor = Color.FromArgb(162, 212, 180)
        DGVItem.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(237, 241, 208)

        ' Each column's own HeaderCell.Style set above takes priority over this default header
        ' style, so headers keep the dark blue and WhiteSmoke colours.
        DGVItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        DGVItem.ColumnHeadersDefaultCellStyle.BackColor = Color.Black

        DGVItem.RowHeadersVisible = False
        DGVItem.BackgroundColor = Color.FromArgb(162, 212, 180)
        DGVItem.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVItem.AllowUserToAddRows = False

        dgvItemRaw.EnableHeadersVisualStyles = False

        For Each column In dgvItemRaw.Columns
            column.HeaderCell.Style.BackColor = Color.FromArgb(38, 64, 81)
            column.HeaderCell.Style.ForeColor = Color.WhiteSmoke
        Next

        dgvItemRaw.EditMode = DataGridViewEditMode.EditOnEnter
        dgvItemRaw.DefaultCellStyle.SelectionBackColor = Color.FromArgb(253, 111, 81)
        dgvItemRaw.DefaultCellStyle.SelectionForeColor = Color.Black

        dgvItemRaw.RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
        dgvItemRaw.RowsDefaultCellStyle.BackColor = Color.FromArgb(162, 212, 180)
        dgvItemRaw.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(237, 241, 208)


        dgvItemRaw.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        dgvItemRaw.ColumnHeadersDefaultCellStyle.BackColor = Color.Black

        dgvItemRaw.RowHeadersVisible = False
        dgvItemRaw.BackgroundColor = Color.FromArgb(162, 212, 180)
        dgvItemRaw.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvItemRaw.AllowUserToAddRows = False

        If mytrans.blnshowscrap = True Then
            dgvItemScrap.EnableHeadersVisualStyles = False

            For Each column In dgvItemScrap.Columns
                column.HeaderCell.Style.BackColor = Color.FromArgb(38, 64, 81)
                column.HeaderCell.Style.ForeColor = Color.WhiteSmoke
            Next

            dgvItemScrap.EditMode = DataGridViewEditMode.EditOnEnter
            dgvItemScrap.DefaultCellStyle.SelectionBackColor = Color.FromArgb(253, 111, 81)
            dgvItemScrap.DefaultCellStyle.SelectionForeColor = Color.Black

            dgvItemScrap.RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
            dgvItemScrap.RowsDefaultCellStyle.BackColor = Color.FromArgb(162, 212, 180)
            dgvItemScrap.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(237, 241, 208)

            dgvItemScrap.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            dgvItemScrap.ColumnHeadersDefaultCellStyle.BackColor = Color.Black

            dgvItemScrap.RowHeadersVisible = False
            dgvItemScrap.BackgroundColor = Color.FromArgb(162, 212, 180)
            dgvItemScrap.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvItemScrap.AllowUserToAddRows = False
        End If
        dgvItemMaster.RowsDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        dgvItemMaster.AlternatingRowsDefaultCellStyle.BackColor = My.Settings.MyContrastColor

        dgvCalculation.RowsDefaultCellStyle.BackColor = My.Settings.MyBGColor
        dgvCalculation.AlternatingRowsDefaultCellStyle.BackColor = My.Settings.MyBGColor

        ' Puts the sub window back at 100,100 each time the handle is created, overwriting any
        ' saved position.
        My.Settings.SubWindowleft = 100
        My.Settings.SubWindowTop = 100

        ' Touch-screen mode enlarges the item grid font to 16 and makes rows at least 50 pixels
        ' tall for finger use.
        If DCSApp.blnTouchScreen = True Then
            DGVItem.Font = New Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
            DGVItem.RowTemplate.MinimumHeight = 50
        End If
        lblVirtuaSearch.Font = New Font("Bookman Old Style", 14.25F, System.Drawing.FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Returns the first row whose column 1 tag matches ItemStockID, skipping rows whose column 2
    ''' is blank, or -1 when none matches. For example, a tag of "15" matches an ID of 15.
    ''' </summary>
    Private Function getrowIndexOnItemStockID(ByRef ItemStockID As Long, ByVal dgv As DataGridView) As Integer
        Dim rowindex = -1
        Dim i As Integer

        For i = 0 To dgv.RowCount - 1
            If Trim(dgv(2, i).Value) <> "" Then
                If CInt(Val(dgv(1, i).Tag.ToString)) = CInt(Val(ItemStockID)) Then
                    rowindex = i
                    Exit For
                End If
            End If
        Next
        Return rowindex
    End Function

    Private Sub txtSearch_LostFocus(sender As Object, e As System.EventArgs) Handles txtSearch.LostFocus
        ' Delegates focus-loss handling to the shared TextBoxLostFocus routine.
        TextBoxLostFocus(txtSearch)
    End Sub

    ''' <summary>
    ''' Applies a filter expression to bsdata for the lookup list. Search type 0 matches the text
    ''' anywhere in the ANYWHERE column; any other choice uses the selected column's name with a
    ''' starts-with match.
    ''' </summary>
    Private Sub ShowSubWindow(ByVal SearchString As String)
        ' Hides the first column only when the list has more than two columns.
        If dgvSubMenu.Columns.Count > 2 Then
            dgvSubMenu.Columns(0).Visible = False
        End If
        Try
            ' An empty search resets the filter to '%%' and returns without showing the panel.
            If SearchString = "" Then bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
            If SearchString <> "" Then

                Dim query As String = ""
                Dim qstr = ""

                If cboSearchType.SelectedIndex = 0 Then
                    ' Doubling single quotes keeps the text inside the filter's string literal, so
                    ' "O'Neil" becomes O''Neil.
                    bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", SearchString.ToString.Replace("'", "''")))

                Else
                    bsdata.Filter(String.Format(cboSearchType.Text + "  like  '{0}%' ", SearchString.ToString.Replace("'", "''")))
                End If
                panelsearch.Visible = True
                panelsearch.BringToFront()
                panelsearch.BringToFront()
                dgvSubMenu.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                ' When nothing is selected, the first row is selected; if the filter left no rows,
                ' the filter is reset so the full list shows again.
                If dgvSubMenu.SelectedRows.Count = 0 Then
                    If dgvSubMenu.Rows.Count > 0 Then
                        dgvSubMenu.Rows(0).Selected = True
                    Else
                        bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
                        panelsearch.Visible = True
                        panelsearch.BringToFront()
                    End If
                End If

                dgvSubMenu.Visible = True
                dgvSubMenu.BringToFront()
                If dgvSubMenu.Columns.Count > 2 Then
                    dgvSubMenu.Columns(0).Visible = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtSearch_MouseHover(sender As Object, e As System.EventArgs) Handles txtSearch.MouseHover
        ToolTip1.SetToolTip(txtSearch, "Press Down arrow to load Virtua Search")
    End Sub

    Private Sub txtSearch_ReadOnlyChanged(sender As Object, e As System.EventArgs) Handles txtSearch.ReadOnlyChanged

    End Sub

    ''' <summary>
    ''' In smart-search mode 0 every keystroke refilters the list; in modes 1 and 2 it refilters
    ''' only while the list is already visible, and other modes do nothing here.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As System.EventArgs) Handles txtSearch.TextChanged
        Dim txt As TextBox = sender
        If mytrans.IntSmartSearchBehavourMode = 0 Then
            ShowSubWindow(txt.Text)
        ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
            If dgvSubMenu.Visible = True Then
                ShowSubWindow(txt.Text)
            End If
        End If

        Try
            ' Clearing the search box also clears the entered item, its tags, the rate and the net
            ' amount, and resets the small grid through InitSmallGrid.
            If txtSearch.Text.Length = 0 Then
                Call InitSmallGrid()
                txtItemName.Text = ""
                txtSearch.Text = ""
                txtItemName.Tag = ""
                txtSearch.Tag = ""
                txtNetAmount.Text = ""
                txtrate.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQty.KeyDown
        Try
            ' Enter fills the item line only in Enter-key mode 3; SuppressKeyPress stops the Enter
            ' key from reaching the box as a keystroke.
            If e.KeyCode = Keys.Enter Then
                If mytrans.intEnterKeyBehavourMode = 3 Then
                    txtQty.SuppressNavigation = True
                    e.SuppressKeyPress = True
                    btnFill_Click(sender, e)
                End If

            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtQty_TextChanged(sender As Object, e As System.EventArgs) Handles txtQty.TextChanged
        On Error Resume Next
        ' Any quantity change recomputes the line amount, and errors from partial input are
        ' ignored.
        calcItemAmount()
    End Sub

    Private Sub txtRate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtrate.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' In Enter-key mode 6, Enter fills the line. In any other mode, Enter moves focus
                ' forward with TAB, or backward with Shift+Enter.
                If mytrans.intEnterKeyBehavourMode = 6 Then
                    btnFill_Click(sender, e)
                Else
                    If e.KeyCode = Keys.Enter Then
                        If e.Shift = False Then
                            SendKeys.Send("{TAB}")
                        Else
                            SendKeys.Send("+{TAB}")
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtRate_TextChanged(sender As Object, e As System.EventArgs) Handles txtrate.TextChanged
        On Error Resume Next
        calcItemAmount()
    End Sub

    Private Sub DGVItem_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellValidated
        On Error Resume Next
        ' Recalculates only when the item grid itself has focus, so validation triggered while
        ' focus is elsewhere does nothing.
        If Me.ActiveControl.Name <> DGVItem.Name Then Exit Sub
        ' For parent voucher type 20, raw materials are rebuilt from the item rows before the
        ' totals are computed.
        If MParentVchTypeID = 20 Then
            FillRawMaterials()
        End If
        CALCTOTAL()
    End Sub

    Private Sub DGVItem_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellValueChanged

    End Sub

    Private Sub DGVItem_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVItem.KeyDown

        ' Queues Up then Right keystrokes for the IMENonconvert key, and Up then Left for Enter.
        ' SendKeys.Send does not wait for them to be processed.
        If e.KeyCode = Keys.IMENonconvert Then
            SendKeys.Send("{up}")
            SendKeys.Send("{right}")

        Else

            If e.KeyCode = Keys.Enter Then
                SendKeys.Send("{up}")
                SendKeys.Send("{left}")
            End If

        End If
    End Sub

    Private Sub DGVItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellClick
        Try
            ' The quantity-on-hand label is cleared on every click, before the row checks run.
            lblQoh.Text = 0
            lblQoh.BackColor = Me.tlbgrid.BackColor

            ' Ignores clicks on the last row and beyond. With 5 rows, 5 - 2 = 3, so row indexes 0
            ' to 3 continue and index 4 returns.
            If Val(DGVItem.Rows.Count - 2) < e.RowIndex Then Exit Sub

            Dim Col1Value As String = ""

            ' A DBNull cell is overwritten with 0 and leaves Col1Value empty, so the click falls
            ' through to the reload branch.
            If Not IsDBNull(DGVItem.CurrentCell.Value) Then
                Col1Value = DGVItem.CurrentCell.Value
            Else
                DGVItem.CurrentCell.Value = 0
            End If


            If Col1Value = "Delete" Then

' Removes every raw-material row whose column 26 equals this item's code tag and whose column 27
' equals its item ID. The loop restarts from the top after each removal because removing a row
' inside For Each breaks the enumeration.
Delete_El:
                For Each rw As DataGridViewRow In dgvItemRaw.Rows
                    If Val(rw.Cells(26).Value) = Val(DGVItem(CItemCode, e.RowIndex).Tag) And Val(rw.Cells(27).Value) = Val(DGVItem(cItemID, e.RowIndex).Value) Then
                        dgvItemRaw.Rows.Remove(rw)
                        GoTo Delete_El
                    End If

                Next


                ' The item row is removed only after its raw-material rows, which still need this
                ' row's index and values, and the totals are then recomputed.
                DGVItem.Rows.RemoveAt(e.RowIndex)
                CALCTOTAL()
                ' In edit mode, deleting a line disables the Delete and Cancel buttons.
                If mytrans.BlnEditMode = True Then
                    btnDelete.Enabled = False
                    btnCancel.Enabled = False
                End If
                Exit Sub

            ElseIf Col1Value = "Edit" Then

                ' Copies the row's name, quantity, rate, serial number and amount into the entry
                ' boxes, and its barcode, tax percentage and expiry into fixed rows 2, 7 and 3 of
                ' dgvItemMaster's second column.
                txtItemName.Text = DGVItem(CItemName, e.RowIndex).Value.ToString  'Item Name
                txtQty.Text = DGVItem(cQty, e.RowIndex).Value.ToString  'Qty
                txtrate.Text = DGVItem(cRate, e.RowIndex).Value.ToString  'Rate
                txtSerialNo.Text = DGVItem(CSerialNo, e.RowIndex).Value.ToString  'Serial
                txtNetAmount.Text = DGVItem(cNetAmount, e.RowIndex).Value.ToString  'Amount

                dgvItemMaster.Item(1, 2).Value = DGVItem(cBarCode, e.RowIndex).Value.ToString
                txtNetAmount.Text = DGVItem(cNetAmount, e.RowIndex).Value.ToString 'Amount
                dgvItemMaster.Item(1, 7).Value = DGVItem(ctaxPer, e.RowIndex).Value.ToString ' DepartmentNameID
                dgvItemMaster.Item(1, 3).Value = DGVItem(CExpiry, e.RowIndex).Value.ToString    ' ItemBatchNo
                CALCTOTAL()

            Else
                ' Any other clicked cell reloads data through RefilDGVItem using the row's item
                ' code tag, guarded against header clicks at index -1.
                If e.RowIndex >= 0 Then
                    RefilDGVItem(Val(DGVItem(CItemCode, e.RowIndex).Tag))
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try


    End Sub

    Private Sub DVGItem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellContentClick

    End Sub
    ''' <summary>
    ''' Appends a row built from the grid's column template with every cell's Value and Tag set to
    ''' empty strings rather than Nothing. This lets calls such as Tag.ToString in
    ''' getrowIndexOnItemStockID read the row without a null reference.
    ''' </summary>
    Private Sub AddRow(ByVal dgv As DataGridView)
        On Error Resume Next
        Dim dgvr As New DataGridViewRow
        dgvr.CreateCells(dgv)
        For i = 0 To dgvr.Cells.Count - 1
            dgvr.Cells(i).Value = ""
            dgvr.Cells(i).Tag = ""
        Next
        dgv.Rows.Add(dgvr)
    End Sub

End Class
