' Sets up and resets an offer-entry form, saves and restores the day-of-week checkboxes, and looks
' up items from vwstockQty for several entry fields. SetWindow passes the voucher type ID to
' FillVchTypeClass together with mytrans, so it should run before the key handler, which reads
' mytrans.IntSmartSearchBehavourMode to choose a search mode. The key handler works a dgvSubMenu
' pick list inside Panelsearch. It then passes the chosen id, code or batch code to FillItem,
' which fills txtSellingitem and lblDcsitemOffered. FillItemWise and FillItemOffer run the same
' lookup but fill txtItem/txtPrate/TxtMrp and txtofferitem/lblitemoffer instead.
Partial Public Class frmOffers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two directions. With BlnGet False it restores the checkboxes from StrDayBoundary.
    ''' With BlnGet True it returns the names of the ticked checkboxes, joined with "|", in the
    ''' order of Tlpdayboundary.Controls. For example, ticking chkMon and chkWed returns "Mon|Wed".
    ''' Any exception is shown in a message box and is not passed on.
    ''' </summary>
    Private Function GetSetDayBoundary(ByVal BlnGet As Boolean, Optional ByVal StrDayBoundary As String = "") As String
        Dim StrMyDayBoundary As String = ""
        Try
            If BlnGet = False Then
                ' Every box is cleared first, so only the days named in StrDayBoundary end up
                ' ticked and no earlier selection carries over.
                clearDayBoundary()
                For Each Ctrl As Control In Tlpdayboundary.Controls
                    If TypeOf Ctrl Is CheckBox Then
                        ' Semicolons are removed and each checkbox name, minus "chk", is searched
                        ' for as a substring. InStr returns a position, and any position above
                        ' zero counts as True. For example, "Mon;Tue" becomes "MonTue", and chkTue
                        ' matches at position 4.
                        If InStr(1, Replace(StrDayBoundary, ";", ""), Ctrl.Name.Replace("chk", "")) Then
                            Dim chk As CheckBox = Ctrl
                            chk.Checked = True
                        End If
                    End If
                Next
            Else
                For Each Ctrl As Control In Tlpdayboundary.Controls
                    If TypeOf Ctrl Is CheckBox Then
                        Dim chk As CheckBox = Ctrl
                        If chk.Checked = True Then
                            ' The first name is added without a separator, so the result never
                            ' starts with "|". If no box is ticked, the result is an empty string.
                            If StrMyDayBoundary = "" Then
                                StrMyDayBoundary = Ctrl.Name.Replace("chk", "")
                            Else
                                StrMyDayBoundary &= "|" & Ctrl.Name.Replace("chk", "")
                            End If
                        End If
                    End If
                Next
                Return StrMyDayBoundary
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Private Sub ClearControl()
        Try
            txtDiscountPer.Text = 0
            ' The voucher number shown is whatever GetMaxID returns for the ID column of tbloffer.
            txtvchNo.Text = GetMaxID("tbloffer", "ID", "")
            ChkDefaultOffer.Checked = False
            txtGiftVchAmt.Text = 0
            txtGiftVoucherName.Text = ""
            TxtGiftWhenBillAmtGreater.Text = 0
            txtEligibilityBillAmount.Text = 0
            chkGiftCategoryWise.Checked = False
            txtGiftDescription.Text = ""
            txtVchNoPrefix.Text = ""
            ' The validity dates and the from/to dates all reset to the application date, not to
            ' the system clock.
            dtpValidityEndDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            dtpValidityStartDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            txtMaxRedeemablePoints.Text = ""
            txtWhenBillAmtGreaterThan.Text = 0
            lstCostCentre.Visible = DCSApp.BlnCostCentre
            LabelDCS17.Visible = DCSApp.BlnCostCentre
            txtGiftVoucherName.Tag = 0
            txtOfferName.Text = ""
            dtpFrom.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            dtpto.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            txtsalesvalue.Text = ""
            txtpoints.Text = ""
            txttargetpoint.Text = ""
            cboreachingTarget.SelectedIndex = 0
            txtDiscount.Text = ""
            txtPointsValue.Text = ""
            txtSellingitem.Text = ""
            txtSellingitem.Text = ""
            txtnoqtyoffer.Text = ""

            txtMaxRationing.Text = ""
            txtNofreeQty.Text = ""
            cboTypeofoffer.SelectedIndex = 0
            txtrate.Text = ""
            txtratediscount.Text = ""
            ' References to the three offer pages are kept in fields before the pages are removed,
            ' so they can be added back. Removing all three and re-adding them always gives the
            ' order Cumulative, then SingleBill (only when blnBatchCode is set), then GiftVoucher,
            ' whatever pages were showing before.
            mTabpage1 = CumilativeSchemes
            mTabpage2 = SingleBill
            mTabpage3 = GiftVoucher
            TabOffer.TabPages.Remove(CumilativeSchemes)
            TabOffer.TabPages.Remove(SingleBill)
            TabOffer.TabPages.Remove(GiftVoucher)

            TabOffer.TabPages.Add(mTabpage1)
            clearDayBoundary()
            chkSetTimeBoundary.Checked = False
            If DCSApp.blnBatchCode Then
                TabOffer.TabPages.Add(mTabpage2)
            End If
            TabOffer.TabPages.Add(mTabpage3)

            ' SalesValue and ItemCateWise are removed from tabItemSales here and not re-added.
            ' Their references stay in mTabP1 and mTabP2.
            mTabP1 = SalesValue
            mTabP2 = ItemCateWise
            tabItemSales.TabPages.Remove(SalesValue)
            tabItemSales.TabPages.Remove(ItemCateWise)

            ' The time boundary defaults to the whole application day, from 00:00:00 to 23:59:59.
            dtpBoundaryFromTime.Value = CDate(Format(DCSApp.AppDate, "dd/MMM/yyyy") & ",00:00:00")
            dtpBoundaryToTime.Value = CDate(Format(DCSApp.AppDate, "dd/MMM/yyyy") & ",23:59:59")
            mTabItem = ItemWise
            mTabCategory = CategoryWise
            ' Both rule grids are emptied, then the clear helpers for each side panel run, so no
            ' rows from an earlier offer remain.
            DGVItemWiseLaw.Rows.Clear()
            DGVCategoryWiseLaw.Rows.Clear()
            clearGridSide()
            clearItemGridSide()
            clearCateGridSide()
            clearGiftGridSide()
            txtOfferName.Focus()
            'Check BatchCode Is There Then Tab Page 2 Will Enable
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Public Sub SetWindow(ByVal MVchTypeID As Object)
        ' On Error GoTo with Resume Next means any failing statement is skipped and the rest still
        ' run. The method never raises an error to its caller, so Me.Visible = True is reached
        ' even after a failure.
        On Error GoTo errHandle
        ' The form stays hidden while voucher settings and grids are prepared, and is shown only
        ' after the grids have their fill mode.
        Me.Visible = False

        mytrans.MVchTypeID = CInt(MVchTypeID)
        FillVchTypeClass(mytrans.MVchTypeID, mytrans)
        Dim intgridcolor As Integer = mytrans.StrgridColor
        Me.Text = mytrans.MVchType

        ' In the cess-total tax mode, the taxable and non-taxable amount calculation flags in
        ' mytrans are switched off.
        If DCSApp.IntTaxmodeNONEVATGST = eTaxMode.eTax_ModeCessTotal Then
            mytrans.blnCalcTaxableAmount = False
            mytrans.blnCalcNonTaxableAmount = False
            mytrans.blnCalcTaxableAmount = False
        End If

        Dim blnvatgst As Boolean = False

        ' VAT mode and no-tax mode both give blnvatgst False. Only GST mode sets it to True.
        If DCSApp.IntTaxmodeNONEVATGST = eTaxMode.eVat_Mode Or
            DCSApp.IntTaxmodeNONEVATGST = eTaxMode.eTax_ModeNone Then
            blnvatgst = False
        ElseIf DCSApp.IntTaxmodeNONEVATGST = eTaxMode.eGST_Mode Then
            blnvatgst = True
        End If

        rs.Open("Select * from vwstockQty where iTEMid= 1 ")


        dgvSubMenu.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dvgData.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        mytrans.BlnEditMode = False
        Me.Visible = True
        Dim blnFilters As Boolean = True

        Dim DTLedgerAutoComplete As DataTable = rs.readbind("spq_readledger")
        Dim LedgerAutoComplete As New AutoCompleteStringCollection
        ' Every LaliasName from spq_readledger is added, and rows are read by index from 0 to
        ' Count-1.
        For i = 0 To DTLedgerAutoComplete.Rows.Count - 1
            LedgerAutoComplete.Add(DTLedgerAutoComplete.Rows(i)("LaliasName").ToString())

        Next

        ' White is the resting colour. The GotFocus handler turns txtSellingitem light green.
        txtSellingitem.BackColor = Color.White
        txtofferitem.BackColor = Color.White

        Exit Sub
errHandle:
        Resume Next
    End Sub

    Private Sub txtSellingitem_GotFocus(sender As Object, e As EventArgs) Handles txtSellingitem.GotFocus
        txtSellingitem.BackColor = Color.LightGreen
        IntSerach = 1

    End Sub
    ''' <summary>
    ''' Handles two things in turn. Enter resolves the typed text or the highlighted grid row into
    ''' an item. Up and Down arrows open the search panel and move the selection, and
    ''' PageUp/PageDown cycle cboSearchType.
    ''' </summary>
    Private Sub txtoffereditem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.F3 Then
            ElseIf e.KeyCode = Keys.Enter Then
                ' Empty text with no search panel open shows a notification and stops. There is
                ' nothing to look up.
                If txtSellingitem.Text.Trim = "" And Panelsearch.Visible = False Then
                    Dim d1 As New notifier
                    d1.shownotification("Searching items", "Could not find any item")
                    Exit Sub
                Else
                    ' Mode 0 always takes the highlighted grid row, or the first row if none is
                    ' highlighted. It then looks up by that row's stock id and ignores the typed
                    ' text.
                    If mytrans.IntSmartSearchBehavourMode = 0 Then
                        'search with entr
                        Panelsearch.Visible = False

                        If dgvSubMenu.Rows.Count = 0 Then Exit Sub
                        If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                        ' Val turns the first cell into a number. For example, "57" becomes 57,
                        ' and FillItem then queries ItemstockID=57.
                        txtSellingitem.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString) 'stockID Id should Capture
                        If FillItem("", 0, CInt(Val(txtSellingitem.Tag)), "") Then
                            Panelsearch.Visible = False
                            cboTypeofoffer.Focus()
                        End If
                        Panelsearch.Visible = False
                    ElseIf mytrans.IntSmartSearchBehavourMode = 1 Then
                        'search button should click
                        If Panelsearch.Visible Then
                            ' Mode 1 passes both the typed code and the Tag to FillItem. Because
                            ' FillItem checks ids before the code, a nonzero Tag wins over the
                            ' text.
                            If dgvSubMenu.Rows.Count > 0 AndAlso dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                            If dgvSubMenu.SelectedRows.Count > 0 Then txtSellingitem.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString) 'ItemID ID should Capture from Mouse click or ENTER Key on grid
                        End If
                        If FillItem(txtSellingitem.Text, 0, CInt(Val(txtSellingitem.Tag)), "") Then
                            Panelsearch.Visible = False
                            cboTypeofoffer.Focus()
                        Else
                            ' When FillItem returns False, for example because the code matched
                            ' more than one row, the pick list is opened for the typed text.
                            ShowSubWindowSmar(txtSellingitem.Text)
                        End If
                    ElseIf mytrans.IntSmartSearchBehavourMode = 2 Then
                        '0 Funiture Mode or fixed lens mode Where Search with BatchCode
                        If Panelsearch.Visible Then
                            ' Mode 2 sends the typed text as a batch code. This line reads
                            ' SelectedRows(0) without checking that a row is selected.
                            txtSellingitem.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString) 'ItemstockID should Capture from Mouse click or ENTER Key on grid
                        End If
                        If mytrans.BCString = "" Then
                        End If
                        If FillItem("", 0, CInt(Val(txtSellingitem.Tag)), txtSellingitem.Text) Then
                            Panelsearch.Visible = False
                            cboTypeofoffer.Focus()
                        Else
                            ShowSubWindowSmar(txtSellingitem.Text)
                        End If
                    End If
                End If
            End If
            ' Key values 40 and 38 are the Down and Up arrows. The panel is placed just below the
            ' text box, measured from the top of TabOffer.
            If e.KeyValue = 40 Or e.KeyValue = 38 Then
                Panelsearch.Visible = True
                Panelsearch.BringToFront()
                ShowSubWindow(txtSellingitem.Text)
                Panelsearch.Left = txtSellingitem.Left + 10
                Panelsearch.Top = TabOffer.Top + txtSellingitem.Height + 60
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        Try
            Dim txtbox As TextBox
            txtbox = sender
            Dim newindex As Integer
            ' Arrow navigation acts only while the pick list is showing. An empty grid ends the
            ' handler here.
            If Panelsearch.Visible Then
                If dgvSubMenu.Rows.Count = 0 Then Exit Sub

                If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
                If e.KeyValue = 40 Then
                    ' On the last row the index is not changed, so newindex keeps its starting
                    ' value 0. For example, with 5 rows and row 4 selected, Down selects row 0.
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount - 1 Then
                        newindex = dgvSubMenu.SelectedRows(0).Index + 1
                    End If
                    dgvSubMenu.ClearSelection()
                    If newindex > -1 Then dgvSubMenu.Rows.Item(newindex).Selected = True
                    ' Handled is set so the arrow key does not also move the caret in the text
                    ' box.
                    e.Handled = True
                ElseIf e.KeyValue = 38 Then
                    If dgvSubMenu.SelectedRows(0).Index < dgvSubMenu.RowCount Then
                        ' Up from row 0 gives -1, which is then clamped back to 0, so the
                        ' selection stays on the first row.
                        newindex = dgvSubMenu.SelectedRows(0).Index - 1
                    End If
                    If newindex < 0 Then newindex = 0
                    dgvSubMenu.ClearSelection()
                    If newindex > -1 Then dgvSubMenu.Rows.Item(newindex).Selected = True
                    e.Handled = True
                End If
                ' The label shows the second cell of the newly selected row.
                lblSelected.Text = dgvSubMenu.SelectedRows(0).Cells(1).Value
                ' On the last row there is no next row to check, so the scroll check is skipped.
                If dgvSubMenu.SelectedRows(0).Index + 1 < dgvSubMenu.Rows.Count AndAlso dgvSubMenu.Rows(dgvSubMenu.SelectedRows(0).Index + 1).Displayed = False Then
                    dgvSubMenu.FirstDisplayedScrollingRowIndex = dgvSubMenu.SelectedRows(0).Index
                End If
                ' PageDown and PageUp step through cboSearchType and wrap at both ends. For
                ' example, with 3 items, PageDown on index 2 returns to 0.
                If e.KeyCode = Keys.PageDown Then 'Next
                    If cboSearchType.SelectedIndex < cboSearchType.Items.Count - 1 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex + 1
                    Else
                        cboSearchType.SelectedIndex = 0
                    End If
                ElseIf e.KeyCode = Keys.PageUp Then 'Prior
                    If cboSearchType.SelectedIndex > 0 Then
                        cboSearchType.SelectedIndex = cboSearchType.SelectedIndex - 1
                    Else
                        cboSearchType.SelectedIndex = cboSearchType.Items.Count - 1
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors whose message contains "Index" are dropped without a message. All other
            ' errors are shown with the product name as the caption.
            If InStr(ex.Message, "Index") > 0 Then '"Index was outside the bounds of the array"
            Else
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Looks up an exact ItemCode, doubling single quotes so a code with an apostrophe stays inside
    ''' the SQL literal. On a match it puts the ItemID into txtItem.Tag and returns True. An empty
    ''' search string, no match or an exception all return the default False.
    ''' </summary>
    Private Function FillItemPO(ByVal SearchString As String) As Boolean
        Dim pCommand As sqlControl
        Try
            pCommand = New sqlControl
            If SearchString <> "" Then
                pCommand.Open("Select * from vwstockQty where ItemCode='" & SearchString.Replace("'", "''") & "'")
                If pCommand.eof = False Then
                    txtItem.Tag = pCommand.Item("ItemID")
                    Return True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Looks up an active item with active stock in vwstockQty. The key is chosen in priority
    ''' order: stock id, then item id, then item code, then batch code. On a match it fills
    ''' txtSellingitem and lblDcsitemOffered and returns True. Otherwise it returns the default
    ''' False, and any exception is shown in a message box.
    ''' </summary>
    Private Function FillItem(ByVal SearchStringItemCode As String, ByVal ItemID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String) As Boolean
        Try
            Dim strBatchCode As String = BatchCode
            Dim dblQty As Double = 0
            Dim dblWeight As Double = 0
            Dim lngWeight As Long = 1000
            Dim blnCheckForQty As Boolean = False
            ' When the weighing-machine barcode option is off, the stored weighing-machine value
            ' in mytrans is cleared before the lookup.
            If mytrans.BLNEnableBarCodeWeighingMachine = False Then
                mytrans.StrBarCodeWeighingMachineValue = ""
            Else
                If myleft(Trim(BatchCode), 2) = myleft("", 2) Then
                Else
                    If dblQty > 0 Then blnCheckForQty = True
                End If
            End If
            If SearchStringItemCode & Itemstockid.ToString & ItemID.ToString & BatchCode.ToString = "" Then Exit Function
            ' Only the first non-empty key is used. For example, Itemstockid 57 with a code of
            ' "ABC" queries only ItemstockID=57.
            If Itemstockid > 0 Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
            ElseIf ItemID > 0 Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemID=" & ItemID & "")
            ElseIf SearchStringItemCode.Trim <> "" Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemCode='" & SearchStringItemCode.ToString.Replace("'", "''") & "'")
                ' A code or batch code that matches more than one row returns False without
                ' filling anything. In the key handler, this sends modes 1 and 2 to the pick list.
                If rs.RecordCount > 1 And blnCheckForQty = False Then
                    Exit Function
                End If
            ElseIf strBatchCode.Trim <> "" Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchCode='" & strBatchCode.ToString.Replace("'", "''") & "'")
                If rs.RecordCount > 1 And blnCheckForQty = False Then
                    Exit Function
                End If
            End If
            Dim CrstAddItem As New sqlControl
            If rs.eof = False Then
                ' After a match, txtSellingitem.Tag holds the ItemID, even though callers may have
                ' put a stock id there. The stock id goes to lblDcsitemOffered.Tag instead.
                txtSellingitem.Text = rs.Item("Itemcode")
                lblDcsitemOffered.Tag = rs.Item("itemstockID")
                txtSellingitem.Tag = rs.Item("ItemID")
                ' The label reads as name, batch, [unit], then purchase rate, sale rate 1 and MRP,
                ' each in brackets.
                lblDcsitemOffered.Text = rs.Item("itemname") & " " & rs.Item("batchUnique") & " [" & rs.Item("Unit1") & "]" & " Prate : [" & rs.Item("Prate") & " ]" & " Srate : [ " & rs.Item("Srate1") & "]" & " MRP : [ " & rs.Item("MRP") & "]"
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    ''' <summary>
    ''' Runs the same prioritised lookup as FillItem but fills the item-wise entry fields. These are
    ''' the code and ItemID in txtItem, the purchase rate in txtPrate and the MRP in TxtMrp. It
    ''' returns True only on a match.
    ''' </summary>
    Private Function FillItemWise(ByVal SearchStringItemCode As String, ByVal ItemID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String) As Boolean
        Try

            Dim strBatchCode As String = BatchCode
            Dim dblQty As Double = 0
            Dim dblWeight As Double = 0
            Dim lngWeight As Long = 1000
            Dim blnCheckForQty As Boolean = False
            If mytrans.BLNEnableBarCodeWeighingMachine = False Then
                mytrans.StrBarCodeWeighingMachineValue = ""
            Else
                If myleft(Trim(BatchCode), 2) = myleft("", 2) Then
                Else
                    If dblQty > 0 Then blnCheckForQty = True
                End If
            End If
            If SearchStringItemCode & Itemstockid.ToString & ItemID.ToString & BatchCode.ToString = "" Then Exit Function
            If Itemstockid > 0 Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
            ElseIf ItemID > 0 Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemID=" & ItemID & "")
            ElseIf SearchStringItemCode.Trim <> "" Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemCode='" & SearchStringItemCode.ToString.Replace("'", "''") & "'")
                If rs.RecordCount > 1 And blnCheckForQty = False Then
                    Exit Function
                End If
            ElseIf strBatchCode.Trim <> "" Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchCode='" & strBatchCode.ToString.Replace("'", "''") & "'")
                If rs.RecordCount > 1 And blnCheckForQty = False Then
                    Exit Function
                End If
            End If
            Dim CrstAddItem As New sqlControl
            ' When rs.eof is False, the current row supplies the fields. Any ambiguity has already
            ' been rejected above, so the first row is not picked silently.
            If rs.eof = False Then
                txtItem.Text = rs.Item("Itemcode")
                txtItem.Tag = rs.Item("ItemID")
                txtPrate.Text = rs.Item("Prate")
                TxtMrp.Text = rs.Item("MRP")
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    ''' <summary>
    ''' Runs the same prioritised lookup again for the offered item. It fills txtofferitem with the
    ''' code and ItemID, and lblitemoffer with the stock id and a name/batch/unit caption.
    ''' </summary>
    Private Function FillItemOffer(ByVal SearchStringItemCode As String, ByVal ItemID As Integer, ByVal Itemstockid As Integer, ByVal BatchCode As String) As Boolean
        Try
            Dim strBatchCode As String = BatchCode
            Dim dblQty As Double = 0
            Dim dblWeight As Double = 0
            Dim lngWeight As Long = 1000
            Dim blnCheckForQty As Boolean = False
            If mytrans.BLNEnableBarCodeWeighingMachine = False Then
                mytrans.StrBarCodeWeighingMachineValue = ""
            Else
                If myleft(Trim(BatchCode), 2) = myleft("", 2) Then
                Else
                    If dblQty > 0 Then blnCheckForQty = True
                End If
            End If
            ' With every key zero or blank, the function returns False before any query is run.
            If Itemstockid <= 0 And ItemID <= 0 And SearchStringItemCode.Trim = "" And strBatchCode.Trim = "" Then Exit Function
            If Itemstockid > 0 Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemstockID=" & Itemstockid & "")
            ElseIf ItemID > 0 Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemID=" & ItemID & "")
            ElseIf SearchStringItemCode.Trim <> "" Then
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and ItemCode='" & SearchStringItemCode.ToString.Replace("'", "''") & "'")
                If rs.RecordCount > 1 And blnCheckForQty = False Then
                    Exit Function
                End If
            ElseIf strBatchCode.Trim <> "" Then
                ' Batch codes are quoted the same way as item codes, with each single quote
                ' doubled.
                rs.Open("Select * from vwstockQty where activestatus =1 and StockActiveStatus=1 and BatchCode='" & strBatchCode.ToString.Replace("'", "''") & "'")
                If rs.RecordCount > 1 And blnCheckForQty = False Then
                    Exit Function
                End If
            End If
            Dim CrstAddItem As New sqlControl
            If rs.eof = False Then
                ' Unlike FillItem's caption, this label leaves out the rate and MRP figures.
                txtofferitem.Text = rs.Item("Itemcode")
                lblitemoffer.Tag = rs.Item("itemstockID")
                txtofferitem.Tag = rs.Item("ItemID")
                lblitemoffer.Text = rs.Item("itemname") & " " & rs.Item("batchUnique") & " [" & rs.Item("Unit1") & "]"
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
End Class
