' Drives the touch keypad and search panel of a point-of-sale entry form. Each keypad label
' carries its key in Tag, and the caption of lblActiveSearh decides which text box or grid cell
' receives it. Enter then turns that text into an item or party lookup. The search grid passes a
' stock row id through txtSearch.Tag, turns it into a batch or item code, and then runs the Enter
' handler again. Mrowindex is set when dgvItem's current cell changes and is the row the keypad
' edits in rate mode. Escape and the function keys close panels in a fixed order or start save,
' refresh, cancel and invoice paging.
Partial Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a clicked search-grid row into a search code. The first column holds an ItemStockID,
    ''' which is looked up to get either BatchUnique or ItemCode, depending on the active search
    ''' mode. Enter_Click then runs as if Enter were pressed. Any exception is shown in a message
    ''' box.
    ''' </summary>
    Private Sub dgvSubMenu_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubMenu.CellClick
        Try


            If dgvSubMenu.Rows.Count = 0 Then Exit Sub
            ' With no row selected, the first row is selected, so a click always resolves to a
            ' row.
            If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
            ' Val turns the cell text into a number. Text that does not start with digits gives 0,
            ' which matches no stock row and leaves txtSearch unchanged.
            txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)

            Dim sql As New sqlControl
            ' The numeric id from the Tag is placed into the query text to fetch the one stock row
            ' joined to its item master.
            sql.Open("SELECT        dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemStock.BatchUnique, dbo.tblItemStock.ItemStockID FROM dbo.tblItemStock INNER JOIN  dbo.tblItemMaster ON dbo.tblItemStock.ItemID = dbo.tblItemMaster.ItemID where itemstockid=" & Val(txtSearch.Tag))
            If Not sql.eof Then
                ' Every mode except BatchCode falls back to the item code, so the ItemCode branch
                ' and the default branch give the same result.
                Select Case ((lblActiveSearh).Text).ToUpper
                    Case "BATCHCODE"
                        txtSearch.Text = sql("BatchUnique")
                    Case "ITEMCODE"
                        txtSearch.Text = sql("itemcode")
                    Case Else
                        txtSearch.Text = sql("itemcode")
                End Select
            End If

            ' Passing btnEnter makes Enter_Click run FillItem on the code just set. Re-checking
            ' btnBatchCode afterwards restores the search mode through
            ' RadioButton5_CheckedChanged, but only if it was not already checked.
            Enter_Click(btnEnter, e)
            panelsearch.Visible = False
            txtSearch.Tag = "0"

            txtSearch.Text = ""
            btnBatchCode.Checked = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the row's id and second column into txtSearch, then clears both at once and hides the
    ''' panel, so this handler runs no lookup. Exceptions are ignored.
    ''' </summary>
    Private Sub dgvSubMenu_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubMenu.CellContentClick
        Try


            If dgvSubMenu.Rows.Count = 0 Then Exit Sub
            If dgvSubMenu.SelectedRows.Count = 0 Then dgvSubMenu.Rows(0).Selected = True
            txtSearch.Tag = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            txtSearch.Text = dgvSubMenu.SelectedRows(0).Cells(1).Value.ToString

            panelsearch.Visible = False
            txtSearch.Tag = "0"
            txtSearch.Text = ""
            btnBatchCode.Checked = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TableLayoutPanelDCS6_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanelDCS6.Paint

    End Sub

    ''' <summary>
    ''' Applies one keypad key to a text box. "C" in any case clears it, "back" in any case deletes
    ''' the last character, and any other value is appended. Example: text "12" with key "5" becomes
    ''' "125" with the caret at the end, and "back" then gives "12" again.
    ''' </summary>
    Public Sub addbarcode(ByVal numpad As String, ByVal activecontrol As TextBox)
        If numpad.ToUpper = "C" Then
            activecontrol.Text = ""
        ElseIf numpad.ToLower = "back" Then
            Dim mlen As Integer = activecontrol.TextLength
            ' Guards an empty box, where Remove(-1, 1) would throw.
            If mlen > 0 Then
                activecontrol.Text = activecontrol.Text.Remove(mlen - 1, 1)
                activecontrol.SelectionStart = activecontrol.Text.Length
            End If
        Else
            If activecontrol.Text = "" Then
                activecontrol.Text = numpad
            Else
                activecontrol.Text += numpad
                activecontrol.SelectionStart = activecontrol.Text.Length
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the party profile panel in front of the other panels, with a wait cursor while it does
    ''' so.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomerProfile.Click
        Me.Cursor = Cursors.WaitCursor
        panelpartyprofile.Visible = True
        panelpartyprofile.BringToFront()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the ledger form as an MDI child loaded for "Customer" and sets its POSPASSED to this
    ''' form. A failure only resets the cursor.
    ''' </summary>
    Private Sub btnPartyCreation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartyCreation.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frm As New frmLedger
            frm.MdiParent = frmMDIParent
            frm.Show()
            With frm
                .Loadwindow(False, 0, "Customer")
            End With

            frm.POSPASSED = Me
            frm.Show()
            Dim ws As New mdlMain.WindowStyles()
            ws.changewindowColor(frm)
            frm.Focus()
            frm.txtName.Focus()
            frm.POSPASSED = Me
            Me.Cursor = Cursors.Default
            Exit Sub
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrate.CheckedChanged
    End Sub

    ''' <summary>
    ''' A positive balance counts as an open transaction, so clearing needs a Yes. A zero, negative
    ''' or non-numeric balance, which Val reads as 0, clears straight away.
    ''' </summary>
    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        Me.Cursor = Cursors.WaitCursor
        If Val(lblBalance.Text) > 0 Then
            If MsgBox("You are in the middle of a transaction. Do you want to Clear this voucher and enter a new transaction", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                clearControl()
            End If
        Else
            clearControl()
        End If
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub DGVItem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.CurrentCellChanged

        ' This is the row the keypad writes to in EDIT ITEMRATE mode. It is updated whenever the
        ' current cell changes.
        If dgvItem.CurrentCell Is Nothing Then Exit Sub
        Mrowindex = dgvItem.CurrentCell.RowIndex


    End Sub

    Private Sub frmTouchEntry_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
    End Sub
    ''' <summary>
    ''' Routes a keypad key by the lblActiveSearh caption: to the search, party, mobile or discount
    ''' box through addbarcode, or, in EDIT ITEMRATE mode, to the Rate cell of row Mrowindex. That
    ''' cell changes only while the grid is in edit mode. Unknown modes do nothing, and exceptions
    ''' are ignored.
    ''' </summary>
    Private Sub One_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zero.Click _
            , Nine.Click, Eight.Click, Seven.Click, Six.Click, Five.Click, Four.Click, Three.Click, two.Click, One.Click,
            dot.Click, Clear.Click, BackSpace.Click

        Dim lbl As Label = sender
        Try
            Select Case ((lblActiveSearh).Text).ToUpper
                Case "BATCHCODE"
                    addbarcode(lbl.Tag, txtSearch)
                    Exit Sub
                Case "ITEMCODE"
                    addbarcode(lbl.Tag, txtSearch)
                    Exit Sub
                Case "PARTY"
                    addbarcode(lbl.Tag, txtpartySearch)
                    Exit Sub
                Case "MOBILE"
                    addbarcode(lbl.Tag, txtMobileNo)
                    Exit Sub
                Case "DISCOUNTAMOUNT"
                    addbarcode(lbl.Tag, txtDiscAmount)
                    Exit Sub
                Case "DISCOUNTPERCENTAGE"
                    addbarcode(lbl.Tag, txtDiscper)
                    Exit Sub
                Case "EDIT ITEMRATE"
                    If dgvItem.IsCurrentCellInEditMode Then
                        If lbl.Tag.ToUpper = "C" Then
                            dgvItem.Rows(Mrowindex).Cells("Rate").Value = ""

                        ElseIf lbl.Tag.ToUpper = "BACK" Then
                            ' The value is read through Convert.ToString, so a null cell counts as
                            ' empty. On an empty value, Remove(-1, 1) throws, the Catch ignores
                            ' it, and the cell stays as it was.
                            Dim mlen As Integer = Convert.ToString(dgvItem.Rows(Mrowindex).Cells("Rate").Value).Length
                            dgvItem.Rows(Mrowindex).Cells("Rate").Value = Convert.ToString(dgvItem.Rows(Mrowindex).Cells("Rate").Value).Remove(mlen - 1, 1)
                        Else
                            ' Appends the key text to the current value, so "12" followed by "5"
                            ' gives "125".
                            dgvItem.Rows(Mrowindex).Cells("Rate").Value = dgvItem.Rows(Mrowindex).Cells("Rate").Value & lbl.Tag

                        End If

                        ' RefreshEdit pushes the changed cell value into the active editing
                        ' control so the new digits show while editing.
                        dgvItem.RefreshEdit()
                    End If

            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When this button becomes checked, the search mode is BatchCode if DCSApp.blnBatchCode is
    ''' set, and ItemCode otherwise. Unchecking it changes nothing.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBatchCode.CheckedChanged
        If btnBatchCode.Checked = True Then
            If mdlMain.DCSApp.blnBatchCode Then
                lblActiveSearh.Text = "BatchCode"
            Else
                lblActiveSearh.Text = "ItemCode"
            End If
        End If
    End Sub



    Private Sub btnCash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParty.CheckedChanged
    End Sub

    Private Sub btnCard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMobile.CheckedChanged

    End Sub

    Private Sub btnDiscount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscount.CheckedChanged
    End Sub

    ''' <summary>
    ''' Runs the lookup for the active mode. BatchCode and ItemCode pass txtSearch to FillItem in
    ''' different argument positions and call btnFill_Click on success. Party and Mobile call
    ''' FillParty with the code or the mobile number and show a tray notice if nothing is found.
    ''' Every other mode only returns focus to txtSearch.
    ''' </summary>
    Private Sub Enter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        Dim lbl As Label = sender
        Try
            Select Case ((lblActiveSearh).Text).ToUpper
                Case "BATCHCODE"

                    ' An empty search box ends the click without a lookup.
                    If txtSearch.Text = "" Then
                        Exit Sub
                    End If
                    If FillItem("", 0, 0, txtSearch.Text, False) Then

                        ' After FillItem succeeds, btnFill_Click runs only when txtItemName has
                        ' text. Otherwise the case ends with nothing more done.
                        If ((txtItemName).Text).ToString = "" Then
                        Else
                            btnFill_Click(sender, e)

                            Exit Sub
                        End If

                    Else
                        ' While batchDisplay is visible, a failed lookup stops here, before the
                        ' not-found message and the smart search.
                        If batchDisplay.Visible = True Then

                            Exit Sub
                        End If
                        lblOffer.Text = "Item not found . Please check batch"
                        ToolTip1.SetToolTip(txtSearch, "invalid Batch Code. Please check")
                        ' Smart search behaviour modes 1 and 2 open the item search after a failed
                        ' batch lookup. Any other mode only shows the message.
                        If mytrans.IntSmartSearchBehavourMode = 2 Or mytrans.IntSmartSearchBehavourMode = 1 Then
                            btnItemSearch_Click(sender, e)
                        End If
                    End If
                Case "ITEMCODE"
                    If txtSearch.Text = "" Then
                        Exit Sub
                    End If

                    If FillItem(txtSearch.Text, 0, 0, "", False) Then
                        btnFill_Click(sender, e)
                    Else
                        lblOffer.Text = "Item not found . Please check Itemcode"
                    End If
                Case "EDIT ITEMRATE"
                    ' In rate edit mode, Enter sends a Tab key press to the focused control and
                    ' then returns focus to the search box.
                    SendKeys.Send("{TAB}")
                    txtSearch.Focus()
                    Exit Sub
                Case "PARTY"
                    If Not FillParty(txtpartySearch.Text, "") Then
                        mdlMain.NotifyIcon("Search Touch Window", "Party with this code not found", 5000)
                    End If
                    txtSearch.Focus()
                    Exit Sub
                Case "MOBILE"
                    If Not FillParty("", txtMobileNo.Text.ToString) Then
                        mdlMain.NotifyIcon("Search Touch Window", "Party with this mobileno not found", 5000)
                    End If

                    txtSearch.Focus()
                    Exit Sub
                Case "DISCOUNTAMOUNT", "DISCOUNTPERCENTAGE"
                    txtSearch.Focus()
                    Exit Sub

                Case Else
                    txtSearch.Focus()
                    Exit Sub
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Highlights any keypad label while it is pressed, Enter included.
    ''' </summary>
    Private Sub BackSpace_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles One.MouseDown _
                      , Zero.MouseDown, Nine.MouseDown, Eight.MouseDown, Seven.MouseDown, Six.MouseDown, Five.MouseDown, Four.MouseDown, Three.MouseDown, two.MouseDown,
                      dot.MouseDown, Clear.MouseDown, BackSpace.MouseDown, btnEnter.MouseDown
        Dim lbl As Label = sender
        lbl.BackColor = Color.NavajoWhite
    End Sub
    ''' <summary>
    ''' Restores each key's resting colour from its Tag: red for Back and C, green for Enter, and
    ''' mint for the rest. The match is case-sensitive, so the Tags must read exactly "Back", "C"
    ''' and "Enter".
    ''' </summary>
    Private Sub BackSpace_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles One.MouseUp _
                      , Zero.MouseUp, Nine.MouseUp, Eight.MouseUp, Seven.MouseUp, Six.MouseUp, Five.MouseUp, Four.MouseUp, Three.MouseUp, two.MouseUp,
                      dot.MouseUp, Clear.MouseUp, BackSpace.MouseUp, btnEnter.MouseUp
        Dim lbl As Label = sender
        Select Case lbl.Tag
            Case "Back"
                lbl.BackColor = Color.Firebrick
            Case "C"
                lbl.BackColor = Color.Firebrick
            Case "Enter"
                lbl.BackColor = Color.MediumSeaGreen
            Case Else
                lbl.BackColor = Color.MintCream
        End Select
    End Sub
    ''' <summary>
    ''' Hides all six overlay panels and sends each one behind the other controls. panelSearchReturn
    ''' is sent back both before and after the others.
    ''' </summary>
    Private Sub hideallpanels()
        panelSearchReturn.SendToBack()
        panelSearchReturn.Visible = False
        panelsearch.Visible = False
        panelpartyprofile.Visible = False
        panelHold.Visible = False
        batchDisplay.Visible = False
        panelPrintSettings.Visible = False
        panelSearchReturn.SendToBack()
        panelsearch.SendToBack()
        panelpartyprofile.SendToBack()
        panelHold.SendToBack()
        batchDisplay.SendToBack()
        panelPrintSettings.SendToBack()
    End Sub
    ''' <summary>
    ''' Form-level shortcuts: Ctrl+0 runs btnOffer_Click, F12 focuses the party search when it is
    ''' enabled and visible, and F9 focuses the item search. F5 saves, F8 refreshes and F7 cancels.
    ''' Ctrl+Shift+A toggles the accounts panel, and Page Up and Page Down call UPDOWNINVOICES. F6
    ''' does nothing.
    ''' </summary>
    Private Sub frmTouchEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            ' Both the top-row 0 and the numeric-pad 0 count, but only with Ctrl held.
            If (e.KeyCode = Keys.NumPad0 Or e.KeyCode = Keys.D0) And e.Control = True Then
                btnOffer_Click(New Object, New EventArgs)
            ElseIf e.KeyCode = Keys.Escape Then
                If panelSearchReturn.Visible Then
                    panelSearchReturn.Visible = False
                    txtSearch.Focus()
                ElseIf panelsearch.Visible = True Then
                    panelsearch.Visible = False
                    txtSearch.Focus()
                ElseIf panelPrintSettings.Visible = True Then
                    panelPrintSettings.Visible = False
                    txtSearch.Focus()
                ElseIf panelpartyprofile.Visible = True Then
                    panelpartyprofile.Visible = False
                ElseIf panelHold.Visible = True Then
                    panelHold.Visible = False
                ElseIf batchDisplay.Visible = True Then
                    batchDisplay.Visible = False
                Else
                    btnClose_Click(sender, e)
                End If
            ElseIf e.KeyCode = Keys.F12 Then
                If txtpartySearch.Enabled And txtpartySearch.Visible Then
                    txtpartySearch.Focus()
                End If
            ElseIf e.KeyCode = Keys.F9 Then
                txtSearch.Focus()
            ElseIf e.KeyCode = Keys.F5 Then
                btnSave_Click(btnSave, e)
            ElseIf e.KeyCode = Keys.F6 Then


            ElseIf e.KeyCode = Keys.F8 Then
                btnRefresh_Click(sender, e)

            ElseIf e.KeyCode = Keys.F7 Then
                btnCancel_Click(sender, e)
            ElseIf e.KeyCode = Keys.A And e.Shift = True And e.Control = True Then
                If panelAccounts.Visible = False Then
                    panelAccounts.BringToFront()
                    panelAccounts.Visible = True
                Else
                    panelAccounts.SendToBack()
                    panelAccounts.Visible = False
                End If
            ElseIf e.KeyCode = Keys.PageUp Then
                UPDOWNINVOICES(True)
            ElseIf e.KeyCode = Keys.PageDown Then
                UPDOWNINVOICES(False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
