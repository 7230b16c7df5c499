' Handles the inward-transaction form's window events and its item-entry boxes: refresh, closing,
' first-time styling, the gift-offer lookup, finding a grid row by stock ID, and the search,
' quantity, free-quantity and rate boxes. Search text goes through ShowSubWindow into a filter on
' bsdata, which is shown in the dgvSubMenu popup. Each edit of quantity, free quantity or rate
' recomputes the entry through calcItemAmount. Settings on mytrans pick the behaviour: the
' smart-search mode decides when typing filters, and the Enter-key mode decides which box commits
' the entry through btnFill_Click (3 quantity, 4 free, 6 rate). The numeric value of lblBalance
' gates refresh and closing and is the amount the offer query is tested against.
Imports System.Data.SqlClient
Imports System.Runtime.ConstrainedExecution
Imports BarcodeFree
Imports Google
Imports Google.Apis.Drive
Imports Google.Apis.Drive.v3
Imports Google.Apis.Util
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Services
Imports System.Security.Permissions
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the window for the current voucher type, but only in new mode with nothing
    ''' outstanding. On Error Resume Next means a failing step is skipped and the rest still run.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        On Error Resume Next
        ' Both conditions must hold: not editing and a balance of exactly zero. A balance of 0.01
        ' or -5 falls to the warning branch.
        If mytrans.BlnEditMode = False And Val(lblBalance.Text) = 0 Then
            ' The window is set up before the controls are cleared and the sub-window is bound
            ' again; these three calls run in this order.
            SetWindow(mytrans.MVchTypeID)
            clearControl()
            BindSubwindow()
        Else
            NotifyIcon("Refresh", "you are in edit mode or middle  of a transaction. please use Refresh in new mode only", 5000)
        End If
        ' These lines run in both branches, so the form is shown and focused even when the refresh
        ' was refused.
        Me.ResumeLayout()
        Me.Visible = True
        Me.Show()
        Me.Focus()

    End Sub
    Private Sub frmtransaction_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' With this setting on, any grid row whose item-code tag is positive blocks the close.
            ' The loop stops at the first such row, with no balance prompt.
            If mytrans.blnDontCloseSalesWithItems = True Then
                For i As Integer = 0 To DGVItem.RowCount - 1
                    If Val(DGVItem(CItemCode, i).Tag) > 0 Then
                        MsgBox("You are not able to close the window. Permission denied to close the window", MsgBoxStyle.Critical)
                        e.Cancel = True
                        Exit Sub
                    End If
                Next
            End If
            ' The display is told "CLOSED" only once the close goes ahead.
            If Val(lblBalance.Text) <= 0 Then WriteToPoleDisplay("Counter", "CLOSED")
            ' A positive balance asks for confirmation. Yes writes CLOSED to the display and
            ' disposes the form, and No cancels the close. A zero or negative balance closes
            ' without asking.
            If Val(lblBalance.Text) > 0 Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", vbYesNo + vbQuestion) = vbYes Then
                    WriteToPoleDisplay("Counter", "CLOSED")
                    Me.Dispose()

                Else
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            ' An exception is only shown. e.Cancel keeps whatever value it had, so the close
            ' usually goes ahead.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Styles the form once its handle exists. Each failing line is skipped under On Error Resume
    ''' Next, so one bad colour name does not stop the rest.
    ''' </summary>
    Private Sub frmtransaction_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        On Error Resume Next

        Dim styles As New mdlMain.WindowStyles
        styles.changewindowColor(Me, tlbgrid)

        panelHold.Visible = False
        panelPrintSettings.Visible = False

        DGVItem.EnableHeadersVisualStyles = False
        DGVItem.RowHeadersVisible = False
        ' Custom colours come from names held on mytrans through Color.FromName. Without the
        ' custom-colour setting, the grid keeps the styling applied by changewindowColor.
        If mytrans.BlnEnableCustomFormColor Then
            With mytrans
                Me.BackColor = Color.FromName(mytrans.WindowBackColor)
                tlbgrid.BackColor = Color.FromName(mytrans.ContrastBackColor)
                tlbgrid.ForeColor = Color.FromName(mytrans.GridFontColor)

                For Each col In DGVItem.Columns
                    col.HeaderCell.Style.BackColor = Color.FromName(.GridHeaderColor)
                    col.HeaderCell.Style.ForeColor = Color.FromName(.GridHeaderFont)

                Next

                DGVItem.DefaultCellStyle.SelectionBackColor = Color.FromName(.GridselectedRow)
                DGVItem.DefaultCellStyle.SelectionForeColor = Color.FromName(.GridFontColor)
                DGVItem.RowsDefaultCellStyle.BackColor = Color.FromName(.GridColor)
                DGVItem.RowsDefaultCellStyle.ForeColor = Color.FromName(.GridFontColor)
                DGVItem.AlternatingRowsDefaultCellStyle.BackColor = Color.FromName(.GridAlternatCellColor)
                DGVItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromName(.GridHeaderFont)
                DGVItem.ColumnHeadersDefaultCellStyle.BackColor = Color.FromName(.GridHeaderColor)
                DGVItem.BackgroundColor = Color.FromName(.GridBackColor)
                DGVItem.GridColor = Color.FromName(.GridCellColor)

            End With
        Else
        End If
        ' The item-master grid and the calculation grid use the same colour for normal and
        ' alternating rows, so they show no striping.
        dgvItemMaster.RowsDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        dgvItemMaster.AlternatingRowsDefaultCellStyle.BackColor = My.Settings.MyContrastColor

        dgvCalculation.RowsDefaultCellStyle.BackColor = My.Settings.MyBGColor
        dgvCalculation.AlternatingRowsDefaultCellStyle.BackColor = My.Settings.MyBGColor
        ' EditOnEnter opens a cell for editing as soon as it is entered. Full-row selection and no
        ' new-row line keep the item grid limited to rows added in code.
        DGVItem.EditMode = DataGridViewEditMode.EditOnEnter
        DGVItem.RowHeadersDefaultCellStyle.SelectionBackColor = Nothing
        DGVItem.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVItem.AllowUserToAddRows = False
        ' The sub-window position setting is reset to 100,100 each time the form's handle is
        ' created.
        My.Settings.SubWindowleft = 100
        My.Settings.SubWindowTop = 100

        ' Touch-screen mode enlarges the item grid font to 16 points and rows to at least 50
        ' pixels.
        If DCSApp.blnTouchScreen Then
            DGVItem.Font = New Font(My.Settings.FontName, Convert.ToSingle(16), FontStyle.Regular)
            DGVItem.RowTemplate.MinimumHeight = 50
        End If
        lblVirtuaSearch.Font = New System.Drawing.Font("Bookman Old Style", 14.25!, System.Drawing.FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Returns True and fills MyOfferDetails only when an offer row is found. Otherwise
    ''' MyOfferDetails keeps its earlier values.
    ''' </summary>
    Private Function checkgiftVoucherapplicable() As Boolean
        Try
            Dim mycon As New sqlControl

            ' Picks the earliest-starting active offer whose date range covers the voucher date,
            ' whose voucher amount is above zero, and whose threshold is strictly below the
            ' balance. For example, a balance of 1000 qualifies for a threshold of 999 but not for
            ' 1000. The date and balance are written in the invariant culture.
            mycon.Open(" " &
                      "SELECT        TOP (100) PERCENT dbo.tblOffer.OfferName, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate, dbo.tblOffer.ID, dbo.tblOfferGift.GiftVoucherName, " &
                                                "dbo.tblOfferGift.GiftWhenBillAmtGreater, dbo.tblOfferGift.GiftVchAmt, dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOfferGift.GiftCategoryWise, " &
                                                "dbo.tblOfferGift.GiftCategoryID, dbo.tblOfferGift.GiftDescription, dbo.tblOffer.activestatus " &
"FROM            dbo.tblOffer INNER JOIN " &
                         "dbo.tblOfferGift ON dbo.tblOffer.ID = dbo.tblOfferGift.ID " &
"WHERE        ('" + dtpVchDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "' BETWEEN dbo.tblOffer.OfferStartDate AND dbo.tblOffer.OfferEndDate) AND (" & Val(lblBalance.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " > dbo.tblOfferGift.GiftWhenBillAmtGreater) " &
 " GROUP BY dbo.tblOffer.OfferName, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate, dbo.tblOffer.ID, dbo.tblOfferGift.GiftVoucherName, dbo.tblOfferGift.GiftWhenBillAmtGreater, " &
                         "dbo.tblOfferGift.GiftVchAmt, dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOfferGift.GiftCategoryWise, dbo.tblOfferGift.GiftCategoryID, dbo.tblOfferGift.GiftDescription, " &
                         "dbo.tblOffer.activestatus " &
"HAVING        (dbo.tblOfferGift.GiftVchAmt > 0) AND (dbo.tblOffer.activestatus = 1) " &
 " ORDER BY dbo.tblOffer.OfferStartDate ")
            ' Offer details are filled only when a row is found. Any error is shown and the
            ' function returns False.
            If Not mycon.eof Then
                ' Only the first row from the query is read, which is the earliest OfferStartDate
                ' because of the ORDER BY.
                MyOfferDetails.OfferName = Trim(mycon("OfferName"))
                MyOfferDetails.OfferStartDate = mycon("OfferStartDate")
                MyOfferDetails.OfferEndDate = mycon("OfferEndDate")
                MyOfferDetails.GiftVoucherName = Trim(mycon("GiftVoucherName"))
                MyOfferDetails.GiftWhenBillAmtGreater = Val(mycon("GiftWhenBillAmtGreater"))
                MyOfferDetails.GiftVchAmt = Val(mycon("GiftVchAmt"))
                MyOfferDetails.EligibilityBillAmount = Val(mycon("EligibilityBillAmount"))
                MyOfferDetails.GiftDescription = Trim(mycon("GiftDescription"))
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Function
    ''' <summary>
    ''' Scans the item grid from the top and returns the index of the first named row whose
    ''' item-code tag equals the stock ID, comparing both as integers. The result stays -1 when
    ''' nothing matches, and also when an error is caught and shown.
    ''' </summary>
    Private Function getrowIndexOnItemStockID(ByRef ItemStockID As Long) As Integer
        Try
            getrowIndexOnItemStockID = -1
            Dim i As Integer
            For i = 0 To DGVItem.RowCount - 1
                ' Rows with a blank item name are skipped, so their tags are never compared.
                If Trim(DGVItem(CItemName, i).Value) <> "" Then
                    If CInt(Val(DGVItem(CItemCode, i).Tag.ToString)) = CInt(Val(ItemStockID)) Then
                        getrowIndexOnItemStockID = i
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    Private Sub txtSearch_LostFocus(sender As Object, e As EventArgs) Handles txtSearch.LostFocus

        textboxlostfocus(txtSearch)

    End Sub
    ''' <summary>
    ''' Applies the search text to bsdata as a filter and shows the results popup. Index 0 of
    ''' cboSearchType matches the text anywhere in the ANYWHERE column. Any other index matches the
    ''' start of the column named by the combo's text.
    ''' </summary>
    Private Sub ShowSubWindow(ByVal SearchString As String)
        Try

            ' The first column is hidden only when the grid has more than two columns.
            If dgvSubMenu.Columns.Count > 2 Then
                dgvSubMenu.Columns(0).Visible = False
            End If
            Try
                ' Empty text clears the filter to an empty pattern but leaves the popup's
                ' visibility unchanged.
                If SearchString = "" Then
                    bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%' ", ""))
                End If
                If SearchString <> "" Then
                    Dim cutflag As String = ""
                    Dim givenflag As String = ""
                    If InStr(SearchString, "%") > 0 Or InStr(SearchString, "*") > 0 Then
                        ' The wildcard characters are escaped in brackets when the text contains
                        ' either one.
                        SearchString = SearchString.Replace("%", "[%]")
                        SearchString = SearchString.Replace("*", "[*]")
                    End If
                    If cboSearchType.SelectedIndex = 0 Then
                        ' Single quotes are doubled so the text stays inside the quoted literal;
                        ' for example, O'Neil becomes O''Neil.
                        bsdata.Filter(String.Format("ANYWHERE  like  '%{0}%'", SearchString.ToString.Replace("'", "''")))
                    Else
                        bsdata.Filter(String.Format(cboSearchType.Text & "  like  '{0}%' ", SearchString.ToString.Replace("'", "''")))
                    End If
                    ' The popup is brought forward only for non-empty text.
                    panelsearch.Visible = True
                    panelsearch.BringToFront()
                    panelsearch.BringToFront()
                    dgvSubMenu.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    dgvSubMenu.Visible = True
                    dgvSubMenu.BringToFront()
                    If dgvSubMenu.Columns.Count > 2 Then dgvSubMenu.Columns(0).Visible = False
                Else

                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtSearch_MouseHover(sender As Object, e As EventArgs) Handles txtSearch.MouseHover
        ToolTip1.SetToolTip(txtSearch, "Press Down arrow to load Virtua Search")
    End Sub

    Private Sub txtSearch_ReadOnlyChanged(sender As Object, e As EventArgs) Handles txtSearch.ReadOnlyChanged

    End Sub

    ''' <summary>
    ''' Filtering on each keystroke happens only in smart-search mode 0. Modes 1 and 2 refresh the
    ''' filter only while the popup is already open. Any other mode never filters from here.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Try
            Dim tb = CType(sender, TextBox)
            If mytrans.IntSmartSearchBehavourMode = 0 Then
                ShowSubWindow(tb.Text)

            ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
                If dgvSubMenu.Visible Then ShowSubWindow(tb.Text)
            End If

            Try
                ' Clearing the search text also resets the whole entry area. The small grid is
                ' reset, names, tags, discounts, rates and sale rates are cleared, and free
                ' quantity is set to 0. The batch list is left with just the <AddItem> entry, and
                ' the expiry goes back to a fixed default.
                If txtSearch.Text.Length = 0 Then
                    InitSmallGrid()
                    txtItemName.Text = ""
                    txtSearch.Text = ""
                    txtItemName.Tag = ""
                    txtSearch.Tag = ""
                    txtItemDiscAmount.Text = ""
                    txtRateDiscPer.Text = ""
                    txtItemDiscPer.Text = ""
                    txtNetAmount.Text = ""

                    txtrate.Text = ""
                    txtFree.Text = 0
                    cboBatch.Items.Clear()
                    ' The placeholder batch is added with id -1.
                    cboBatch.AddItem("<AddItem>", 0, "", -1)
                    dtpexpiry.Value = "1/Jan/2028"
                    txtSrate1.Text = ""
                    txtSrate2.Text = ""
                    txtSrate3.Text = ""
                    txtSrate4.Text = ""
                    txtSrate5.Text = ""
                    txtSrate1Per.Tag = 0


                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
    Private Sub txtQty_GotFocus(sender As Object, e As EventArgs) Handles txtQty.GotFocus
        PanelRateCalc.SendToBack()
    End Sub

    ''' <summary>
    ''' Enter commits the entry from the quantity box only in Enter-key mode 3. Suppressing the key
    ''' press and the box's navigation keeps Enter from also moving focus. F4 opens the item editor
    ''' in any mode.
    ''' </summary>
    Private Sub txtQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQty.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then

                If mytrans.intEnterKeyBehavourMode = 3 Then
                    txtQty.SuppressNavigation = True
                    e.SuppressKeyPress = True
                    btnFill_Click(sender, e)
                End If

            End If
            If e.KeyCode = Keys.F4 Then btnItemEdit_Click(Nothing, Nothing)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Every change to quantity recomputes the amount, and errors are ignored.
    ''' </summary>
    Private Sub txtQty_TextChanged(sender As Object, e As EventArgs) Handles txtQty.TextChanged
        On Error Resume Next
        calcItemAmount()

    End Sub

    Private Sub txtFree_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFree.KeyDown

        Try
            If e.KeyCode = Keys.Enter Then
                ' In Enter-key mode 4 the free-quantity box commits the entry, then focus returns
                ' to the search box for the next item. The key press itself is not suppressed
                ' here.
                If mytrans.intEnterKeyBehavourMode = 4 Then
                    txtFree.SuppressNavigation = True
                    btnFill_Click(sender, e)
                    txtSearch.Focus()
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtFree_TextChanged(sender As Object, e As EventArgs) Handles txtFree.TextChanged
        On Error Resume Next
        calcItemAmount()

    End Sub
    ''' <summary>
    ''' A positive search tag means an item is selected. Only then, and only with the profit display
    ''' setting on, is profit shown for the current rate using tab 0. Focus is then set back on the
    ''' rate box.
    ''' </summary>
    Private Sub txtrate_GotFocus(sender As Object, e As EventArgs) Handles txtrate.GotFocus
        Try
            If mytrans.blnShowItemProfitPer Then
                If Val(txtSearch.Tag) > 0 Then
                    ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)
                    txtrate.Focus()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub txtRate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtrate.KeyDown
        Try
            ' Space opens the rate calculator with both inputs zeroed and the profit panel hidden.
            ' The panel is centred across the form: a 1000-pixel form and a 400-pixel panel give
            ' Left = 300. It is aligned with the search panel's top.
            If e.KeyCode = Keys.Space Then

                txtPvalueOfbox.Text = 0
                txtSaleableQty.Text = 0
                PanelRateCalc.Visible = True
                PanelRateCalc.BackColor = My.Settings.MyContrastColor

                PanelRateCalc.BringToFront()

                PanelRateCalc.Left = (Me.Width - PanelRateCalc.Width) / 2
                PanelRateCalc.Top = panelsearch.Top
                panelProfit.Visible = False
                txtPvalueOfbox.Focus()

            End If
            ' F11 acts only while the profit panel is visible. It cycles the rate tab 0 to 1 to 2
            ' and back to 0, and shows profit for the new tab.
            If e.KeyCode = Keys.F11 Then
                If panelProfit.Visible = True Then
                    If tabRates.SelectedIndex = 0 Then
                        tabRates.SelectedIndex = 1
                        ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 1)
                        txtrate.Focus()
                    ElseIf tabRates.SelectedIndex = 1 Then
                        tabRates.SelectedIndex = 2
                        ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 2)
                        txtrate.Focus()
                    ElseIf tabRates.SelectedIndex = 2 Then
                        tabRates.SelectedIndex = 0
                        ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)
                        txtrate.Focus()
                    End If
                End If
            End If

            If e.KeyCode = Keys.Enter Then

                ' Enter commits the entry from the rate box only in Enter-key mode 6. In other
                ' modes the key passes through unchanged.
                If mytrans.intEnterKeyBehavourMode = 6 Then
                    txtrate.SuppressNavigation = True
                    e.SuppressKeyPress = True
                    btnFill_Click(sender, e)
                Else
                End If

            ElseIf e.KeyCode = Keys.Insert Then


                ' Insert shows profit for tab 0 without changing the selected tab.
                ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)


            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub txtrate_LostFocus(sender As Object, e As EventArgs) Handles txtrate.LostFocus

    End Sub

    ''' <summary>
    ''' Only parent voucher types 2 and 1005 re-fix the percentage-based sale rates. The profit
    ''' refresh runs only while the rate box itself has focus. When the text is set from elsewhere,
    ''' the amount is still recalculated before the early exit.
    ''' </summary>
    Private Sub txtRate_TextChanged(sender As Object, e As EventArgs) Handles txtrate.TextChanged
        On Error Resume Next
        If mytrans.MParentVchTypeID = 2 Or mytrans.MParentVchTypeID = 1005 Then
            FixRatesOnPercentage()
            If panelProfit.Visible = True Or mytrans.blnShowRateFixer Then
                If Me.ActiveControl.Name <> txtrate.Name Then
                    calcItemAmount()
                    Exit Sub
                End If
                Dim tt As Double = calcItemAmount()

                ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)
            End If

        End If
        ' This final recalculation runs for every voucher type. For types 2 and 1005 with the rate
        ' box focused, the amount is therefore computed twice.
        calcItemAmount()

    End Sub
End Class
