' Handles item tax, bill printing, item search and the on-screen keyboard for the touch entry
' form. A tax-mode change re-reads each grid item's rates, applies them to the row, then
' recalculates totals. Item search loads once: BindSubwindow turns mytrans.strsmartsearchQuery
' into the bsdata source. txtSearchItem_TextChanged then filters bsdata, and txtSearchItem_KeyDown
' moves the selection. On Enter, the chosen row's ID goes to FillItem, and btnFill_Click runs if
' that succeeds; the batch grid follows the same FillItem-then-btnFill_Click path. Printing builds
' a Windows print designer and prints, previews or disposes it based on the mytrans print flags.
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Net.Http
Imports Google.Apis.Drive.v3
Imports Google.Apis.Services
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Upload
Imports DCSControls
Imports System.Runtime.InteropServices

Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form


    Private Sub cmbTaxMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTaxMode.SelectedIndexChanged
        ' With On Error Resume Next, a failing statement is skipped and the next one runs, so a
        ' row can end up only partly updated.
        On Error Resume Next
        ' Runs only when the user changed the combo, so selections made in code do not re-read the
        ' rates.
        If Me.ActiveControl.Name <> cmbTaxMode.Name Then Exit Sub
        ' With items already on the bill, the half-entered item is cleared before the new rates
        ' apply.
        If Val(txtNetAmount.Text) > 0 Then
            txtSearch.Text = ""
            txtSearch.Tag = ""
            txtItemName.Text = ""
            txtItemName.Tag = ""
            NotifyIcon("Tax Change ", "You are in the middle of a transaction. Clearing the item and changing tax percentage ", 5000)
        End If
        Dim sql As New sqlControl
        For i As Integer = 0 To dgvItem.RowCount - 1
            If Val(dgvItem(cItemID, i).Value) > 0 Then
                sql.Open("Select VAT,IGSTTaxPer,CessPEr,CompCessQty,NoofTaxClass,ItemID,slabtaxString,blnSlabSystem,FloodCessPer from vwstockqty where ItemID=" & Val(dgvItem(cItemID, i).Value))
                While Not sql.eof
                    ' The selected item-data code picks the rates: 0 zeroes every tax and cess
                    ' column, 1 takes VAT only, 2 takes IGST with its cesses, and any other code
                    ' zeroes only the tax percent.
                    If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 0 Then ' no tax
                        dgvItem(ctaxPer, i).Value = 0
                        dgvItem(cCCessPer, i).Value = 0
                        dgvItem(cCCompCessQty, i).Value = 0
                        dgvItem(ctaxPer, i).Value = 0
                        dgvItem(cFloodCessPer, i).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then ' pur local tax  -vat
                        ' Local mode keeps only VAT, so all cess columns are zeroed.
                        dgvItem(ctaxPer, i).Value = FormatAmt(Val(sql("VAT")), DCSApp.Gdecimal)
                        dgvItem(cCCessPer, i).Value = 0
                        dgvItem(cCCompCessQty, i).Value = 0
                        dgvItem(cFloodCessPer, i).Value = 0
                    ElseIf cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then ' pur interstate Tax  -igst
                        ' Interstate mode takes IGST, cess and compound cess per quantity from the
                        ' view.
                        dgvItem(ctaxPer, i).Value = FormatAmt(Val(sql("IGSTTaxPer")), DCSApp.Gdecimal)
                        dgvItem(cCCessPer, i).Value = FormatAmt(Val(sql("CessPEr")), DCSApp.Gdecimal)
                        dgvItem(cCCompCessQty, i).Value = FormatAmt(Val(sql("CompCessQty")), DCSApp.Gdecimal)
                        ' Flood cess needs all of these: parent voucher type 1 or 3, a GST number
                        ' shorter than 5 characters and state code 32. For example, an empty GST
                        ' number, state 32 and parent type 1 picks up the view's FloodCessPer; any
                        ' other case sets it to 0.
                        If (mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 3) And txtGSTNo.Text.Length < 5 And Val(cmbStateCode.ItemData(cmbStateCode.SelectedIndex)) = 32 And cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 2 Then
                            dgvItem(cFloodCessPer, i).Value = FormatAmt(Val(sql("FloodCessPer")), DCSApp.Gdecimal)
                        Else
                            dgvItem(cFloodCessPer, i).Value = 0
                        End If
                        Dim Slabbasedtax As String
                        ' An item with more than one tax class takes its rate from dbo.GetTaxPer
                        ' for the voucher date. If that query returns no row, the view's
                        ' IGSTTaxPer is used.
                        If Val(sql("NoofTaxClass")) > 1 Then
                            Dim sqlIGSTTaxPer As New sqlControl
                            sqlIGSTTaxPer.Open("Select itemID ,dbo.GetTaxPer(" & Val(sql("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as IGSTTaxPer from tblitemmaster where ItemID=" & sql("ItemID"))
                            If sqlIGSTTaxPer.eof = False Then
                                dgvItem(ctaxPer, i).Value = FormatAmt(Val(Val(sqlIGSTTaxPer("IGSTTaxPer"))), DCSApp.Gdecimal)
                            Else
                                dgvItem(ctaxPer, i).Value = FormatAmt(Val(Val(sql("IGSTTaxPer"))), DCSApp.Gdecimal)
                            End If
                        Else
                            dgvItem(ctaxPer, i).Value = FormatAmt(Val(Val(sql("IGSTTaxPer"))), DCSApp.Gdecimal)
                        End If
                        ' Slab items replace the rate set above with one chosen by
                        ' getSlabbasedTaxRate from the slab string and the row's rate. For
                        ' multi-class items the slab string comes from dbo.GetTaxPerSlab, and if
                        ' that returns no row the earlier rate stays.
                        If Val(sql("blnSlabSystem")) > 0 Then
                            Slabbasedtax = sql("slabtaxString")
                            If Val(sql("NoofTaxClass")) > 1 Then
                                Dim sqlIGSTTaxPer As New sqlControl
                                sqlIGSTTaxPer.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(sql("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as slabtaxString from tblitemmaster where ItemID=" & sql("ItemID"))
                                If sqlIGSTTaxPer.eof = False Then
                                    Slabbasedtax = sqlIGSTTaxPer("slabtaxString")
                                    dgvItem(ctaxPer, i).Value = Val(getSlabbasedTaxRate(sqlIGSTTaxPer("slabtaxString"), Val(dgvItem(cRate, i).Value)))
                                End If
                            Else
                                Slabbasedtax = sql("slabtaxString")
                                dgvItem(ctaxPer, i).Value = Val(getSlabbasedTaxRate(sql("slabtaxString"), Val(dgvItem(cRate, i).Value)))
                            End If
                        End If
                    Else 'no tax
                        ' This branch leaves the cess columns as they were and clears only the tax
                        ' percent.
                        dgvItem(ctaxPer, i).Value = 0
                    End If

                    ' The loop walks every view row for the item ID, so with several rows the last
                    ' one's values end up in the grid.
                    sql.MoveNext()
                End While
            End If
        Next

        ' Totals are recalculated once, after all rows are updated.
        CALCTOTAL()

    End Sub

    Private Sub btnCloseParty_Click(sender As Object, e As EventArgs) Handles btnCloseParty.Click
        panelpartyprofile.Visible = False
    End Sub
    Private Function PrepareInvoicePrint() As Form

    End Function
    Private Sub ShowMyPrint(frm As Object)
    End Sub

    ''' <summary>
    ''' Does nothing unless print-immediately or show-preview is set. FillPrintDetails fills the
    ''' print data for PrintCopy first. Then a new print designer window is set up with the parent
    ''' and current voucher types and the chosen print scheme.
    ''' </summary>
    Private Sub PrintBillWindows(sender As Object, e As EventArgs, PrintCopy As Integer)
        If mytrans.BLNPRINTIMMEDIATELY = True Or mytrans.BLNSHOWPREVIEW = True Then
            FillPrintDetails(False, False, PrintCopy)
            Wp = New frmWindowsPrintDesigner
            Wp.Visible = False
            Wp.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
            If mytrans.BLNSHOWPREVIEW Then
                Wp.Show()
                Wp.Visible = True
                Wp.Focus()
                Wp.BringToFront()
            Else
                ' Without preview, the designer is shown behind the form and DoEvents lets it
                ' finish loading before it is hidden. Its print button then works on a loaded
                ' form.
                Wp.Show()
                Wp.SendToBack()
                Application.DoEvents()
                Wp.Visible = False
            End If

            If mytrans.BLNSHOWPREVIEW = False Then Wp.Hide()
            If mytrans.BLNSHOWPREVIEW = True Then
                Wp.Show()
                Wp.Visible = True
                Wp.Focus()
                Wp.BringToFront()
            End If


            ' After the prompt this path, too, goes on to the final dispose step.
            If mytrans.BLNPRINTCONFIRMATION = True Then
                If MsgBox("Do you want to print now", vbQuestion + vbYesNo) = vbYes Then
                    Wp.btnprint_Click(sender, e)
                End If
            Else
                ' Without confirmation, printing happens only with print-immediately; preview
                ' alone just leaves the designer open for the user.
                If mytrans.BLNPRINTIMMEDIATELY = True Then
                    Wp.btnprint_Click(sender, e)
                End If
                If mytrans.BLNSHOWPREVIEW = False Then Wp.Hide()
            End If

        End If
        ' A previewed designer stays open for the user, and any other one is disposed once
        ' printing is done.
        If mytrans.BLNSHOWPREVIEW = False Then Wp.Dispose()
    End Sub
    ''' <summary>
    ''' An empty name or value becomes a single space before the ReportParameter is built.
    ''' </summary>
    Function ReportParameter(ByVal Name As String, ByVal Value As String) As ReportParameter
        If Value = "" Then Value = " "
        If Name = "" Then Name = " "
        Return New ReportParameter(Name, Value)
    End Function
    ''' <summary>
    ''' Prepares the search query and binds the result to dgvSubMenu, then fills cboSearchType with
    ''' the column names to search on. An empty query is replaced by the default vwsmartSearch
    ''' query.
    ''' </summary>
    Private Sub BindSubwindow()
        Try
            If mytrans.strsmartsearchQuery = "" Then mytrans.strsmartsearchQuery = " select ItemCode,ItemName,MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"
            ' The whole query is upper-cased here, so later replacements match upper-case
            ' patterns. This step makes ItemStockID, aliased ID, the first column, which later
            ' code reads as cell 0.
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("select ItemCode".ToUpper, "Select ItemStockID as ID,ItemCode")
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("cast(ItemNameUniCode as varchar(50))".ToUpper, "ItemNameUniCode")
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("CAST(ITEMNAME AS VARCHAR(50))".ToUpper, "ITEMNAME")
            ' String.Replace changes every "SELECT " in the query, subqueries included, when the
            ' ID alias is still missing.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "ItemStockID as".ToUpper) = 0 Then mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.ToUpper.Replace("select ".ToUpper, "Select ItemStockID as ID,")
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "ItemStockID as".ToUpper) = 0 Then MsgBox("Query not working")
            ' The filter in txtSearchItem_TextChanged searches on the upper-case ANYWHERE column
            ' name.
            mytrans.strsmartsearchQuery = mytrans.strsmartsearchQuery.Replace("Anywhere", "ANYWHERE")
            bsdata.Open(mytrans.strsmartsearchQuery)
            ' A query that returns no rows is replaced by the default query with the ID column,
            ' and the data is loaded again.
            If bsdata.RecordCount = 0 Then
                mytrans.strsmartsearchQuery = " select ItemStockID as ID,ItemCode,ItemName,MRP, (cast(ItemCode as varchar(50)) + cast(ItemName as varchar(50)) + cast(MRP as varchar(50))) AS Anywhere,ItemId,itemStockID from  vwsmartSearch order by ItemCode,ItemName,MRP,ItemId,itemStockID"
                bsdata.Open(mytrans.strsmartsearchQuery)
            End If
            ' A query with a QTY column sets BlnrefreshItemSearchWindow.
            If InStr(mytrans.strsmartsearchQuery.ToUpper, "QTY", CompareMethod.Text) > 0 Then
                BlnrefreshItemSearchWindow = True
            End If

            If dgvSubMenu.Columns.Count > 2 Then dgvSubMenu.Columns(0).Visible = False
            Try
                ' Errors from the grid style are ignored, so the binding still goes ahead.
                Dim winstyle As New WindowStyles
                winstyle.GridDefaultsStyle2(dgvSubMenu)
            Catch ex As Exception
            End Try

            Dim arrSearch() As String
            ' Comma-split pieces without a space become search columns; a spaced piece is skipped,
            ' and one containing FROM ends the loop. For the default query this gives AnyWhere,
            ' ITEMCODE, ITEMNAME, MRP and ITEMID. The aliased ID and ANYWHERE pieces contain
            ' spaces and are skipped.
            arrSearch = mytrans.strsmartsearchQuery.Split(",")
            cboSearchType.Items.Clear()

            ' Index 0 must stay AnyWhere because txtSearchItem_TextChanged treats index 0 as the
            ' contains-anywhere search.
            cboSearchType.Items.Add("AnyWhere")
            For i As Integer = 0 To UBound(arrSearch) - 1
                If InStr(arrSearch(i), " ") = 0 Then
                    cboSearchType.Items.Add(arrSearch(i))
                Else
                    If InStr(arrSearch(i).ToUpper, "FROM") > 0 Then
                        Exit For
                    End If
                End If

            Next
            If cboSearchType.Items.Count > 0 Then
                cboSearchType.SelectedIndex = 0
            End If
            dgvSubMenu.DataSource = bsdata.bsData
            dgvSubMenu.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            ' Starting at column 1, this hides the helper columns and right-aligns and tints the
            ' MRP and QTY columns.
            For x As Integer = 1 To dgvSubMenu.Columns.Count - 1
                If dgvSubMenu.Columns(x).Name.ToUpper = "ANYWHERE" Then dgvSubMenu.Columns(x).Visible = False
                If dgvSubMenu.Columns(x).Name.ToUpper = "ITEMID" Or dgvSubMenu.Columns(x).Name.ToUpper = "ITEMSTOCKID" Then dgvSubMenu.Columns(x).Visible = False
                If dgvSubMenu.Columns(x).Name.ToUpper = "MRP" Or dgvSubMenu.Columns(x).Name.ToUpper = "QTY" Then
                    dgvSubMenu.Columns(x).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(x).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvSubMenu.Columns(x).DefaultCellStyle.BackColor = Color.LightPink
                End If
            Next
        Catch ex As Exception
            MsgBox("SubwindowBinding " & ex.Message, vbInformation)
        End Try


    End Sub

    Private Sub DGVBatch_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVBatch.CellClick
        Try

            ' The last grid row is never taken. Cell 0 carries the ID passed to FillItem.
            Dim iRowIndex As Integer = Convert.ToInt64(DGVBatch.CurrentCell.RowIndex)
            If iRowIndex < DGVBatch.Rows.Count - 1 Then
                ' If cell 0 does not convert to an Integer, an exception is raised and the catch
                ' below shows its message.
                Dim SelID As Integer = DGVBatch.Rows(iRowIndex).Cells(0).Value


                ' The batch panel closes and btnFill_Click adds the item only when FillItem
                ' reports success.
                If FillItem("", 0, SelID, "", False) Then
                    batchDisplay.Visible = False
                    btnFill_Click(sender, e)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub DGVBatch_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVBatch.CellContentClick


    End Sub

    ''' <summary>
    ''' Enter does the same as a click on a batch row. SuppressKeyPress stops the grid from also
    ''' handling the key.
    ''' </summary>
    Private Sub DGVBatch_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVBatch.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Try


                Dim iRowIndex As Integer = Convert.ToInt64(DGVBatch.CurrentCell.RowIndex)
                If iRowIndex < DGVBatch.Rows.Count - 1 Then
                    Dim SelID As Integer = DGVBatch.Rows(iRowIndex).Cells(0).Value


                    If FillItem("", 0, SelID, "", False) Then
                        batchDisplay.Visible = False
                        btnFill_Click(sender, e)
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the active control's name in lblOffer and moves focus to the search box for the
    ''' visible panel or the checked toggle. Then it starts the program in osk, keeping the process
    ''' in proc so hideOSK can close it.
    ''' </summary>
    Private Sub btnOSK_Click(sender As Object, e As EventArgs) Handles btnOSK.Click
        Try
            Cursor = Cursors.WaitCursor
            lblOffer.Text = Me.ActiveControl.Name
            If panelsearch.Visible Then
                txtSearchItem.Focus()
            Else
                If btnBatchCode.Checked Then
                    txtSearch.Focus()
                ElseIf btnParty.Checked Then
                    txtpartySearch.Focus()
                ElseIf btnMobile.Checked Then
                    txtMobileNo.Focus()

                End If
            End If


            ' On 64-bit Windows, WOW64 file-system redirection is turned off around Process.Start
            ' so the path resolves to the native system folder, then turned back on. If it cannot
            ' be turned off, nothing is started.
            If Environment.Is64BitOperatingSystem Then
                Dim wow64Value As Long
                If Wow64DisableWow64FsRedirection(wow64Value) Then
                    proc = System.Diagnostics.Process.Start(osk)
                    Wow64EnableWow64FsRedirection(wow64Value)
                End If
            Else
                proc = System.Diagnostics.Process.Start(osk)
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Kills and disposes the keyboard process started by btnOSK_Click. Any exception, such as from
    ''' a process that has already exited, is ignored.
    ''' </summary>
    Private Sub hideOSK()
        Try
            If proc IsNot Nothing Then
                If Val(proc.Id.ToString) > 0 Then
                    proc.Kill()
                    proc.Dispose()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter with an empty box and a hidden panel only shows a notice. Otherwise the panel hides,
    ''' the selected row's ID (or the first row's) goes to FillItem, and on success btnFill_Click
    ''' adds the item and focus returns to txtSearch.
    ''' </summary>
    Private Sub txtSearchItem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchItem.KeyDown
        Try

            If e.KeyCode = Keys.F3 Then
                btnNew_Click(sender, e)
            ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
                If txtSearchItem.Text.Trim = "" And Not panelsearch.Visible Then
                    Dim nf As New notifier
                    nf.shownotification("Searching items", "Could not find any item")
                    Exit Sub

                End If
                panelsearch.Visible = False
                If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True

                txtSearchItem.Tag = (Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString))
                If FillItem("", 0, Val(txtSearchItem.Tag), "", False) = True Then
                    panelsearch.Visible = False

                    btnFill_Click(sender, e)
                    e.SuppressKeyPress = True
                    txtSearch.Focus()
                    Exit Sub
                Else

                    panelsearch.Visible = False

                End If


            End If
            ' Key value 40 is the Down arrow. It, or CCategoryID, opens the search panel filtered
            ' by the typed text.
            If e.KeyValue = 40 Or e.KeyValue = CCategoryID Then
                panelsearch.Visible = True
                panelsearch.BringToFront()
                ShowSubWindow(txtSearchItem.Text)


            End If
            If e.KeyCode = Keys.Enter Then
                ' Reached on Enter only when FillItem failed; in mode 2 btnFill_Click still runs.
                If mytrans.intEnterKeyBehavourMode = 2 Then
                    btnFill_Click(sender, e)
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            Dim tBox As TextBox = DirectCast(sender, TextBox)
            Dim iRowIndex As Integer

            ' Only an open panel is navigated, so after Enter has hidden the panel this block does
            ' nothing.
            If panelsearch.Visible Then

                If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                If e.KeyValue = 40 Then

                    ' On the last row the index stays 0, so Down wraps to the first row. With 5
                    ' rows and index 4 selected, the check 4 < 4 fails and row 0 is selected.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 Then iRowIndex = dgvSubMenu.SelectedRows(0).Index + 1
                    dgvSubMenu.ClearSelection()
                    If iRowIndex > -1 Then
                        dgvSubMenu.Rows(iRowIndex).Selected = True
                    End If
                    e.Handled = True 'keep focus on box so text continues to be typed
                ElseIf e.KeyValue = CCategoryID Then
                    ' Moving up is clamped at row 0: index 0 gives -1, which is reset to 0.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount Then iRowIndex = dgvSubMenu.SelectedRows(0).Index - 1
                    If iRowIndex < 0 Then iRowIndex = 0
                    dgvSubMenu.ClearSelection()
                    If iRowIndex > -1 Then
                        dgvSubMenu.Rows(iRowIndex).Selected = True
                    End If
                    e.Handled = True 'keep focus on box so text continues to be typed
                End If
                ' The label shows the second column's text and the Tag holds the row's ID, which
                ' Enter reads.
                lblSelected.Text = (dgvSubMenu.SelectedRows(0).Cells(1).Value)
                txtSearchItem.Tag = (Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString))
                If DCSApp.BlnCostCentre Then
                    lblQty.Text = ""
                    ' With cost centres on, shows the stock for the selected ID in the chosen cost
                    ' centre, formatted with GBizAmtClc and copied to lblQoh.Tag.
                    lblQty.Text = (getQtyCCIDwise(Val(dgvSubMenu.SelectedRows(0).Cells(0).Value), Val(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex))))
                    lblQty.Text = Format(Val(lblQty.Text), DCSApp.GBizAmtClc)
                    lblQoh.Tag = (lblQty.Text)
                Else


                End If
                ' On the last row there is no next row to check, so the scroll check is skipped.
                If dgvSubMenu.SelectedRows(0).Index + 1 < dgvSubMenu.Rows.Count AndAlso dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed = False Then
                    dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index
                End If

                ' Page Down cycles forward through search types and wraps to 0. Page Up from index
                ' 0 wraps to the last entry.
                If e.KeyCode = Keys.Next Then
                    If cboSearchType.SelectedIndex < cboSearchType.Items.Count - 1 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex + 1
                    Else
                        cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.Prior Then
                    If cboSearchType.SelectedIndex > 0 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex - 1
                    Else
                        cboSearchType.SelectedIndex = cboSearchType.Items.Count - 1
                    End If
                End If
            End If
        Catch ex As Exception
            ' Exceptions whose message contains "Index" are dropped without a message; all others
            ' are shown.
            If InStr(ex.Message, "Index") > 0 Then
            Else
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    Private Sub txtSearchItem_TextChanged(sender As Object, e As EventArgs) Handles txtSearchItem.TextChanged
        Dim strSearchFieldName As String = ""
        Dim str As String = ""
        ' Index 0 matches the text anywhere in ANYWHERE; any other index matches the start of the
        ' selected column. Quotes are doubled, so typing ab'c gives the pattern '%ab''c%'.
        If cboSearchType.SelectedIndex = 0 Then
            bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", txtSearchItem.Text.Replace("'", "''")))
        Else

            ' The column name comes straight from the cboSearchType text filled by BindSubwindow.
            bsdata.Filter(String.Format(cboSearchType.Text & "  like  '{0}%' ", txtSearchItem.Text.Replace("'", "''")))
        End If
        ShowSubWindow(txtSearchItem.Text)
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnCloseSearchpanel_Click(sender As Object, e As EventArgs) Handles btnCloseSearchpanel.Click
        panelsearch.Visible = False
    End Sub

    Private Sub btnRefreshSubWindow_Click(sender As Object, e As EventArgs) Handles btnRefreshSubWindow.Click
        BindSubwindow()
    End Sub

    ''' <summary>
    ''' The search source is bound only on the first open; MblnSubWindowLoaded skips it later, and
    ''' btnRefreshSubWindow rebinds it on demand.
    ''' </summary>
    Private Sub btnItemSearch_Click(sender As Object, e As EventArgs) Handles btnItemSearch.Click
        Try
            Cursor = Cursors.WaitCursor
            If Not MblnSubWindowLoaded Then
                BindSubwindow()
                MblnSubWindowLoaded = True
            End If
            ' Setting this text raises TextChanged, which filters bsdata before the panel is
            ' shown. An empty search box shows the sub-window with "*".
            txtSearchItem.Text = txtSearch.Text
            If txtSearch.Text = "" Then
                ShowSubWindow("*")
            Else
                ShowSubWindow(txtSearch.Text)
            End If
            panelsearch.Visible = True
            panelsearch.BringToFront()
            txtSearchItem.Focus()
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub btnBatchCode_Click(sender As Object, e As EventArgs) Handles btnBatchCode.Click
        ' The label shows whether the search box works on batch codes or item codes, per
        ' DCSApp.blnBatchCode.
        If DCSApp.blnBatchCode Then
            lblActiveSearh.Text = "BatchCode"
        Else
            lblActiveSearh.Text = "ItemCode"
        End If
        txtSearch.Focus()
    End Sub
End Class
