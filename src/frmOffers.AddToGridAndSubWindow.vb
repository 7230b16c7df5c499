' Drives the item search pop-up and the offer-entry grid of the offers form. BindSubwindow loads
' the search query into bsdata, binds it to dgvSubMenu and fills cboSearchType with the columns
' that can be searched. ShowSubWindowSmar and ShowSubWindow then narrow those rows with a filter
' built from the typed text and the chosen column. Pressing Enter in the offered-item box takes
' the first cell of the selected row, the stock ID, and passes it to FillItemOffer.
' btnaddtoGrid_Click copies the entry fields into a row of dvgData, and the clear routines reset
' each tab's entry fields afterwards. The filters expect an ANYWHERE column, which the default
' query supplies.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class frmOffers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the search data source and the list of searchable columns. It must run before any
    ''' filtering, because both ShowSubWindowSmar and ShowSubWindow filter the rows that bsdata
    ''' holds.
    ''' </summary>
    Private Sub BindSubwindow()
        Try


            ' An empty configured query falls back to the built-in view query. Its Anywhere column
            ' concatenates every shown field, so one substring match can search all of them at
            ' once.
            If mytrans.strsmartsearchQuery = "" Then
                mytrans.strsmartsearchQuery = " select ItemCode,ItemName,Batchunique ,Srate1 as Srate,Unit, MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) +  cast(Batchunique as varchar(50))+  cast(Srate1 as varchar(50))+  cast(Unit as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,BatchUnique,Srate1,unit, MRP,ItemId,itemStockID"
            End If


            ' The whole query is upper-cased, and an ID column is put in front of ItemCode. This
            ' makes the first grid cell the stock ID that the Enter handlers read from Cells(0).
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("select ItemCode".ToUpper, "Select ItemStockID as ID,ItemCode")
            ' If the replace found no "SELECT ITEMCODE", there is no ID column. The user is
            ' warned, but the query still runs.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "ItemStockID as".ToUpper) = 0 Then
                MsgBox("Query not working")
            End If
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.Replace("Anywhere", "ANYWHERE")
            bsdata.Open(mytrans.strsmartsearchQuery)
            ' When the query returns no rows, the built-in query is used and opened again. That
            ' query already carries the ID column, so it needs no rewrite.
            If bsdata.RecordCount = 0 Then
                mytrans.strsmartsearchQuery = " select ItemStockID as ID,ItemCode,ItemName,Batchunique,Srate1 as Srate,Unit,MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) +  cast(Batchunique as varchar(50))+  cast(Srate1 as varchar(50)) +  cast(Unit as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,BatchUnique,Srate1 ,Unit,MRP,ItemId,itemStockID"
                bsdata.Open(mytrans.strsmartsearchQuery)
            End If
            ' A quantity column in the query sets BlnrefreshItemSearchWindow.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "QTY", CompareMethod.Text) > 0 Then
                BlnrefreshItemSearchWindow = True
            End If

            ' Splitting on commas yields the select-list pieces. A piece with no space is taken as
            ' a plain column name. For example, "ITEMCODE" is added, while "SRATE1 AS SRATE", or a
            ' piece with a leading or trailing space, is skipped.
            Dim SWindowString = mytrans.strsmartsearchQuery.Split(",")
            cboSearchType.Items.Clear()
            ' Entry 0 is always AnyWhere. The filter code treats index 0 as a substring match
            ' across all fields.
            cboSearchType.Items.Add("AnyWhere")
            Dim j As Integer
            ' The scan stops at the first spaced piece containing FROM, so order-by columns are
            ' never listed. Because the loop ends at UBound - 1, the last piece is not examined.
            For j = 0 To UBound(SWindowString) - 1
                If InStr(SWindowString(j), " ") = 0 Then
                    cboSearchType.Items.Add(SWindowString(j))

                Else
                    If InStr(SWindowString(j).ToUpper, "FROM") > 0 Then
                        Exit For
                    End If
                End If


            Next
            If cboSearchType.Items.Count > 0 Then
                cboSearchType.SelectedIndex = 0
            End If
            ' A configured default criterion replaces the AnyWhere selection when its text matches
            ' an item.
            If mytrans.defaultcriteria <> "" Then
                cboSearchType.Text = mytrans.defaultcriteria
            End If
            dgvSubMenu.DataSource = bsdata.bsData

            Dim i As Integer
            ' The loop starts at column 1, so it leaves the ID column alone. ShowSubWindowSmar and
            ' ShowSubWindow hide that column.
            For i = 1 To dgvSubMenu.Columns.Count - 1
                ' The concatenated search column and the internal ID columns are hidden. They are
                ' used only for filtering and lookup.
                If dgvSubMenu.Columns(i).Name.ToUpper = "ANYWHERE" Then
                    dgvSubMenu.Columns(i).Visible = False
                ElseIf dgvSubMenu.Columns(i).Name.ToUpper = "ITEMID" Or dgvSubMenu.Columns(i).Name.ToUpper = "ITEMSTOCKID" Then
                    dgvSubMenu.Columns(i).Visible = False
                ElseIf dgvSubMenu.Columns(i).Name.ToUpper = "MRP" Or dgvSubMenu.Columns(i).Name.ToUpper = "QTY" Then
                    dgvSubMenu.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(i).DefaultCellStyle.BackColor = Color.LightPink
                End If
            Next
            panelsearch.BackColor = dgvSubMenu.AlternatingRowsDefaultCellStyle.BackColor
            Dim myWindowStyles As New WindowStyles
            myWindowStyles.GridDefaultsStyle2(Me.dgvSubMenu)
        Catch ex As Exception
            MsgBox("SubwindowBinding " + ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtSellingitem_Layout(sender As Object, e As LayoutEventArgs) Handles txtSellingitem.Layout

    End Sub

    Private Sub txtSellingitem_LostFocus(sender As Object, e As EventArgs) Handles txtSellingitem.LostFocus
        txtSellingitem.BackColor = Color.White
    End Sub

    Private Sub txtSellingitem_SizeChanged(sender As Object, e As EventArgs) Handles txtSellingitem.SizeChanged
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it only runs if attached elsewhere. It also does
    ''' nothing unless the selling-item box has focus.
    ''' </summary>
    Private Sub txtoffereditem_TextChanged(sender As Object, e As EventArgs)
        If Me.ActiveControl.Name <> txtSellingitem.Name Then Exit Sub
        Dim iText As TextBox = sender
        ' Mode 0 filters on every keystroke. Modes 1 and 2 refilter only while the result grid is
        ' already showing, so typing alone does not open it.
        If mytrans.IntSmartSearchBehavourMode = 0 Then
            ShowSubWindowSmar(iText.Text)
        ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
            If dgvSubMenu.Visible = True Then
                ShowSubWindowSmar(iText.Text)
            End If
        End If
        ' The pop-up is placed just below the selling-item box, offset from the tab's top.
        panelsearch.Left = txtSellingitem.Left + 10
        panelsearch.Top = Me.TabOffer.Top + txtSellingitem.Height + 60
        Try
            ' Clearing the text also clears the stored item IDs, so a stale ID cannot be added to
            ' the grid later.
            If txtSellingitem.Text.Length = 0 Then
                txtSellingitem.Text = ""
                txtSellingitem.Tag = ""
                lblDcsitemOffered.Tag = ""
                lblDcsitemOffered.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the entry fields, then writes them into the row at CurRowPos, either a new row or
    ''' the one being edited.
    ''' </summary>
    Private Sub btnaddtoGrid_Click(sender As Object, e As EventArgs) Handles btnaddtoGrid.Click
        Try
            ' Offer type index 4 skips all field checks.
            If Not (cboTypeofoffer.SelectedIndex = 4) Then
                If txtSellingitem.Text = "" Then
                    Dim myNotifier As New notifier
                    myNotifier.shownotification("Add Offer", "Please Enter Items to sale offer.... ")
                    Exit Sub

                End If
                ' Only offer types 0 and 3 require an offered item.
                If cboTypeofoffer.SelectedIndex = 0 Or cboTypeofoffer.SelectedIndex = 3 Then
                    If txtofferitem.Text = "" Then
                        Dim myNotifier As New notifier
                        myNotifier.shownotification("Add Offer", "Please Enter Items to offered item.... ")
                        Exit Sub

                    End If
                End If
                ' At least one of offer quantity or maximum rationing must be non-zero. For
                ' example, 0 + 0 is rejected, while 0 + 5 passes.
                If Val(txtnoqtyoffer.Text) + Val(txtMaxRationing.Text) = 0 Then
                    Dim myNotifier As New notifier
                    myNotifier.shownotification("Add Offer", "Please Enter Offer Quatity ... ")
                    Exit Sub
                End If
            End If


            ' The "Update" caption marks edit mode. CurRowPos already points at the row being
            ' edited, so it is passed to the duplicate check with the selling item's ID.
            If btnaddtoGrid.Text = "Update" Then

                If CheckDuplicateItem(CInt(Val(txtSellingitem.Tag)), CurRowPos) Then
                    MsgBox("Item already Exist in Offer Please Select another item", MsgBoxStyle.Information)
                    txtSellingitem.Focus()
                    Exit Sub


                End If
                ' The caption is restored, so the next click adds a new row again.
                btnaddtoGrid.Text = "Add Template to Grid"
            Else
                ' With the grid's blank new-row at the end, Rows.Count - 2 is the last real row.
                ' The value is set again after Rows.Add so it points at the row just added.
                CurRowPos = dvgData.Rows.Count - 2
                ' The duplicate check runs before Rows.Add, so a rejected item leaves no empty row
                ' behind.
                If CheckDuplicateItem(CInt(Val(txtSellingitem.Tag)), 0) Then
                    MsgBox("Item already Exist in Offer Please Select another item", MsgBoxStyle.Information)
                    txtSellingitem.Focus()
                    Exit Sub
                End If
                dvgData.Rows.Add()
                CurRowPos = dvgData.Rows.Count - 2
            End If

            ' Columns 0 to 8 hold the visible offer values. Columns 10 to 13 hold the numeric IDs
            ' from the Tags, where Val turns an empty Tag into 0.
            dvgData.Item(0, CurRowPos).Value = txtSellingitem.Text
            dvgData.Item(1, CurRowPos).Value = txtofferitem.Text
            dvgData.Item(2, CurRowPos).Value = Val(txtnoqtyoffer.Text)
            dvgData.Item(3, CurRowPos).Value = Val(txtMaxRationing.Text)
            dvgData.Item(4, CurRowPos).Value = cboTypeofoffer.Text
            dvgData.Item(5, CurRowPos).Value = txtNofreeQty.Text
            dvgData.Item(6, CurRowPos).Value = txtratediscount.Text
            dvgData.Item(7, CurRowPos).Value = txtrate.Text
            dvgData.Item(8, CurRowPos).Value = Val(txtWhenBillAmtGreaterThan.Text)
            Dim ObjDel As New DataGridViewButtonCell
            ' Column 9 is a button cell, and its caption is set to Delete.
            ObjDel = dvgData.Rows(CurRowPos).Cells(9)
            ObjDel.Value = "Delete"
            dvgData.Item(10, CurRowPos).Value = Val(txtSellingitem.Tag)
            dvgData.Item(11, CurRowPos).Value = Val(txtofferitem.Tag)
            dvgData.Item(12, CurRowPos).Value = Val(lblDcsitemOffered.Tag)
            dvgData.Item(13, CurRowPos).Value = Val(lblitemoffer.Tag)

            ' The entry fields are reset only after the row is fully written.
            clearGridSide()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Hides the four ID columns, sizes dvgData to fit, and resets every offer entry field to its
    ''' empty or zero state. Focus returns to the selling-item box for the next entry.
    ''' </summary>
    Private Sub clearGridSide()
        Try
            dvgData.Columns(10).Visible = False
            dvgData.Columns(11).Visible = False
            dvgData.Columns(12).Visible = False
            dvgData.Columns(13).Visible = False
            dvgData.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' Columns are first sized to their shown cells, then set to fill the grid's width.
            dvgData.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            dvgData.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            txtofferitem.Text = ""
            txtSellingitem.Text = ""
            txtnoqtyoffer.Text = 0
            txtMaxRationing.Text = 0
            ' The offer type returns to its first entry, the one that also requires an offered
            ' item.
            cboTypeofoffer.SelectedIndex = 0
            txtNofreeQty.Text = 0
            txtratediscount.Text = 0
            txtrate.Text = 0
            lblDcsitemOffered.Text = ""
            lblitemoffer.Text = ""
            ' The Tags are cleared as well as the texts, so the next add reads ID 0 rather than
            ' the previous item.
            txtSellingitem.Tag = ""
            txtofferitem.Tag = ""
            lblDcsitemOffered.Tag = ""
            lblitemoffer.Tag = ""
            txtWhenBillAmtGreaterThan.Text = ""
            txtSellingitem.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the item-wise entry fields and layout of DGVItemWiseLaw. Focus returns to the item
    ''' box.
    ''' </summary>
    Private Sub clearItemGridSide()
        Try

            DGVItemWiseLaw.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            DGVItemWiseLaw.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            DGVItemWiseLaw.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            txtItem.Text = ""
            ' Here the Tag is reset to 0 rather than empty, but Val reads both as 0.
            txtItem.Tag = 0
            txtPrate.Text = 0
            TxtMrp.Text = 0
            txtsaleQty.Text = 0
            txtsales.Text = 0
            txtPointSales.Text = 0
            txtItem.Focus()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the category-wise entry fields and layout of DGVCategoryWiseLaw. Focus returns to the
    ''' category box.
    ''' </summary>
    Private Sub clearCateGridSide()
        Try

            DGVCategoryWiseLaw.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGVCategoryWiseLaw.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            DGVCategoryWiseLaw.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            cboCategory.Text = ""
            cboCategory.Tag = 0
            txtSalesValueCate.Text = 0
            txtSaleQtyCate.Text = 0
            txtPointsCate.Text = 0
            cboCategory.Focus()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the gift-voucher entry fields. The offer group goes back to DEFAULT instead of being
    ''' emptied.
    ''' </summary>
    Private Sub clearGiftGridSide()
        Try

            DGVGiftVoucher.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DGVGiftVoucher.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            DGVGiftVoucher.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            cboGiftCate.Text = ""
            txtGiftEligibilityBuyAmt.Text = 0
            txtGiftVoucherDiscountAmt.Text = 0
            txtGiftVoucherDiscountPer.Text = 0
            cboOfferGroup.Text = "DEFAULT"

            cboGiftCate.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Filters the search rows by the typed text and brings the pop-up forward. It hides the ID
    ''' column whenever the grid has more than two columns.
    ''' </summary>
    Private Sub ShowSubWindowSmar(ByVal SearchString As String)
        If dgvSubMenu.Columns.Count > 2 Then
            dgvSubMenu.Columns(0).Visible = False
        End If

        Try

            ' An empty search sets a filter that matches every row, showing the full list again.
            If SearchString = "" Then
                bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
            End If

            If SearchString <> "" Then
                Dim ItemCode = ""
                Dim Itemname = ""

                ' AnyWhere matches the text anywhere in the ANYWHERE column, as in '%ab%'. Any
                ' other entry matches the start of the chosen column, as in ITEMNAME like 'ab%'.
                If cboSearchType.SelectedIndex = 0 Then

                    ' Each single quote is doubled, so text such as O'Neil stays inside the quoted
                    ' pattern.
                    bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", SearchString.ToString.Replace("'", "''")))
                Else
                    bsdata.Filter(String.Format(cboSearchType.Text + "  like  '{0}%' ", SearchString.ToString.Replace("'", "''")))
                End If
                panelsearch.Visible = True
                panelsearch.BringToFront()
                panelsearch.BringToFront()
                dgvSubMenu.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                ' A row is selected so that Enter has a row to read. If nothing matches, the
                ' filter is reset to show all rows rather than an empty grid.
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

            Else
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same filtering as ShowSubWindowSmar, but without bringing the pop-up to the front.
    ''' An empty search leaves the filter as it is. It also re-applies the grid style and panel
    ''' colour each time.
    ''' </summary>
    Private Sub ShowSubWindow(ByVal SearchString As String)
        Try
            If SearchString <> "" Then
                Dim ItemCode = ""
                Dim Itemname = ""
                If cboSearchType.SelectedIndex = 0 Then

                    bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", SearchString.ToString.Replace("'", "''")))
                Else
                    bsdata.Filter(String.Format(cboSearchType.Text + "  like  '{0}%' ", SearchString.ToString.Replace("'", "''")))
                End If
                panelsearch.Visible = True
                dgvSubMenu.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                If dgvSubMenu.SelectedRows.Count = 0 Then
                    If dgvSubMenu.Rows.Count > 0 Then
                        dgvSubMenu.Rows(0).Selected = True
                    Else
                        bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
                        panelsearch.Visible = True

                    End If
                End If
                dgvSubMenu.Visible = True
                If dgvSubMenu.Columns.Count > 2 Then
                    dgvSubMenu.Columns(0).Visible = False
                End If

            Else
            End If
            panelsearch.BackColor = dgvSubMenu.AlternatingRowsDefaultCellStyle.BackColor
            Dim myWindowStyles As New WindowStyles
            myWindowStyles.GridDefaultsStyle2(Me.dgvSubMenu)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the query and the search-column list, so changes to the view or the settings show
    ''' up.
    ''' </summary>
    Private Sub BTNrEFRESHsUBWINDOW_Click(sender As Object, e As EventArgs) Handles BTNrEFRESHsUBWINDOW.Click
        BindSubwindow()
    End Sub

    ''' <summary>
    ''' The offered-item box is coloured while it has focus, and IntSerach is set to 2.
    ''' </summary>
    Private Sub txtofferitem_GotFocus(sender As Object, e As EventArgs) Handles txtofferitem.GotFocus
        txtofferitem.BackColor = Color.LightGreen
        IntSerach = 2
    End Sub

    ''' <summary>
    ''' Handles Enter, which picks an item, and the arrow and page keys, which move through the
    ''' pop-up. The first block handles selection and the second handles navigation.
    ''' </summary>
    Private Sub txtofferitem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtofferitem.KeyDown

        Try
            If e.KeyCode = Keys.F3 Then
            ElseIf e.KeyCode = Keys.Enter Then
                ' Enter on an empty box with no pop-up open only shows a notice.
                If txtofferitem.Text.Trim = "" And panelsearch.Visible = False Then
                    Dim myNotifier As New notifier
                    myNotifier.shownotification("Searching items", "Could not find any item")
                    Exit Sub
                End If
                ' In mode 0, the selected row's ID cell alone identifies the item. The typed text
                ' is not passed to FillItemOffer.
                If mytrans.IntSmartSearchBehavourMode = 0 Then
                    panelsearch.Visible = False
                    If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                    If dgvSubMenu.SelectedRows.Count = 0 Then
                        dgvSubMenu.Rows(0).Selected = True
                    End If
                    ' Cells(0) is the ID column added in BindSubwindow, so the Tag receives the
                    ' item's stock ID.
                    txtofferitem.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    If FillItemOffer("", 0, CInt(Val(txtofferitem.Tag)), "") = True Then
                        panelsearch.Visible = False
                        txtWhenBillAmtGreaterThan.Focus()
                    End If
                    panelsearch.Visible = False
                ElseIf mytrans.IntSmartSearchBehavourMode = 1 Then
                    If panelsearch.Visible = True Then
                        If dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        If dgvSubMenu.SelectedRows.Count > 0 Then txtofferitem.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    End If
                    If FillItemOffer(txtofferitem.Text, 0, CInt(Val(txtofferitem.Tag)), "") = True Then
                        panelsearch.Visible = False
                        txtWhenBillAmtGreaterThan.Focus()
                    Else
                        ShowSubWindowSmar(txtofferitem.Text)
                    End If
                ElseIf mytrans.IntSmartSearchBehavourMode = 2 Then
                    If panelsearch.Visible = True AndAlso dgvSubMenu.SelectedRows.Count > 0 Then
                        txtofferitem.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                    End If
                    If mytrans.BCString = "" Then
                    End If
                    If FillItemOffer("", 0, CInt(Val(txtofferitem.Tag)), txtofferitem.Text) = True Then
                        panelsearch.Visible = False
                        txtWhenBillAmtGreaterThan.Focus()
                    Else
                        ShowSubWindowSmar(txtofferitem.Text)
                    End If
                End If
            End If
            ' The arrow keys open the pop-up under the offered-item box and refilter it by the
            ' current text.
            If e.KeyValue = Keys.Down Or e.KeyValue = Keys.Up Then
                panelsearch.Visible = True
                panelsearch.BringToFront()
                ShowSubWindow(txtofferitem.Text)
                panelsearch.Left = txtofferitem.Left + 10
                panelsearch.Top = Me.TabOffer.Top + txtSellingitem.Height + 60
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        ' RowNo starts at 0, so in every case the selection falls back to row 0.
        Dim RowNo As Integer
        Try
            Dim a As TextBox = sender
            ' Navigation only applies while the pop-up is showing. An empty result ends the
            ' handler.
            If panelsearch.Visible = True Then

                If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                If dgvSubMenu.SelectedRows.Count = 0 Then
                    dgvSubMenu.Rows(0).Selected = True
                End If
                Dim e1 As KeyEventArgs = e
                If e1.KeyValue = Keys.Down Then
                    ' RowNo starts at 0, so Down on the last row wraps to row 0; Up is clamped to row 0.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 Then
                        RowNo = dgvSubMenu.SelectedRows(0).Index + 1
                    End If
                    dgvSubMenu.ClearSelection()
                    If RowNo > -1 Then
                        dgvSubMenu.Rows(RowNo).Selected = True
                    End If
                    ' The key is marked handled, so the arrow moves the grid selection and not the
                    ' caret in the text box.
                    e.Handled = True
                ElseIf e1.KeyValue = Keys.Up Then
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount Then
                        RowNo = dgvSubMenu.SelectedRows(0).Index - 1
                    End If
                    If RowNo < 0 Then RowNo = 0
                    dgvSubMenu.ClearSelection()
                    If RowNo > -1 Then

                        dgvSubMenu.Rows(RowNo).Selected = True
                    End If
                    e.Handled = True
                End If
                ' Column 1 is ItemCode under the default query, and it is copied to lblSelected as
                ' feedback.
                lblSelected.Text = dgvSubMenu.SelectedRows(0).Cells(1).Value
                ' On the last row there is no next row to check, so the scroll check is skipped.
                If dgvSubMenu.SelectedRows(0).Index + 1 < dgvSubMenu.Rows.Count AndAlso dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed = False Then
                    dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index
                End If
                ' Page Down and Page Up step through the search columns, wrapping at both ends.
                ' For example, with four entries, Page Down on index 3 goes back to 0 (AnyWhere).
                If e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Next Then
                    If cboSearchType.SelectedIndex < cboSearchType.Items.Count - 1 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex + 1
                    Else
                        cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.Prior Then
                    If cboSearchType.SelectedIndex > 0 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex - 1
                    Else
                        cboSearchType.SelectedIndex = cboSearchType.Items.Count - 1
                    End If
                End If

            End If

        Catch exdb As Exception

            ' Errors whose message mentions Index are ignored without a message. All other errors
            ' are reported under the product name.
            If InStr(exdb.Message, "Index") > 0 Then
            Else
                MessageBox.Show(exdb.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Restores the normal colour set when the box gained focus.
    ''' </summary>
    Private Sub txtofferitem_LostFocus(sender As Object, e As EventArgs) Handles txtofferitem.LostFocus
        txtofferitem.BackColor = Color.White

    End Sub


End Class
