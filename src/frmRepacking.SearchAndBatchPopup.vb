' Loads one stock record into the scrap grid as label/value rows, opens a batch picker over
' matching stock, and drives the item search box and batch grid from the keyboard. In the search
' box, Enter resolves an item through FillItem according to mytrans.IntSmartSearchBehavourMode,
' falling back to ShowSubWindow when nothing is filled. The arrow keys move through dgvSubMenu,
' and PageUp/PageDown cycle cboSearchType. In the batch popup, Enter passes the chosen row's stock
' ID to FillItem. txtSearch.Tag carries the selected item ID from the sub-menu into FillItem, and
' DGVBatch.Tag records that the button column was already added.
Imports System.Drawing.Printing
Imports ThoughtWorks.QRCode.Codec.Util
Imports BarcodeFree

Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills dgvItemMasterScrap with rows of a display label plus its raw value, read from one
    ''' vwstockQty row, in a fixed order that the hiding step at the end depends on. It returns True
    ''' whenever no exception occurs, including when no record is found and the grid is left empty.
    ''' It returns False only after showing an exception message. rs is not declared here, so when
    ''' Itemstockid is 0 or less no query runs and the eof check reads whatever rs already holds.
    ''' </summary>
    Private Function RefilDGVItemScrap(ByVal Itemstockid As Integer) As Boolean
        Try
            Dim OldMRP As Double = 0
            Dim OldPrate As Double = 0
            Dim txtid As Long = 1000
            lblQOHScrap.BackColor = tlbgrid.BackColor
            ' Resets the quantity label to 0 with the normal colour first, so an item with no
            ' record or a null ItemQOH shows 0.
            lblQOHScrap.Text = 0
            If Itemstockid > 0 Then rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
            dgvItemMasterScrap.Rows.Clear()
            Dim rsRate As New sqlControl
            If Not rs.eof Then
                dgvItemMasterScrap.Rows.Add(rs("ItemName"), rs("ItemName"))
                If IsDBNull(rs("ItemQOH")) = False Then lblQOHScrap.Text = Val(rs("ItemQOH"))
                ' A negative stock level is flagged in red; for example, ItemQOH of -3 colours the
                ' label, while 0 or more keeps the toolbar colour.
                If Val(lblQOHScrap.Text) < 0 Then
                    lblQOHScrap.BackColor = Color.PaleVioletRed
                Else
                    lblQOHScrap.BackColor = tlbgrid.BackColor
                End If
                dgvItemMasterScrap.Rows.Add(rs("Itemcode"), rs("Itemcode"))
                dgvItemMasterScrap.Rows.Add(rs("BatchUnique"), rs("BatchUnique"))
                ' The dated row needs BlnExpiry to equal 1 and ExpiryDate to parse as a date.
                ' Otherwise a fixed placeholder row is added, so this slot always holds exactly
                ' one row and later positions do not move.
                If Val(rs("BlnExpiry")) = 1 And IsDate(rs("ExpiryDate")) Then
                    dgvItemMasterScrap.Rows.Add("Expiry" & FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate), FormatDateTime(rs("ExpiryDate"), DateFormat.ShortDate))
                Else
                    dgvItemMasterScrap.Rows.Add("ExpiryNA", "20-Jun-2025")
                End If
                OldMRP = rs("MRP")
                ' The Prate row exists only when MParentVchTypeID is 20. It pushes every later row
                ' down by one, which is why hideFrom depends on the same value.
                Select Case MParentVchTypeID
                    Case 20
                        dgvItemMasterScrap.Rows.Add("Prate" & FormatAmt(Val(rs("Prate")), DCSApp.Gdecimal), Val(rs("Prate")))
                    Case Else

                End Select

                dgvItemMasterScrap.Rows.Add("MRP" & FormatAmt(Val(OldMRP), DCSApp.Gdecimal), Val(OldMRP))

                dgvItemMasterScrap.Rows.Add("Unit " & rs("Unit1"), rs("Unit1"))
                ' The selected tax mode's item data picks the tax row. Mode 0 adds a zero row, 1
                ' copies txtTaxPer, 2 uses the item's own rate, and any other value adds a zero
                ' row and also clears txtTaxPer.
                If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then
                    dgvItemMasterScrap.Rows.Add("Tax%NA", 0)
                ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                    dgvItemMasterScrap.Rows.Add("Tax%" & FormatAmt(Val(txtTaxPer.Text), DCSApp.Gdecimal), Val(txtTaxPer.Text))
                ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                    Dim ledgerTax As Double
                    ' An item with more than one tax class has its rate worked out for the voucher
                    ' date through dbo.GetTaxPer. If that query returns no row, the view's
                    ' IGSTTaxPer is used instead, as it is for single-class items.
                    If Val(rs("NoofTaxClass")) > 1 Then
                        Dim rsLedgerTaxclass As New sqlControl
                        rsLedgerTaxclass.Open("Select itemID ,dbo.GetTaxPer(" & Val(rs("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & Val(rs("ItemID")))
                        If rsLedgerTaxclass.eof = False Then
                            ledgerTax = FormatAmt(Val(Val(rsLedgerTaxclass("IGSTTaxPer"))), DCSApp.Gdecimal)
                        Else
                            ledgerTax = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                        End If
                    Else
                        ledgerTax = FormatAmt(Val(Val(rs("IGSTTaxPer"))), DCSApp.Gdecimal)
                    End If

                    dgvItemMasterScrap.Rows.Add("Tax%" & FormatAmt(Val(ledgerTax), DCSApp.Gdecimal), Val(ledgerTax))
                Else
                    dgvItemMasterScrap.Rows.Add("Tax%NA", 0)
                    txtTaxPer.Text = 0
                End If
                ' Both branches add the same PRI row, so the row count never depends on
                ' mytrans.MParentVchTypeID. The count depends only on the unqualified
                ' MParentVchTypeID checked earlier.
                Select Case mytrans.MParentVchTypeID
                    Case 20

                        dgvItemMasterScrap.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                    Case Else
                        dgvItemMasterScrap.Rows.Add("PRI:" & FormatAmt(Val(Val(rs("RateInclusivePurchase"))), DCSApp.Gdecimal), rs("RateInclusivePurchase"))
                End Select

                dgvItemMasterScrap.Rows.Add("CRATE" & FormatAmt(Val(rs("CRate")), DCSApp.Gdecimal), rs("CRate"))

                dgvItemMasterScrap.Rows.Add("PRATE" & FormatAmt(Val(rs("PRate")), DCSApp.Gdecimal), rs("PRate"))

                dgvItemMasterScrap.Rows.Add("UnitID" & FormatAmt(Val(rs("UNITID")), DCSApp.Gdecimal), rs("UNITID"))

                ' Cess values are shown only in tax mode 2. The other modes still add two zero
                ' rows, keeping the CRATE/PRATE/UnitID positions fixed for the hiding step.
                If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                    dgvItemMasterScrap.Rows.Add("CessPer" & FormatAmt(Val(rs("CessPer")), DCSApp.Gdecimal), rs("CessPer"))

                    dgvItemMasterScrap.Rows.Add("ComCessQty" & FormatAmt(Val(rs("CompCessQty")), DCSApp.Gdecimal), rs("CompCessQty"))
                Else
                    dgvItemMasterScrap.Rows.Add("CessPer:00", 0)

                    dgvItemMasterScrap.Rows.Add("ComCessQty:00", 0)
                End If
                dgvItemMasterScrap.Rows.Add("AgentCom:" & FormatAmt(Val(rs("agentCommPer")), DCSApp.Gdecimal), rs("agentCommPer"))
                dgvItemMasterScrap.Rows.Add("Coolie:" & FormatAmt(Val(rs("Coolie")), DCSApp.Gdecimal), rs("Coolie"))

                ' The CRATE, PRATE and UnitID rows are hidden by position: rows 9, 10 and 11
                ' when MParentVchTypeID is 20 and the Prate row is there, rows 8, 9 and 10
                ' without it. Adding or removing any earlier row changes what gets hidden.
                Dim hideFrom As Integer = If(MParentVchTypeID = 20, 9, 8)
                dgvItemMasterScrap.Rows(hideFrom + 2).Visible = False
                dgvItemMasterScrap.Rows(hideFrom + 1).Visible = False
                dgvItemMasterScrap.Rows(hideFrom).Visible = False

            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Binds active stock rows to DGVBatch, filtered by batch code when one is given and otherwise
    ''' by item code. Single quotes are doubled so the value stays inside its SQL literal. The popup
    ''' is then sized from DGVItem and centred on the form.
    ''' </summary>
    Private Sub fillBatchSubWindow(ByVal BatchCode As String, Optional ByVal ItemCode As String = "")
        Dim rs As New sqlControl, sSQL As String = ""
        If BatchCode <> "" Then
            sSQL = " SELECT ItemStockID,ItemCode,ItemName,BatchCode,Unit1,ExpiryDate,MRP,Qty FROM vwstockqty   where activestatus =1 and StockActiveStatus=1 and BatchCode='" & BatchCode.Replace("'", "''") & "'"
        Else
            sSQL = " SELECT ItemStockID,ItemCode,ItemName,BatchCode,Unit1,ExpiryDate,MRP,Qty FROM vwstockqty   where activestatus =1 and StockActiveStatus=1 and ItemCode='" & ItemCode.Replace("'", "''") & "'"
        End If
        rs.Open(sSQL)
        DGVBatch.DataSource = rs.bsData
        ' Column 1 is ItemCode in the select list, so it is hidden here and again after the
        ' auto-resize.
        DGVBatch.Columns(1).Visible = False

        batchDisplay.Width = DGVItem.Width + 20
        batchDisplay.Height = DGVItem.Height

        Dim btc As New DataGridViewButtonColumn
        btc.HeaderText = "Enter"
        btc.Width = 48
        btc.Name = "ButtonColumn"
        btc.UseColumnTextForButtonValue = True
        btc.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        btc.FlatStyle = FlatStyle.Standard
        btc.CellTemplate.Style.BackColor = Color.Red
        btc.Text = "Enter"
        ' The grid is rebound on every call but the button column must be added only once, so the
        ' Tag acts as a flag. An unset Tag compares as an empty string, so the first call inserts
        ' the column at index 8, after the eight selected columns.
        If DGVBatch.Tag <> "1" Then DGVBatch.Columns.Insert(8, btc)
        DGVBatch.Tag = "1"
        DGVBatch.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        DGVBatch.Focus()
        With DGVBatch.RowTemplate
            .MinimumHeight = 25
        End With
        DGVBatch.Columns(1).Visible = False
        Me.batchDisplay.BringToFront()
        ' The popup is centred by integer division of the spare space; for example, a form 1000
        ' wide and a popup 620 wide give a Left of 190.
        batchDisplay.Left = (Me.Width - batchDisplay.Width) / 2
        batchDisplay.Top = (Me.Height - batchDisplay.Height) / 2
        batchDisplay.Visible = True
        DGVBatch.Focus()
    End Sub

    Private Sub txtSearch_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.EnabledChanged

    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        Try
            ' Both Tags get 0 instead of Nothing, so the later Val(txtSearch.Tag) calls in KeyDown
            ' read a number.
            If txtItemName.Tag Is Nothing Then txtItemName.Tag = 0

            If txtSearch.Tag Is Nothing Then txtSearch.Tag = 0
            ToolTip1.SetToolTip(txtSearch, "Press any key to start searching or Press Down arrow to load Virtua Search")
            textboxgotfocus(txtSearch)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Two Try blocks run in sequence: the first handles commands and Enter, the second handles
    ''' navigation within dgvSubMenu. Any Exit Sub in the first block also skips the navigation.
    ''' </summary>
    Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            ' The function keys act only while the search panel is open; otherwise they fall
            ' through to the rest of the handler.
            If e.KeyCode = Keys.F3 And panelsearch.Visible = True Then

                btnNew_Click(sender, e)

            ElseIf e.KeyCode = Keys.F4 And panelsearch.Visible = True Then

                btnItemEdit_Click(sender, e)

            ElseIf e.KeyCode = Keys.F8 And panelsearch.Visible = True Then

                BTNrEFRESHsUBWINDOW_Click(sender, e)

            ElseIf e.KeyCode = Keys.F6 And panelsearch.Visible = True Then

                btnView_Click(sender, e)


            ElseIf e.KeyCode = Keys.Enter Then

                Dim itemfound As Boolean = False

                ' Enter with blank text and no open panel just shows a notification and stops.
                If txtSearch.Text.Trim = "" And panelsearch.Visible = False Then

                    Dim msg As New notifier

                    msg.shownotification("Searching items", "Could not find any item")
                    Exit Sub

                Else

                    ' In mode 0, FillItem receives only the ID from column 0 of the selected
                    ' sub-menu row, using the first row if none is selected. Mode 1 also passes
                    ' the typed text and reopens the sub window on failure. Mode 2 passes the text
                    ' as the last argument and reopens the window only when the batch grid is not
                    ' showing.
                    If mytrans.IntSmartSearchBehavourMode = 0 Then

                        panelsearch.Visible = False

                        ' In mode 0, an empty sub-menu ends the key press without filling
                        ' anything.
                        If dgvSubMenu.Rows.Count = 0 Then Exit Sub

                        If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)

                        If FillItem("", 0, Val(txtSearch.Tag), "") Then

                            panelsearch.Visible = False
                            txtQty.Focus()
                        End If
                        panelsearch.Visible = False
                    ElseIf mytrans.IntSmartSearchBehavourMode = 1 Then
                        If panelsearch.Visible = True AndAlso dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        If panelsearch.Visible = True AndAlso dgvSubMenu.SelectedRows.Count > 0 Then txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)

                        If FillItem(txtSearch.Text, 0, Val(txtSearch.Tag), "") Then

                            panelsearch.Visible = False
                            txtQty.Focus()

                        Else

                            ShowSubWindow(txtSearch.Text)
                        End If
                    ElseIf mytrans.IntSmartSearchBehavourMode = 2 Then
                        If panelsearch.Visible = True AndAlso dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        If panelsearch.Visible = True AndAlso dgvSubMenu.SelectedRows.Count > 0 Then txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                        If mytrans.BCString = "" Then
                        End If
                        If FillItem("", 0, Val(txtSearch.Tag), txtSearch.Text) Then

                            panelsearch.Visible = False
                            txtQty.Focus()

                        Else
                            If DGVBatch.Visible = True Then
                            Else
                                ShowSubWindow(txtSearch.Text)
                            End If
                        End If


                    End If
                End If


            End If
            ' These keys are handled only while the batch grid is hidden. Up or Down opens the
            ' search panel with the current text. Enter in intEnterKeyBehavourMode 2 also runs
            ' btnFill_Click and returns before the navigation block.
            If DGVBatch.Visible = False Then

                If e.KeyValue = Keys.Down Or e.KeyValue = Keys.Up Then

                    panelsearch.Visible = True

                    panelsearch.BringToFront()

                    ShowSubWindow(txtSearch.Text)

                End If
                If (e.KeyCode = Keys.Enter) Then
                    If mytrans.intEnterKeyBehavourMode = 2 Then
                        btnFill_Click(sender, e)
                        Exit Sub
                    End If

                End If
            Else

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try



        Try

            Dim mTxtBox As TextBox = CType(sender, TextBox)

            If panelsearch.Visible = True Then
                Dim nextindex As Integer
                If dgvSubMenu.Rows.Count = 0 Then Exit Sub

                If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                ' Down moves one row forward, and nextindex starts at 0, so the last row wraps to
                ' the first. For example, with 5 rows, Down from index 4 selects index 0.
                If e.KeyValue = Keys.Down Then

                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 Then nextindex = dgvSubMenu.SelectedRows(0).Index + 1
                    dgvSubMenu.ClearSelection()
                    If nextindex > -1 Then dgvSubMenu.Rows(nextindex).Selected = True
                    ' Marking the key handled stops the text box from also acting on the arrow.
                    e.Handled = True

                ElseIf e.KeyValue = Keys.Up Then

                    ' Up moves one row back and clamps at 0, so Up on the first row keeps it
                    ' selected.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount Then nextindex = dgvSubMenu.SelectedRows(0).Index - 1
                    If nextindex < 0 Then nextindex = 0
                    dgvSubMenu.ClearSelection()
                    If nextindex > -1 Then dgvSubMenu.Rows(nextindex).Selected = True

                    e.Handled = True
                End If

                ' The label mirrors column 1 of the newly selected row.
                lblSelected.Text = dgvSubMenu.SelectedRows(0).Cells(1).Value

                ' On the last row there is no next row to check, so the scroll check is skipped.
                If dgvSubMenu.SelectedRows(0).Index + 1 < dgvSubMenu.Rows.Count AndAlso Not dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed Then

                    ' When the row below the selection is off screen, the grid scrolls so that the
                    ' selection becomes the top visible row.
                    dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index
                End If


                ' PageDown and PageUp cycle the search type with wraparound; for example, with 3
                ' types, PageDown from index 2 goes to 0 and PageUp from 0 goes to 2.
                If e.KeyCode = Keys.PageDown Then
                    If cboSearchType.SelectedIndex < cboSearchType.Items.Count - 1 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex + 1
                    Else
                        cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.PageUp Then
                    If cboSearchType.SelectedIndex > 0 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex - 1
                    Else
                        cboSearchType.SelectedIndex = cboSearchType.Items.Count - 1
                    End If
                End If

            End If

        Catch ex As Exception
            ' Any exception whose message contains "Index" is ignored without a message; all
            ' others are shown.
            If InStr(ex.Message, "Index") > 0 Then

            Else
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try


    End Sub


    ''' <summary>
    ''' Enter is suppressed so the grid does not also move to the next row. The current row's column
    ''' 0, ItemStockID in the batch query, goes to FillItem. The last grid row is never used.
    ''' </summary>
    Private Sub DGVBatch_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVBatch.KeyDown
        If e.KeyCode = Keys.Enter Then

            e.SuppressKeyPress = True

            Try

                Dim rowIndex As Integer = Convert.ToInt64(DGVBatch.CurrentCell.RowIndex)

                If rowIndex < (DGVBatch.Rows.Count - 1) Then
                    Dim id As Integer = DGVBatch.Rows(rowIndex).Cells(0).Value
                    If FillItem("", 0, id, "") Then

                        batchDisplay.Visible = False


                        ' In smart-search mode 0, a successful pick fills the line at once; in
                        ' other modes it only moves focus to the quantity box.
                        If mytrans.IntSmartSearchBehavourMode = 0 Then
                            btnFill_Click(sender, e)
                            Exit Sub

                        Else
                            txtQty.Focus()
                        End If

                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        Else

            ' Up and Down are left to the grid's own navigation, and any other key shows a prompt
            ' explaining which keys work.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then

                Exit Sub

            End If
            MessageBox.Show("Please press Enter or Up Down arrows to select", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If
    End Sub

End Class
