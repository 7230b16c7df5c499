' Event handlers for the transaction (voucher) form: they recalculate totals when the user edits
' discount, expense or round-off fields, step to the previous or next saved voucher, look up a
' cash customer by mobile number, and open ledger, item, batch and hold windows. The voucher
' settings in mytrans and the parent type in MParentVchTypeID decide which query runs or which
' kind of ledger opens. The text-change handlers act only while their own box has focus, so values
' set from code while focus is elsewhere do not call CALCTOTAL. Navigation reloads the whole form
' through LoadWindow rather than editing the grid in place.
Imports ZensaNo.mdlMain
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Security.Permissions
Imports ZensaNo.mdlVouchertype.transSettings
Imports Google.Apis.Drive.v3

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid column index read by UPDOWNINVOICES: a row with a positive item-code Tag and 0 in this
    ''' column counts as an unsaved new item line.
    ''' </summary>
    Private Const COldItem As Integer = 41

    ''' <summary>
    ''' Under On Error Resume Next, if ActiveControl is Nothing the Name check throws and execution
    ''' continues at CALCTOTAL, so totals are still recalculated in that case.
    ''' </summary>
    Private Sub txtDiscAmount_TextChanged(sender As Object, e As EventArgs) Handles txtDiscAmount.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtDiscAmount.Name Then Exit Sub
        CALCTOTAL(False)
    End Sub
    Private Sub txtRoundOff_TextChanged(sender As Object, e As EventArgs) Handles txtRoundOff.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtRoundOff.Name Then Exit Sub
        CALCTOTAL(False)
    End Sub
    Private Sub txtOtherExpense_TextChanged(sender As Object, e As EventArgs) Handles txtOtherExpense.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtOtherExpense.Name Then Exit Sub
        CALCTOTAL(False)
    End Sub
    Private Sub txtCashDiscount_TextChanged(sender As Object, e As EventArgs) Handles txtCashDiscount.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtCashDiscount.Name Then Exit Sub
        CALCTOTAL(False)
    End Sub

    ''' <summary>
    ''' Commits a dirty cell first so the value is stored before any later reading of it; the Select
    ''' Case branches take no action.
    ''' </summary>
    Private Sub DGVItem_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellEndEdit
        On Error Resume Next
        If Me.ActiveControl.Name <> DGVItem.Name Then Exit Sub
        If DGVItem.IsCurrentCellDirty Then DGVItem.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Select Case e.ColumnIndex
            Case 7, 8, 9
            Case 14
        End Select
        ' After an edit in column 11, if the following row has no item name, focus goes to the
        ' search box so the next item can be searched for.
        If e.ColumnIndex = 11 Then
            If DGVItem(CItemName, e.RowIndex + 1).Value = "" Then
                txtSearch.Focus()
            End If
        End If

    End Sub

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        Cursor = Cursors.WaitCursor
        UPDOWNINVOICES(False)
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Moves to a neighbouring saved voucher of the same type: BLNUP True goes to the next higher
    ''' one and False to the next lower. Parent type 2 orders vouchers by InvID, every other type by
    ''' AutoNUm. Going down with nothing lower wraps round to the highest voucher. Going up with
    ''' nothing higher opens a new blank voucher.
    ''' </summary>
    Private Sub UPDOWNINVOICES(BLNUP As Boolean)
        Try
            Dim i As Integer
            ' When the type forbids leaving with unsaved items, navigation stops at the first row
            ' that has an item code but 0 in COldItem.
            If mytrans.blnDontCloseSalesWithItems Then
                For i = 0 To DGVItem.RowCount - 1
                    If Val(DGVItem(CItemCode, i).Tag) > 0 And Val(DGVItem(COldItem, i).Value) = 0 Then
                        MsgBox("You are not able to change the transaction. Permission denied to close the window without saving new items", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                Next
            End If
            ' A new voucher with a non-zero balance would be discarded by the reload, so the user
            ' must confirm; No is the default button.
            If Not (mytrans.BlnEditMode) And Val(lblBalance.Text) <> 0 Then
                If MsgBox("An unsaved voucher is pending. invoice navigation will clear the unsaved voucher. Do you want to proceed any way", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            End If
            Dim rs As New sqlControl

            Dim InvID As Long = Val(txtVchNo.Tag)
            ' A new voucher has no InvID in the Tag, so the highest InvID of this voucher type is
            ' used as the reference point.
            If InvID = 0 Then InvID = GetMaxID(StrMastertableName, "InvID", " vchtypeID=" & mytrans.MVchTypeID)
            Select Case MParentVchTypeID
                Case 2
                    If BLNUP Then
                        rs.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and InvID>" & InvID & " order by InvID asc ")
                    Else
                        rs.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and InvID<" & InvID & " order by InvID desc")
                        ' Wrap-round: if the current voucher is the lowest, the highest InvID of
                        ' the type is opened instead.
                        If rs.eof Then rs.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " order by InvID Desc ")
                    End If
                Case Else
                    ' For non-type-2 vouchers the order comes from AutoNUm, so the current
                    ' voucher's AutoNUm is looked up first and compared against; a missing row
                    ' gives Val of nothing, that is 0.
                    Dim Anum As Long = CLng(Val(GetTableValue(StrMastertableName, "AutoNUm", "where INvID=" & InvID)))
                    If BLNUP Then
                        rs.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm>" & Anum & " order by AutoNUm asc ")
                    Else
                        rs.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " and AutoNUm< " & Anum & " order by AutoNUm desc")
                        If rs.eof Then rs.Open("Select top 1 InvID from " & StrMastertableName & " where VchTypeID=" & mytrans.MVchTypeID & " order by AutoNUm Desc ")
                    End If
            End Select
            ' An empty result after going down happens only when the type has no vouchers at all;
            ' in that case, as after going up with nothing higher, a new voucher is loaded.
            If Not rs.eof Then
                LoadWindow(mytrans.MVchType, True, rs("InvID"), "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            Else
                NotifyasBaloon(mytrans.MVchType, "No higher bills found. Loading new bill")
                LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            End If

        Catch Ex12 As Exception
            MsgBox(Ex12.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Cursor = Cursors.WaitCursor
        UPDOWNINVOICES(True)
        Cursor = Cursors.Default
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Cursor = Cursors.WaitCursor
        LoadForm("EDIT WINDOW", True, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Cursor = Cursors.Default
    End Sub

    Private Sub txtNarration_TextChanged(sender As Object, e As EventArgs) Handles txtNarration.TextChanged
    End Sub

    Private Sub txtDiscper_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDiscper.KeyDown
    End Sub

    Private Sub txtDiscper_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDiscper.KeyPress
    End Sub
    ''' <summary>
    ''' Values above 100 are clamped. For example, typing 150 sets the text to 100, which raises
    ''' TextChanged again while the box still has focus, so CALCTOTAL runs in that nested call and
    ''' once more on return.
    ''' </summary>
    Private Sub txtDiscper_TextChanged(sender As Object, e As EventArgs) Handles txtDiscper.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtDiscper.Name Then Exit Sub
        If Val(txtDiscper.Text) > 100 Then txtDiscper.Text = 100
        CALCTOTAL(False)
    End Sub
    Private Sub txtMobileNo_GotFocus(sender As Object, e As EventArgs) Handles txtMobileNo.GotFocus
        textboxgotfocus(txtMobileNo)
    End Sub

    ''' <summary>
    ''' Enter first tries FillParty by mobile number; on a match focus jumps to item search and no
    ''' TAB is sent. Otherwise the cash-customer table is searched. Down opens a pick list of known
    ''' numbers.
    ''' </summary>
    Private Sub txtMobileNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMobileNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If FillParty("", txtMobileNo.Text.ToString) Then
                txtSearch.Focus()
                Exit Sub
            Else
                Try
                    If txtMobileNo.Text <> "" Then
                        ' Single quotes in the typed number are doubled so they stay inside the
                        ' SQL string literal.
                        rs.Open("SELECT CustomerName,customercode,  Email,Address,TaxNo   FROM tblCashCustomerData where MobileNo='" & txtMobileNo.Text.Replace("'", "''") & "'")
                        If Not rs.eof Then
                            ' Null columns are shown as empty text.
                            txtpartySearch.Text = IIf(IsDBNull(rs("customercode")), "", rs("customercode"))
                            ' The customer code is kept in both Text and Tag of the party search
                            ' box.
                            txtpartySearch.Tag = IIf(IsDBNull(rs("customercode")), "", rs("customercode"))

                            txtpartyName.Text = IIf(IsDBNull(rs("customername")), "", rs("customername"))
                            txtpartyAddress.Text = IIf(IsDBNull(rs("address")), "", rs("address"))
                            txtGSTNo.Text = IIf(IsDBNull(rs("taxNo")), "", rs("taxNo"))
                            txtEmail.Text = IIf(IsDBNull(rs("email")), "", rs("email"))


                        End If
                    End If
                Catch Ex As Exception
                    MsgBox(Ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
            ' TAB is sent in every other Enter case, so focus moves on even when no customer was found.
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Down Then
            ' UNION drops duplicate numbers found in both tables, and ledgers with blank or
            ' all-space mobile numbers are left out.
            loadcontrol(txtMobileNo, "SELECT 0 as ID,MobileNo FROM [tblCashCustomerData]   Union   Select 0 as ID,MobileNo from tblledger   where rtrim(ltrim(MobileNo))<>''   Order by mobileNo", False, False, True, True)
        End If
    End Sub

    Private Sub txtMobileNo_LostFocus(sender As Object, e As EventArgs) Handles txtMobileNo.LostFocus
        textboxlostfocus(txtMobileNo)
    End Sub

    Private Sub txtMobileNo_MouseHover(sender As Object, e As EventArgs) Handles txtMobileNo.MouseHover
        ToolTip1.SetToolTip(txtMobileNo, "Press Down arrow to load Existing mobile numbers ")
    End Sub
    ''' <summary>
    ''' Opens the ledger form as a customer for parent types 1, 3, 5, 14 and 18, and as a supplier
    ''' for 2, 4, 6, 15, 16, 90 and 1005. When FillParty finds the party in the search box, that
    ''' ledger opens in edit mode by txtpartyName.Tag; otherwise a blank one opens. For any other
    ''' parent type the form is created, coloured and focused but never shown or loaded. formpassed
    ''' is set both before and after loading.
    ''' </summary>
    Private Sub btnPartyNew_Click(sender As Object, e As EventArgs) Handles btnPartyNew.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim fc As New frmLedger
            fc.MdiParent = frmMDIParent
            Dim mywindow As mdlMain.WindowStyles

            With fc
                .formpassed = Me
            End With
            Select Case MParentVchTypeID
                Case 1, 3, 5, 14, 18
                    If FillParty(txtpartySearch.Text, "") Then
                        fc.Show()
                        fc.Loadwindow(True, txtpartyName.Tag, "Customer")
                    Else
                        fc.Show()
                        fc.Loadwindow(False, 0, "Customer")
                    End If
                Case 2, 4, 6, 15, 16, 90, 1005
                    If FillParty(txtpartySearch.Text, "") Then
                        fc.Show()
                        fc.Loadwindow(True, txtpartyName.Tag, "Supplier")
                    Else
                        fc.Show()
                        fc.Loadwindow(False, 0, "Supplier")
                    End If
            End Select

            mywindow = New mdlMain.WindowStyles
            mywindow.changewindowColor(fc)
            fc.Focus()
            With fc
                .formpassed = Me
            End With
            Cursor = Cursors.Default
        Catch Ex As Exception
            Cursor = Cursors.Default
            MsgBox(Ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Editing needs both a party name and a positive ledger id in txtpartyName.Tag; the id picks
    ''' the record, and the parent type decides whether it opens as customer or supplier.
    ''' </summary>
    Private Sub btnPartyEdit_Click(sender As Object, e As EventArgs) Handles btnPartyEdit.Click
        Try
            Cursor = Cursors.WaitCursor
            If txtpartyName.Text <> "" And Val(txtpartyName.Tag) > 0 Then
                Dim MPID As Integer = Val(txtpartyName.Tag)
                Dim fc As New frmLedger
                fc.MdiParent = frmMDIParent
                Dim mywindow As mdlMain.WindowStyles
                Select Case MParentVchTypeID
                    Case 1, 3, 5, 14, 18
                        fc.Show()
                        fc.Loadwindow(True, MPID, "Customer")
                    Case 2, 4, 6, 15, 16, 90, 1005
                        fc.Show()
                        fc.Loadwindow(True, MPID, "Supplier")
                End Select
                fc.Focus()
                With fc
                    .formpassed = Me
                End With
                mywindow = New mdlMain.WindowStyles
                mywindow.changewindowColor(fc)
                fc.Focus()
                Cursor = Cursors.Default
            Else
                Cursor = Cursors.Default
                MsgBox("Select PartyName And Edit", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' With a positive balance and no linked vouchers selected, the bill is saved with the Hold
    ''' flag set. With a zero or negative balance, the hold panel is shown instead, centred on the
    ''' form: a 1000-wide form and a 400-wide panel give Left = 300.
    ''' </summary>
    Private Sub btnHold_Click(sender As Object, e As EventArgs) Handles btnHold.Click
        If Val(lblBalance.Text) > 0 Then
            If lblSelectedVChIDS.Text = "" Then
                Hold = "Hold"
                btnSave_Click(sender, e)
                NotifyasBaloon("Bill HOLD", "This Bill Put on HOLD. Invoice Number assigned.Click HOLD button when window is in new mode (Zero amount) ")
            End If
        Else
            panelHold.Visible = True
            panelHold.BringToFront()
            panelHold.BackColor = My.Settings.MyContrastColor
            panelHold.Left = (Me.Width - panelHold.Width) / 2
            panelHold.Top = (Me.Height - panelHold.Height) / 2
            ' The combo is filled with this form's voucher type only, and it is then selected.
            cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, "", -1)
            cmbVchtype.SelectedIndex = 0
            btnholdshow.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Looks through the submenu grid's child controls for a vertical scroll bar and returns its
    ''' Visible state from the first one found. If the grid has none, the result is True.
    ''' </summary>
    Private Function VScrollBarVisible() As Boolean
        Dim ctl As Control = New Control()

        For Each ctl In dgvSubMenu.Controls
            If ctl.GetType() Is GetType(VScrollBar) Then
                If ctl.Visible = True Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Try

            LoadForm("ITEMMASTER", False, 0, False, 0, 0, False, False, Me, False, Nothing, "")
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' The selected row's first cell holds the ItemStockID; its ItemID comes from vwstockqty.
    ''' myItemDetails is filled with stock id, item id, unit 0 and empty status before the item
    ''' master opens in edit mode.
    ''' </summary>
    Private Sub btnItemEdit_Click(sender As Object, e As EventArgs) Handles btnItemEdit.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            ' Calling ToString on an empty cell value throws, and the Catch below reports that
            ' error in a message box.
            If dgvSubMenu.CurrentRow.Cells(1).Value.ToString Is Nothing Then Exit Sub
            Dim MstockID As Long = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim MItemid As Object = GetTableValue("vwstockqty", "ItemID", "where ItemStockID=" & MstockID)
            myItemDetails.ItemStockID = MstockID
            myItemDetails.ItemID = CLng(MItemid)
            myItemDetails.UnitID = 0
            myItemDetails.Status = ""
            LoadForm("ITEMMASTER", True, CLng(MItemid), False, 0, 0, False, False, Me, False, Nothing, "")
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Opens item analysis for the ItemID behind the selected stock row; any error, such as no
    ''' selected row, is ignored without a message.
    ''' </summary>
    Private Sub btnView_Click(sender As Object, e As EventArgs) Handles btnView.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub
            Dim imageID As Integer = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim groupid As Integer = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & imageID)
            Dim ItemID As Integer = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & imageID)
            LoadForm("ITEMANALYSIS", True, ItemID, False, 0, 0, False, False, Nothing, False, Nothing, "")
        Catch Ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The batch window is modal, so the submenu refresh runs only after the user closes it.
    ''' </summary>
    Private Sub btnBatchCreate_Click(sender As Object, e As EventArgs) Handles btnBatchCreate.Click
        Try
            If Val(dgvSubMenu.Rows.Count.ToString) < 1 Then Exit Sub

            Dim imageID As Integer = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
            Dim groupid As Integer = GetTableValue("tblItemStock", "ItemStockGRoupID", "where ItemStockID=" & imageID)
            Dim ItemID As Integer = GetTableValue("tblItemStock", "ItemID", "where ItemStockID=" & imageID)
            frmItemBatch.Loadwindow(True, Val(groupid), ItemID)
            frmItemBatch.ShowDialog()
            frmItemBatch.Focus()

            BTNrEFRESHsUBWINDOW_Click(sender, e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub

End Class
