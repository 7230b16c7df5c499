' Event handlers and helpers for the repacking voucher form. The edit, view and batch buttons take
' the stock id from the selected row of dgvSubMenu, look up the item it belongs to, and open the
' item master, item analysis or batch form for it. Double-clicking a dgvSubMenu row, or pressing
' Enter in cmbTaxMode, sends the user to the search box of whichever tab is active (finished
' product, raw materials, or scrap when mytrans.blnshowscrap is set). Changing the tax mode
' rewrites the tax columns of every item row in DGVItem and then recomputes totals. Amount and SQL
' formatting both use the decimal count in DCSApp.Gdecimal.
#Region "Imports"
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.Math
#End Region
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

#Region "Constants"
#End Region
#Region "Variables"

#End Region
#Region "Form Event"
    Private Sub btnItemEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemEdit.Click
        Try
            ' An empty grid leaves nothing selected, so the handler stops before touching
            ' SelectedRows(0).
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            If dgvSubMenu.CurrentRow.Cells(1).Value Is Nothing OrElse dgvSubMenu.CurrentRow.Cells(1).Value.ToString = "" Then Exit Sub
            Dim icode As Long
            icode = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            ' Column 0 holds an ItemStockID, not an ItemID, so the item id is looked up in
            ' vwstockqty before the item master is opened.
            Dim intItemId As Long = GetTableValue("vwstockqty", "ItemID", "where ItemStockID=" & icode)
            LoadForm("ITEMMASTER", True, intItemId, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            Dim StockID As Integer = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            ' The stock row is resolved to its item through tblItemStock, and that item id is
            ' passed to the analysis form.
            Dim GroupID As Integer = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & StockID)
            Dim ItemId As Integer = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & StockID)
            LoadForm("ITEMANALYSIS", True, ItemId, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try


    End Sub


    Private Sub btnBatchCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatchCreate.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            Dim StockID As Integer = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim GroupID As Integer = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & StockID)
            Dim ItemId As Integer = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & StockID)
            ' The group and item found for the selected stock row are passed to Loadwindow before
            ' ShowDialog, so the batch form is set up before it shows modally.
            frmItemBatch.Loadwindow(True, Val(GroupID), ItemId)
            frmItemBatch.ShowDialog()
            ' Focus runs only after the modal dialog has closed.
            frmItemBatch.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As System.EventArgs) Handles btnDelete.Click
        ' The permission check runs before the Try block, so a refusal ends the handler with no
        ' confirmation prompt.
        If Not CheckUserPermission(UserActivity.Delete_Entry, MVchTypeID & "Key", False, "") Then Exit Sub
        Try
            rs = New sqlControl
            ' Only an opened voucher (edit mode) can be deleted; txtVchNo.Tag holds its id.
            If mblnEditMode Then
                If MsgBox("Are you sure you want to delete this Voucher", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    If DeletemasterTrans(mytrans.MVchType, Val(txtVchNo.Tag), mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False) = True Then
                        ' Rows in tblvouchermaster that point at this voucher through refid, for
                        ' the same voucher type, are removed only after DeletemasterTrans returns
                        ' True.
                        rs.Execute("Delete from tblvouchermaster where refid=" & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID)
                        ' Calls LoadWindow with the same voucher type and parent type, edit mode
                        ' False and id 0, so the form no longer points at the deleted voucher.
                        LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                        NotifyIcon("Voucher Delete", "Transaction Deleted ", 5000)
                    End If
                End If
            Else
                NotifyIcon("Voucher Delete", "Please open a voucher to delete", 5000)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmRepacking_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' The search panel fills the lower part of the form: at a height of 600 and a width of
            ' 1000 it gets Top 270, Height 270 and Width 970.
            panelsearch.Top = (Me.Height * 0.45)
            panelsearch.Width = Me.Width - 30
            panelsearch.Height = (Me.Height * 0.45)
            panelsearch.Left = 10
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgvSubMenu_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubMenu.CellDoubleClick
        ' Errors are swallowed, so a double-click on the header row (RowIndex -1) quietly does
        ' nothing.
        Try
            If tabItems.SelectedTab Is tpgFinishedProduct Then
                ' Column 1 of the clicked row goes into the search box of the active tab; the
                ' scrap tab counts only when mytrans.blnshowscrap is set.
                txtSearch.Text = dgvSubMenu.Rows(e.RowIndex).Cells(1).Value.ToString
                Call ShowSubWindow(txtSearch.Text)
                txtSearch.Focus()
                ' Sends Enter to the search box that was just focused, as if the user had typed
                ' the text and pressed Enter.
                SendKeys.Send("{ENTER}")
            ElseIf tabItems.SelectedTab Is tpgRawMaterials Then
                txtSearchRaw.Text = dgvSubMenu.Rows(e.RowIndex).Cells(1).Value.ToString
                Call ShowSubWindow(txtSearchRaw.Text)
                txtSearchRaw.Focus()
                SendKeys.Send("{ENTER}")
            ElseIf mytrans.blnshowscrap Then
                If tabItems.SelectedTab Is tpgScrap Then
                    txtSearchScrap.Text = dgvSubMenu.Rows(e.RowIndex).Cells(1).Value.ToString
                    Call ShowSubWindow(txtSearchScrap.Text)
                    txtSearchScrap.Focus()
                    SendKeys.Send("{ENTER}")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Builds a SQL expression that maps an empty string to 0 and converts anything else to a
    ''' decimal. With Gdecimal 2 and field Qty it gives " case Qty when '' then 0 else
    ''' convert(decimal(20,2), Qty) end".
    ''' </summary>
    Public Function FormatSQL(ByVal StrField As String)
        Dim intDecimal As Integer = 0
        intDecimal = DCSApp.Gdecimal
        FormatSQL = " case " & StrField & " when '' then 0 else  convert(decimal(20," & intDecimal & "), " & StrField & ") end"
    End Function
    Public Function ReportParameter(ByVal Name As String, ByVal Value As String) As ReportParameter
        ' An empty value or name is replaced by a single space before the ReportParameter is
        ' built.
        If Value = "" Then Value = " "
        If Name = "" Then Name = " "
        Return New ReportParameter(Name, Value)
    End Function
    Public Function FormatAmt(ByVal myValue As Double, Optional ByVal MyFormat As String = "") As String

        Try
            ' Formats with "f" plus the global decimal count, so 3.5 with Gdecimal 2 becomes
            ' "3.50"; if formatting throws, the value is returned converted to a string without
            ' formatting.
            FormatAmt = Format(Val(myValue), "f" & DCSApp.Gdecimal.ToString & "")
        Catch ex As Exception
            FormatAmt = myValue
        End Try

    End Function


    Private Sub cmbTaxMode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTaxMode.KeyDown
        ' Enter moves on to the search box of the active tab, the same choice of tab as the grid
        ' double-click.
        If e.KeyCode = Keys.Enter Then

            cmbTaxMode.SuppressNavigation = True

            If tabItems.SelectedTab Is tpgFinishedProduct Then
                txtSearch.Focus()
            ElseIf tabItems.SelectedTab Is tpgRawMaterials Then
                txtSearchRaw.Focus()
            ElseIf mytrans.blnshowscrap Then
                If tabItems.SelectedTab Is tpgScrap Then
                    txtSearchScrap.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub cmbTaxMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxMode.SelectedIndexChanged
        ' Any runtime error here is skipped rather than reported, so a failed lookup leaves that
        ' row's columns as they were.
        On Error Resume Next
        ' Runs only when the combo box has focus, so a tax mode set from code does not rewrite the
        ' grid.
        If Me.ActiveControl.Name <> cmbTaxMode.Name Then Exit Sub
        ' While the voucher has a positive net amount, the rows are not recalculated; only the
        ' item being entered is cleared and the user is told.
        If Val(txtNetAmount.Text) > 0 Then
            txtSearch.Text = ""
            txtSearch.Tag = ""
            txtItemName.Text = ""
            txtItemName.Tag = ""

            NotifyIcon("Tax Change ", "You are in the middle of a transaction. Clearing the item and changing tax percentage ", 5000)
        Else


            Dim rscmbTax As New sqlControl
            Dim m As Integer
            ' Every DGVItem row with a positive item id gets its tax fields reloaded from
            ' vwstockqty.
            For m = 0 To DGVItem.RowCount - 1

                If Val(DGVItem.Item(cItemID, m).Value) > 0 Then
                    rscmbTax.Open("Select VAT,IGSTTaxPer,CessPEr,CompCessQty,NoofTaxClass,ItemID,slabtaxString,blnSlabSystem from vwstockqty where ItemID=" & Val(DGVItem.Item(cItemID, m).Value))

                    Do While Not rscmbTax.eof()

                        ' The mode code comes from the selected entry's ItemDataString: 0 clears
                        ' tax and cess, 1 uses VAT with no cess, 2 uses the IGST rate with cess,
                        ' and any other code sets the tax to 0.
                        If Val(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 0 Then
                            'Nil Tax Mode
                            DGVItem.Item(ctaxPer, m).Value = 0 'TaxPer
                            DGVItem.Item(cCCessPer, m).Value = 0 'Cess
                            DGVItem.Item(cCCompCessQty, m).Value = 0 'CessAmt
                            DGVItem.Item(ctaxPer, m).Value = 0 'SpecifyTax

                        ElseIf Val(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 1 Then
                            DGVItem.Item(ctaxPer, m).Value = FormatAmt(Val(rscmbTax("VAT")), DCSApp.Gdecimal) 'TaxPer
                            DGVItem.Item(cCCessPer, m).Value = 0 'Cess
                            DGVItem.Item(cCCompCessQty, m).Value = 0 'CessAmt
                        ElseIf Val(cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex)) = 2 Then
                            DGVItem.Item(ctaxPer, m).Value = FormatAmt(Val(rscmbTax("IGSTTaxPer")), DCSApp.Gdecimal) 'TaxPer
                            DGVItem.Item(cCCessPer, m).Value = FormatAmt(Val(rscmbTax("CessPEr")), DCSApp.Gdecimal) 'Cess
                            DGVItem.Item(cCCompCessQty, m).Value = FormatAmt(Val(rscmbTax("CompCessQty")), DCSApp.Gdecimal) 'CessAmt
                            Dim strslabrate As String
                            ' Items with more than one tax class take the rate from dbo.GetTaxPer
                            ' for the voucher date. If that query returns no row, the rate from
                            ' the view is used.
                            If Val(rscmbTax("NoofTaxClass")) > 1 Then
                                Dim rsTaxvhr As New sqlControl
                                rsTaxvhr.Open("Select itemID ,dbo.GetTaxPer(" & Val(rscmbTax("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as " & "IGSTTaxPer" & " from tblitemmaster where ItemID=" & Val(rscmbTax("ItemID")))
                                If rsTaxvhr.eof = False Then
                                    DGVItem.Item(ctaxPer, m).Value = FormatAmt(Val(Val(rsTaxvhr("IGSTTaxPer"))), DCSApp.Gdecimal) 'TaxPer
                                Else
                                    DGVItem.Item(ctaxPer, m).Value = FormatAmt(Val(Val(rscmbTax("IGSTTaxPer"))), DCSApp.Gdecimal) 'TaxPer
                                End If
                            Else
                                DGVItem.Item(ctaxPer, m).Value = FormatAmt(Val(Val(rscmbTax("IGSTTaxPer"))), DCSApp.Gdecimal) 'TaxPer
                            End If
                            ' For slab items, the rate set above is replaced by
                            ' getSlabbasedTaxRate, called with the slab string and the row's rate.
                            ' For items with more than one tax class, the date-based slab string
                            ' from dbo.GetTaxPerSlab is used instead.
                            If Val(rscmbTax("blnSlabSystem")) > 0 Then
                                strslabrate = rscmbTax("slabtaxString")
                                If Val(rscmbTax("NoofTaxClass")) > 1 Then

                                    Dim rsTaxprice As New sqlControl
                                    rsTaxprice.Open("Select itemID ,dbo.GetTaxPerSlab(" & Val(rscmbTax("ItemID")) & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyy") & "') as " & "slabtaxString" & " from tblitemmaster where ItemID=" & Val(rscmbTax("ItemID")))
                                    If Not rsTaxprice.eof Then
                                        strslabrate = rsTaxprice("slabtaxString")
                                        DGVItem(ctaxPer, m).Value = Val(getSlabbasedTaxRate(rsTaxprice("slabtaxString"), Val(DGVItem.Item(cRate, m).Value)))
                                    End If
                                Else
                                    strslabrate = rscmbTax("slabtaxString")
                                    DGVItem(ctaxPer, m).Value = Val(getSlabbasedTaxRate(rscmbTax("slabtaxString"), Val(DGVItem.Item(cRate, m).Value)))
                                End If
                            End If



                        Else
                            DGVItem.Item(ctaxPer, m).Value = 0 'TaxPer
                        End If
                        rscmbTax.MoveNext()
                    Loop
                End If
            Next
            ' Both total routines run only after the loop has updated every row, so they see the
            ' final tax values.
            Call CALCTOTAL()
            Call CALCTOTALRaw()
        End If
    End Sub
    Private Sub btngrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngrid.Click
        Try
            frmGrid.Show()
            ' The item grid is handed to frmGrid after it is shown.
            frmGrid.showgrid(DGVItem)
            frmGrid.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVersion.Click
        Try
            ' Each click toggles the print settings panel; it is then centred, so with a form
            ' width of 800 and a panel width of 400, Left becomes 200.
            panelPrintSettings.Visible = Not panelPrintSettings.Visible
            panelPrintSettings.Left = (Me.Width - panelPrintSettings.Width) / 2
            panelPrintSettings.Top = (Me.Height - panelPrintSettings.Height) / 2

            panelPrintSettings.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub TableLayoutPanelDCS1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanelDCS1.MouseClick
        ' Any click on this layout panel hides the hold panel.
        panelHold.Visible = False
    End Sub
#End Region
End Class
