' Runs an offer-entry form: it sets up the grids and tooltips on load, moves between saved offers
' in tblOffer, and edits the offer rows held in the dvgData grid. Clicking a grid row copies its
' cells into the entry controls. The offer-type combo box then decides which of the free-quantity,
' rate-discount and rate boxes stay enabled, and which tlpSearch layout columns are shown. Three
' LostFocus handlers keep those value boxes mutually exclusive once one holds text, and the
' LabelDCS click handlers enable a box again. Many handlers catch exceptions and show their
' message in a message box.
Partial Public Class frmOffers
    Inherits System.Windows.Forms.Form

    Private Sub txtofferitem_TextChanged(sender As Object, e As EventArgs) Handles txtofferitem.TextChanged
        ' Only typing in txtofferitem goes on from here, so code that assigns its Text while
        ' another control has focus does not open the search window. The grid-row loader and the
        ' index-0 copy in cboTypeofoffer_SelectedIndexChanged both do this.
        If Me.ActiveControl.Name <> txtofferitem.Name Then Exit Sub
        Dim msender As TextBox
        msender = sender
        ' Mode 0 calls ShowSubWindowSmar on every change. Modes 1 and 2 call it only while
        ' dgvSubMenu is already visible, and any other mode skips it.
        If mytrans.IntSmartSearchBehavourMode = 0 Then
            ShowSubWindowSmar(msender.Text)
        ElseIf mytrans.IntSmartSearchBehavourMode = 1 Or mytrans.IntSmartSearchBehavourMode = 2 Then
            If dgvSubMenu.Visible = True Then
                ShowSubWindowSmar(msender.Text)
            End If
        End If
        ' The search panel sits 10 pixels right of txtofferitem and 60 pixels plus
        ' txtSellingitem's height below the top of TabOffer.
        panelsearch.Left = txtofferitem.Left + 10
        panelsearch.Top = TabOffer.Top + txtSellingitem.Height + 60
        Try
            ' Emptying the box also clears its Tag and the lblitemoffer caption and tag, so no
            ' item id stays linked to a blank entry.
            If txtofferitem.Text.Length = 0 Then
                txtofferitem.Text = ""
                txtofferitem.Tag = ""

                lblitemoffer.Text = ""
                lblitemoffer.Tag = ""

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub frmOffers_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' The first Escape without Shift closes an open search panel and returns focus to
            ' txtNofreeQty. An Escape with the panel already hidden calls cmdClose_Click with
            ' Nothing arguments.
            If (e.KeyCode = Keys.Escape) And (e.Shift = False) Then
                If panelsearch.Visible = True Then
                    panelsearch.Visible = False
                    txtNofreeQty.Focus()
                Else
                    cmdClose_Click(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub frmOffers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim myLang As New mylanguage
        Try
            ' If the language setup fails, the message is shown but the rest of the load still
            ' runs.
            myLang.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.MdiParent = frmMDIParent
        Me.Icon = frmMDIParent.Icon

        Dim M As New WindowStyles
        M.GridDefaults(DGVCategoryWiseLaw)
        M.GridDefaults(DGVItemWiseLaw)
        M.GridDefaults(DGVGiftVoucher)

        ' dgvSubMenu is bound to bsdata.bsData before the refresh handler runs on the next step.
        dgvSubMenu.DataSource = bsdata.bsData

        BTNrEFRESHsUBWINDOW_Click(sender, e)

        ' The balloon tooltip appears after 1 second and stays for 5 seconds on the three quantity
        ' boxes.
        Dim myToolTip_defs As New System.Windows.Forms.ToolTip()
        myToolTip_defs.AutoPopDelay = 5000
        myToolTip_defs.InitialDelay = 1000
        myToolTip_defs.ReshowDelay = 5
        myToolTip_defs.ShowAlways = True
        myToolTip_defs.IsBalloon = True
        myToolTip_defs.BackColor = Color.MediumTurquoise

        myToolTip_defs.SetToolTip(txtnoqtyoffer, "Number of Quantity to buy to get Offer")
        myToolTip_defs.SetToolTip(txtMaxRationing, "Max Number of Quantity to buy to get Offer (Rationing)")
        myToolTip_defs.SetToolTip(txtNofreeQty, "Number of Free Quantity as per Offer")
    End Sub
    Private Sub btnsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsettings.Click
        LoadForm("VCHTYPE", True, mytrans.MVchTypeID, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Try
            UPDOWNINVOICES(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        Try
            UPDOWNINVOICES(False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' BLNUP True moves to the next higher offer ID and False to the next lower one. For example,
    ''' with IDs 5, 9, 12 and 20 and current ID 12, moving up gives 20 and moving down gives 9.
    ''' </summary>
    Private Sub UPDOWNINVOICES(ByVal BLNUP As Boolean)

        Try
            Dim SQL As New sqlControl
            Dim LngOfferId As Long

            ' Val returns 0 for an empty or non-numeric Tag, and then the value from GetMaxID is
            ' used as the starting point.
            LngOfferId = CLng(Val(txtOfferName.Tag))

            If LngOfferId = 0 Then
                LngOfferId = GetMaxID("tblOffer", "ID", "")
            End If

            If BLNUP = True Then

                SQL.Open("Select top 1 ID from tblOffer where ID >" & LngOfferId & " order by ID asc ")

            Else
                SQL.Open("Select top 1 ID from tblOffer where ID< " & LngOfferId & " order by ID desc")

                ' Moving down with no lower ID wraps to the highest ID in tblOffer.
                If SQL.eof Then
                    SQL.Open("Select top 1 ID from tblOffer order by ID Desc ")
                End If
            End If
            ' Moving up has no wrap. When no higher ID exists, the notification is shown and
            ' LoadWindow is called with False and 0 instead of a record ID.
            If Not SQL.eof Then
                LoadWindow(mytrans.MVchType, True, SQL("ID"), "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            Else
                NotifyIcon(mytrans.MVchType, "No higher bills found. Loading new bill", 5000)
                LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub dvgData_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgData.CellClick
        Try
            Dim DelValue As String = ""
            ' Column 9 holds the text "Delete".
            DelValue = dvgData.CurrentCell.Value

            ' A row is removed only when the click is in column 9 on a "Delete" cell and
            ' Rows.Count minus one is above zero, so the grid is never reduced below one row.
            If e.ColumnIndex = 9 And DelValue = "Delete" And dvgData.Rows.Count - 1 > 0 Then
                dvgData.Rows.RemoveAt(e.RowIndex)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub dvgData_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dvgData.CellContentClick
        Try
            ' A negative RowIndex is the header row, which has no data to load.
            If e.RowIndex < 0 Then Exit Sub

            ' Any column except 9 loads the row for editing. The button caption becomes "Update"
            ' and CurRowPos keeps the row index.
            If e.ColumnIndex <> 9 Then 'Except Delete
                btnaddtoGrid.Text = "Update"
                CurRowPos = e.RowIndex
                txtSellingitem.Text = dvgData(0, e.RowIndex).Value
                txtofferitem.Text = dvgData(1, e.RowIndex).Value
                ' Val turns blank or non-numeric quantity cells into 0.
                txtnoqtyoffer.Text = Val(dvgData(2, e.RowIndex).Value)
                txtMaxRationing.Text = Val(dvgData(3, e.RowIndex).Value)
                ' Setting the combo text can raise SelectedIndexChanged, which zeroes some value
                ' boxes and changes item fields. The assignments after this line run later, so the
                ' row's own free quantity, discount, rate and the item tag in column 11 overwrite
                ' those changes.
                cboTypeofoffer.Text = dvgData(4, e.RowIndex).Value
                txtNofreeQty.Text = dvgData(5, e.RowIndex).Value
                txtratediscount.Text = dvgData(6, e.RowIndex).Value
                txtrate.Text = dvgData(7, e.RowIndex).Value
                txtWhenBillAmtGreaterThan.Text = dvgData(8, e.RowIndex).Value
                ' Columns 10 and 11 hold the item stock IDs of the selling item and the offered
                ' item, and columns 12 and 13 hold the label tags.
                txtSellingitem.Tag = dvgData(10, e.RowIndex).Value
                txtofferitem.Tag = dvgData(11, e.RowIndex).Value
                lblDcsitemOffered.Tag = dvgData(12, e.RowIndex).Value
                lblitemoffer.Tag = dvgData(13, e.RowIndex).Value

                ' The caption is built as name, batch and unit looked up by stock ID. For example,
                ' name "Soap", Batchunique "B1" and Unit1 "PCS" give "Soap B1 [PCS]".
                lblDcsitemOffered.Text = dvgData(0, e.RowIndex).Value & " " & GetTableValue("tblitemstock", "Batchunique", "Where itemstockid =" & dvgData(10, e.RowIndex).Value) & " [" & GetTableValue("tblitemstock", "Unit1", "Where itemstockid =" & dvgData(10, e.RowIndex).Value) & "]"
                lblitemoffer.Text = dvgData(1, e.RowIndex).Value & " " & GetTableValue("tblitemstock", "Batchunique", "Where itemstockid =" & dvgData(11, e.RowIndex).Value) & " [" & GetTableValue("tblitemstock", "Unit1", "Where itemstockid =" & dvgData(11, e.RowIndex).Value) & "]"

                txtNofreeQty.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' The search lists each offer's ID, name, start date and end date, newest ID first.
        ShowSearch(Me, "SELECT  Id, OfferName, OfferStartDate, OfferEndDate FROM  tbloffer " & _
        "Order  by ID desc ", mytrans.MVchType, mytrans.MVchTypeID, "", "", Date.MinValue, Date.MinValue)
    End Sub
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        LoadForm("EDIT WINDOW", True, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub
    Private Sub LabelDCS6_Click(sender As Object, e As EventArgs) Handles LabelDCS6.Click
        ' These label clicks enable again a box that one of the LostFocus handlers below disabled.
        txtNofreeQty.Enabled = True
    End Sub

    Private Sub LabelDCS8_Click(sender As Object, e As EventArgs) Handles LabelDCS8.Click
        txtratediscount.Enabled = True
    End Sub

    Private Sub LabelDCS9_Click(sender As Object, e As EventArgs) Handles LabelDCS9.Click
        txtrate.Enabled = True
    End Sub

    Private Sub txtNofreeQty_LostFocus(sender As Object, e As EventArgs) Handles txtNofreeQty.LostFocus
        Try
            ' A box that holds any text, including the "0" written by the offer-type handler,
            ' counts as filled and disables the other two value boxes. The next two handlers
            ' mirror this rule.
            If txtNofreeQty.Text <> "" Then
                txtrate.Enabled = False
                txtratediscount.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtratediscount_LostFocus(sender As Object, e As EventArgs) Handles txtratediscount.LostFocus
        Try
            If txtratediscount.Text <> "" Then
                txtrate.Enabled = False
                txtNofreeQty.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtrate_LostFocus(sender As Object, e As EventArgs) Handles txtrate.LostFocus
        Try
            If txtrate.Text <> "" Then
                txtratediscount.Enabled = False
                txtNofreeQty.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cboTypeofoffer_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTypeofoffer.KeyDown

        Try
            If e.KeyCode = Keys.Enter Then
                ' Pressing Enter re-applies the offer-type layout even when the selected index did
                ' not change, so SelectedIndexChanged would not fire.
                cboTypeofoffer_SelectedIndexChanged(sender, e)

                If cboTypeofoffer.SelectedIndex = 3 Then

                End If
            End If


        Catch ex As Exception
        End Try

    End Sub

    Private Sub cboTypeofoffer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTypeofoffer.SelectedIndexChanged
        Try
            ' This exact caption hides layout columns 2 and 3 (absolute width 0) and shows columns
            ' 4 and 5 at 31.8 percent each, with chkCategory filled from tblCategories. Any other
            ' type reverses this.
            If cboTypeofoffer.Text = "Category Wise Point Sellement" Then

                tlpSearch.ColumnStyles(2).SizeType = SizeType.Absolute
                tlpSearch.ColumnStyles(2).Width = 0
                tlpSearch.ColumnStyles(3).SizeType = SizeType.Absolute
                tlpSearch.ColumnStyles(3).Width = 0

                tlpSearch.ColumnStyles(4).SizeType = SizeType.Percent
                tlpSearch.ColumnStyles(4).Width = 31.8
                tlpSearch.ColumnStyles(5).SizeType = SizeType.Percent
                tlpSearch.ColumnStyles(5).Width = 31.8
                loadcontrol(chkCategory, "Select Distinct CategoryID,Category From tblCategories", False, False, True, False)

            Else
                tlpSearch.ColumnStyles(2).SizeType = SizeType.Percent
                tlpSearch.ColumnStyles(2).Width = 31.8
                tlpSearch.ColumnStyles(3).SizeType = SizeType.Percent
                tlpSearch.ColumnStyles(3).Width = 31.8

                tlpSearch.ColumnStyles(4).SizeType = SizeType.Absolute
                tlpSearch.ColumnStyles(4).Width = 0
                tlpSearch.ColumnStyles(5).SizeType = SizeType.Absolute
                tlpSearch.ColumnStyles(5).Width = 0
            End If

            ' Visibility and enabled state are reset here, so each branch below starts from the
            ' same state.
            txtofferitem.Visible = False
            lblitemoffer.Visible = False
            LabelDCS15.Visible = False
            txtSellingitem.Enabled = True
            txtnoqtyoffer.Enabled = True
            txtMaxRationing.Enabled = True
            txtNofreeQty.Enabled = True
            txtratediscount.Enabled = True
            txtrate.Enabled = True

            ' Index 1 keeps only the rate discount. The rate and free quantity become 0 and are
            ' disabled, and the offered item is cleared.
            If cboTypeofoffer.SelectedIndex = 1 Then
                txtrate.Text = 0
                txtNofreeQty.Text = 0
                txtrate.Enabled = False
                txtNofreeQty.Enabled = False
                txtratediscount.Enabled = True
                txtofferitem.Tag = ""
                txtofferitem.Text = ""
                lblitemoffer.Text = ""
                lblitemoffer.Tag = ""
            ElseIf cboTypeofoffer.SelectedIndex = 2 Then
                txtratediscount.Text = 0
                txtNofreeQty.Text = 0
                txtratediscount.Enabled = False
                txtNofreeQty.Enabled = False
                txtrate.Enabled = True
                txtofferitem.Tag = ""
                txtofferitem.Text = ""
                lblitemoffer.Text = ""
                lblitemoffer.Tag = ""

            ElseIf cboTypeofoffer.SelectedIndex = 3 Then
                txtrate.Text = 0
                txtratediscount.Text = 0
                txtrate.Enabled = False
                txtratediscount.Enabled = False
                txtNofreeQty.Enabled = True
                txtofferitem.Visible = True
                lblitemoffer.Visible = True
                LabelDCS15.Visible = True

            ElseIf cboTypeofoffer.SelectedIndex = 4 Then
                txtSellingitem.Enabled = False
                txtnoqtyoffer.Enabled = False
                txtMaxRationing.Enabled = False

                txtNofreeQty.Enabled = False
                txtratediscount.Enabled = False
                txtrate.Enabled = False
            Else
                txtofferitem.Visible = False
                lblitemoffer.Visible = False
                LabelDCS15.Visible = False
                txtrate.Text = 0
                txtratediscount.Text = 0
                txtrate.Enabled = False
                txtratediscount.Enabled = False
                txtNofreeQty.Enabled = True
                ' For index 0 the offered item is copied from the selling item, so the free goods
                ' are the same item that is bought.
                If cboTypeofoffer.SelectedIndex = 0 Then
                    txtofferitem.Tag = txtSellingitem.Tag
                    txtofferitem.Text = txtSellingitem.Text
                    lblitemoffer.Text = lblDcsitemOffered.Text
                    lblitemoffer.Tag = lblDcsitemOffered.Tag
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
