' Moves between saved vouchers of the current voucher type and opens the party, item and batch
' windows from the transaction form. UPDOWNINVOICES picks the neighbouring voucher and reloads the
' form through LoadWindow, and btnNext_Click locks the buttons while it runs. The party buttons
' open frmLedger as an MDI child in Customer or Supplier mode, chosen by MParentVchTypeID, using
' the party id held in txtMobileNo.Tag. The item buttons take the ItemStockID from the first cell
' of the selected dgvSubMenu row and look up its ItemID before opening the next window. Shared
' state includes mytrans, lblBalance, txtVchNo.Tag and txtMobileNo.Tag.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' BLNUP True steps forward and False steps back. Errors are reported here and not passed to
    ''' the caller.
    ''' </summary>
    Private Sub UPDOWNINVOICES(ByVal BLNUP As Boolean)
        Try
            ' A voucher in new mode with a non-zero balance has not been saved. The user must
            ' confirm before it is replaced, and the default button is No.
            If mytrans.BlnEditMode = False And Val(lblBalance.Text) <> 0 Then
                If MsgBox("An unsaved voucher is pending. invoice navigation will clear the unsaved voucher. Do you want to proceed any way", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            Dim rsnext As New sqlControl
            Dim LNGInvID As Long
            ' txtVchNo.Tag holds the loaded voucher's InvID. A new voucher has 0, so GetMaxID for
            ' this voucher type becomes the reference point instead.
            LNGInvID = Val(txtVchNo.Tag)
            If LNGInvID = 0 Then LNGInvID = GetMaxID(StrMastertableName, "InvID", " vchtypeID=" & mytrans.MVchTypeID)
            Dim lngautonum As Long
            ' Parent type 2 is ordered by InvID. All other types are ordered by their AutoNUm bill
            ' number, so the current record's AutoNUm is fetched first.
            Select Case MParentVchTypeID
                Case 2  ' ID for Sales ORder
                    If BLNUP = True Then
                        rsnext.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and InvID>" & LNGInvID & " order by InvID asc ")
                    Else
                        rsnext.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and InvID<" & LNGInvID & " order by InvID desc")
                        ' Stepping back past the first voucher wraps to the highest one. For
                        ' example, with InvIDs 5, 8 and 12 and the current one 5, nothing is below
                        ' 5, so 12 is loaded.
                        If rsnext.eof Then
                            rsnext.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " order by InvID Desc ")
                        End If
                    End If
                Case Else  '  those which has autonumber values as bills
                    ' Val turns a missing or blank AutoNUm into 0, and the comparisons below then
                    ' use 0.
                    lngautonum = Val(GetTableValue(StrMastertableName, "AutoNUm", "where INvID=" & LNGInvID))
                    If BLNUP = True Then
                        rsnext.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm>" & lngautonum & " order by AutoNUm asc ")
                    Else
                        rsnext.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm< " & lngautonum & " order by AutoNUm desc")
                        ' Same wrap-around as the InvID case, but ordered by AutoNUm.
                        If rsnext.eof Then
                            rsnext.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " order by AutoNUm Desc ")
                        End If
                    End If
            End Select
            ' A match reloads the form in edit mode on that InvID. Because of the wrap, stepping
            ' back reaches the else branch only when no voucher of this type exists, while
            ' stepping forward past the last one opens a blank bill.
            If Not rsnext.eof Then
                LoadWindow(mytrans.MVchType, True, rsnext("InvID"), "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            Else
                NotifyIcon(mytrans.MVchType, ("No higher bills found. Loading new bill"), 5000)
                LoadWindow((mytrans.MVchType), False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Try
            ' The whole form and the navigation buttons stay disabled while loading, so extra
            ' clicks cannot start an overlapping reload. DoEvents lets the disabled state and the
            ' wait cursor paint first.
            Me.Enabled = False
            btnNext.Enabled = False
            btnPrevious.Enabled = False
            btnSearch.Enabled = False
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            UPDOWNINVOICES(True)
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            btnNext.Enabled = True
            btnPrevious.Enabled = True
            btnSearch.Enabled = True
            Application.DoEvents()
        Catch ex As Exception
            ' Restores the same UI state as the success path so the form is not left locked after
            ' an error.
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            btnNext.Enabled = True
            btnPrevious.Enabled = True
            btnSearch.Enabled = True
            Application.DoEvents()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
   
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Opens the shared edit window through LoadForm with no record id.
            LoadForm("EDIT WINDOW", True, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub txtNarration_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNarration.TextChanged
    End Sub
    Private Sub txtDiscper_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscper.KeyDown
    End Sub

    Private Sub txtDiscper_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscper.KeyPress
    End Sub

    Private Sub txtDiscper_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscper.TextChanged

        ' Errors in this handler are skipped and the next line runs.
        On Error Resume Next
        ' Only reacts to the user's own typing, so text set by code elsewhere does not trigger a
        ' recalculation.
        If Me.ActiveControl.Name <> txtDiscper.Name Then Exit Sub
        ' Values over 100 are clamped, e.g. typing 150 becomes 100. Setting the text raises
        ' TextChanged again, which passes the check and recalculates.
        If Val(txtDiscper.Text) > 100 Then txtDiscper.Text = 100
        CALCTOTAL()

    End Sub

    Private Sub txtMobileNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobileNo.GotFocus


    End Sub

    Private Sub txtMobileNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMobileNo.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter first tries to resolve the party by mobile number through FillParty. Only
                ' if that fails is the cash-customer table searched for the same number.
                If FillParty("", txtMobileNo.Text.ToString) = True Then
                Else
                    Try
                        If txtMobileNo.Text <> "" Then
                            ' Single quotes are doubled so a quote typed in the number cannot
                            ' break the SQL literal.
                            rs.Open("SELECT CustomerName,customercode,  Email,Address,TaxNo " & _
                       "  FROM tblCashCustomerData where MobileNo='" & txtMobileNo.Text.Replace("'", "''") & "'")
                            If Not rs.eof Then
                                ' A cash customer's code fills both the search text and its Tag,
                                ' and a DBNull code or tax number becomes an empty string.
                                txtpartySearch.Text = IIf(IsDBNull(rs("customercode")), "", rs("customercode"))
                                txtpartySearch.Tag = IIf(IsDBNull(rs("customercode")), "", rs("customercode"))
                                txtGSTNo.Text = IIf(IsDBNull(rs("taxNo")), "", rs("taxNo"))
                            End If
                        End If
                    
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                End If
                ' Focus moves to the next control whether or not a party was found.
                SendKeys.Send("{TAB}")
            ElseIf e.KeyCode = Keys.Down Then
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtMobileNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobileNo.LostFocus
    End Sub

    Private Sub txtMobileNo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobileNo.MouseHover
        ToolTip1.SetToolTip(txtMobileNo, "Press Down arrow to load Existing mobile numbers ")
    End Sub

    Private Sub btnPartyNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartyNew.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmLED As New frmLedger
            frmLED.MdiParent = frmMDIParent
            ' Parent types 1, 3, 5, 14 and 18 open the ledger as Customer, and 2, 4, 6, 15, 16, 90
            ' and 1005 as Supplier. For any other type the ledger form is created but never shown.
            Select Case MParentVchTypeID
                Case 1, 3, 5, 14, 18 '' the customer
                    ' If the typed party resolves, its ledger opens for editing by the id in
                    ' txtMobileNo.Tag. Otherwise a blank ledger opens for a new party.
                    If FillParty(txtpartySearch.Text, "") = True Then
                        frmLED.Show()
                        frmLED.Loadwindow(True, txtMobileNo.Tag, "Customer")
                    Else
                        frmLED.Show()
                        frmLED.Loadwindow(False, 0, "Customer")
                    End If
                Case 2, 4, 6, 15, 16, 90, 1005
                    If (FillParty(txtpartySearch.Text, "") = True) Then
                        frmLED.Show()
                        frmLED.Loadwindow(True, txtMobileNo.Tag, "Supplier")
                    Else
                        frmLED.Show()
                        frmLED.Loadwindow(False, 0, "Supplier")
                    End If
            End Select
            ' Window colouring is applied after Show and Loadwindow, once the form's controls
            ' exist.
            Dim windowsColor As New WindowStyles
            windowsColor.changewindowColor(frmLED)
            frmLED.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnPartyEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartyEdit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Editing needs both a party name and a positive id in txtMobileNo.Tag. Otherwise the
            ' user is asked to pick a party first.
            If txtpartySearch.Text <> "" And Val(txtMobileNo.Tag) > 0 Then
                Dim TEMPTAG As Integer
                ' The id is copied before opening the ledger and is passed as an Integer.
                TEMPTAG = Val(txtMobileNo.Tag)
                Dim frmLED As New frmLedger
                frmLED.MdiParent = frmMDIParent
                Select Case MParentVchTypeID
                    Case 1, 3, 5, 14, 18 '' the customer
                        frmLED.Show()
                        frmLED.Loadwindow(True, TEMPTAG, "Customer")
                    Case 2, 4, 6, 15, 16, 90, 1005
                        frmLED.Show()
                        frmLED.Loadwindow(True, TEMPTAG, "Supplier")
                End Select
                frmLED.Focus()
                Dim windowsColor As New WindowStyles
                windowsColor.changewindowColor(frmLED)
                frmLED.Focus()
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
                MsgBox("Select PartyName And Edit", MsgBoxStyle.Information)

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

  
    Private Sub btnHold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHold.Click
        Try
            ' With a positive balance and no selected vouchers listed, the bill is saved with
            ' MSTRhold set to "Hold", which gives it an invoice number. A zero or negative balance
            ' opens the hold panel instead.
            If Val(lblBalance.Text) > 0 Then   ' press hold when invoice amount is existing
                If lblSelectedVChIDS.Text = "" Then
                    MSTRhold = "Hold"
                    btnSave_Click(sender, e)
                    NotifyIcon("Bill HOLD", "This Bill Put on HOLD. Invoice Number assigned.Click HOLD button when window is in new mode (Zero amount) ", 5000)
                End If
            Else '' create a new BILL
                panelHold.Visible = True
                panelHold.BringToFront()
                panelHold.BackColor = My.Settings.mycontrastcolor
                ' Centres the panel on the form, e.g. a form 1000 wide and a panel 400 wide give
                ' Left = 300.
                panelHold.Left = (Me.Width - panelHold.Width) / 2
                panelHold.Top = (Me.Height - panelHold.Height) / 2
                ' The hold panel's voucher-type list gets the current voucher type as its entry,
                ' and that entry is selected.
                cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, "", -1)
                cmbVchtype.SelectedIndex = 0
                btnholdshow.Checked = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the Visible state of the first VScrollBar among dgvSubMenu's child controls. It
    ''' returns True when none is found, and False after showing any error.
    ''' </summary>
    Private Function VScrollBarVisible() As Boolean
        ' see if the DataGridView exposes a VScrollBar 
        Try
            Dim ctrl As New Control
            For Each ctrl In dgvSubMenu.Controls
                If ctrl.GetType Is GetType(VScrollBar) Then
                    If ctrl.Visible Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return False
        End Try
    End Function

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try
            LoadForm("ITEMMASTER", False, 0, False, 0, 0, False, False, Me, False, Nothing, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnItemEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemEdit.Click
        Try
            ' An empty grid has no row to read, so nothing opens.
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            If dgvSubMenu.CurrentRow.Cells(1).Value.ToString Is Nothing Then Exit Sub
            Dim tempItemStockID As Long
            ' Column 0 of the first selected row holds the ItemStockID, and its ItemID is read
            ' from vwstockqty.
            tempItemStockID = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim tempItemID As Object
            tempItemID = GetTableValue("vwstockqty", "ItemID", "where ItemStockID=" & tempItemStockID)
            ' myItemDetails is filled with this stock row, with no unit and an empty status,
            ' before the item master is opened.
            With myItemDetails
                .ItemStockID = tempItemStockID
                .ItemID = tempItemID
                .UnitID = Nothing
                .Status = ""

            End With
            ' Opens the item master in edit mode for the looked-up ItemID, with this form passed
            ' as the caller.
            LoadForm("ITEMMASTER", True, tempItemID, False, 0, 0, False, False, Me, False, Nothing, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            Dim tempItemStockID As Integer
            Dim tempITEMGROUPID As Integer
            ' Same lookup path as item edit, but it reads tblItemStock and opens the item analysis
            ' window. Errors here are caught with no message.
            tempItemStockID = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            tempITEMGROUPID = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & tempItemStockID)
            Dim tempItemID As Integer
            tempItemID = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & tempItemStockID)
            LoadForm("ITEMANALYSIS", True, tempItemID, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnBatchCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatchCreate.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            Dim tempItemStockID As Integer
            Dim tempITEMGROUPID As Integer
            tempItemStockID = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            tempITEMGROUPID = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & tempItemStockID)
            Dim tempItemID As Integer
            tempItemID = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & tempItemStockID)
            ' The batch window loads for the item's stock group and ItemID. ShowDialog blocks
            ' until it closes.
            frmItemBatch.Loadwindow(True, Val(tempITEMGROUPID), tempItemID)
            frmItemBatch.ShowDialog()
            frmItemBatch.Focus()
            ' After the modal batch dialog closes, the sub-window refresh handler runs for this
            ' grid.
            BTNrEFRESHsUBWINDOW_Click(sender, e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.mainproductname, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
