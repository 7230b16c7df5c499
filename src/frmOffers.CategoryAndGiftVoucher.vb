Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.Collections.Generic
Imports DCSCustomControls

Partial Public Class frmOffers
    Inherits System.Windows.Forms.Form

    Private Sub RbtnItemCate_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnItemCate.CheckedChanged
        Try
            If RbtnItemCate.Checked = True Then
                tabItemSales.TabPages.Remove(mTabP2)
                tabItemSales.TabPages.Remove(mTabP1)
                tabItemSales.TabPages.Add(mTabP2)

                tblItemCategory.TabPages.Remove(mTabItem)
                tblItemCategory.TabPages.Remove(mTabCategory)
                tblItemCategory.TabPages.Add(mTabItem)

            Else
                tabItemSales.TabPages.Remove(mTabP2)
                tabItemSales.TabPages.Remove(mTabP1)
                tabItemSales.TabPages.Add(mTabP1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub BtnAddCate_Click(sender As Object, e As EventArgs) Handles BtnAddCate.Click
        Try
            If cboCategory.Text = "" Then
                Dim msg As New notifier
                msg.shownotification("Add Offer", "Please Enter category .... ")
                Exit Sub
            End If
            If Val(txtSaleQtyCate.Text) + Val(txtSalesValueCate.Text) = 0 Then
                Dim msg As New notifier
                msg.shownotification("Add Offer", "Please Enter Offer Quatity or Sale amount ... ")
                Exit Sub
            End If
            If Val(txtPointsCate.Text) = 0 Then
                Dim msg As New notifier
                msg.shownotification("Add Offer", "Please Enter Offer Point per Sales/Qty ... ")
                Exit Sub
            End If
            If BtnAddCate.Text = "Update" Then
                If CheckDuplicateCateCum(Val(cboCategory.ItemData(cboCategory.SelectedIndex)), CurRowPos) = True Then
                    MsgBox("Item already Exist in Offer Please Select another Category", MsgBoxStyle.Information)
                    cboCategory.Focus()
                    Exit Sub
                Else
                    BtnAddCate.Text = "Add"
                End If
            Else
                CurRowPos = DGVCategoryWiseLaw.Rows.Count - 2
                If CheckDuplicateCateCum(Val(cboCategory.ItemData(cboCategory.SelectedIndex)), 0) = True Then
                    MsgBox("Item already Exist in Offer Please Select another Category", MsgBoxStyle.Information)
                    cboCategory.Focus()
                    Exit Sub
                Else
                    DGVCategoryWiseLaw.Rows.Add()
                    CurRowPos = DGVCategoryWiseLaw.Rows.Count - 2
                End If
            End If
            DGVCategoryWiseLaw.Item("CateName", CurRowPos).Value = cboCategory.Text
            DGVCategoryWiseLaw.Item("CateName", CurRowPos).Tag = Val(cboCategory.ItemData(cboCategory.SelectedIndex))
            DGVCategoryWiseLaw.Item("CateSaleValue", CurRowPos).Value = Val(Me.txtSalesValueCate.Text)
            DGVCategoryWiseLaw.Item("CateQty", CurRowPos).Value = Val(Me.txtSaleQtyCate.Text)
            DGVCategoryWiseLaw.Item("CatePoint", CurRowPos).Value = Val(Me.txtPointsCate.Text)
            Dim bc As New DataGridViewButtonCell
            bc = DGVCategoryWiseLaw.Rows(CurRowPos).Cells("DeleteCate")
            bc.Value = "Delete"
            clearCateGridSide()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub DGVCategoryWiseLaw_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVCategoryWiseLaw.CellClick
        Try
            Dim ButtonTextvalue As String = ""
            ButtonTextvalue = CStr(DGVCategoryWiseLaw.CurrentCell.Value)
            If e.ColumnIndex = 4 And ButtonTextvalue = "Delete" And DGVCategoryWiseLaw.Rows.Count - 1 > 0 Then
                DGVCategoryWiseLaw.Rows.RemoveAt(e.RowIndex)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub DGVCategoryWiseLaw_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVCategoryWiseLaw.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex <> 4 Then
            'Item selected in grid

            BtnAddCate.Text = "Update"
            CurRowPos = e.RowIndex
            cboCategory.SelectItem(Val(Me.DGVCategoryWiseLaw.Item("CateName", e.RowIndex).Tag))
            Me.txtSalesValueCate.Text = Val(Me.DGVCategoryWiseLaw.Item("CateSaleValue", e.RowIndex).Value)
            Me.txtSaleQtyCate.Text = Val(Me.DGVCategoryWiseLaw.Item("CateQty", e.RowIndex).Value)
            Me.txtPointsCate.Text = Val(Me.DGVCategoryWiseLaw.Item("CatePoint", e.RowIndex).Value)
            cboCategory.Focus()
        End If
    End Sub

    Private Sub chkSetTimeBoundary_CheckedChanged(sender As Object, e As EventArgs) Handles chkSetTimeBoundary.CheckedChanged
        Try
            If chkSetTimeBoundary.Checked = True Then
                LabelDCS23.Visible = True
                LabelDCS24.Visible = True
                dtpBoundaryFromTime.Visible = True
                dtpBoundaryToTime.Visible = True
            Else
                LabelDCS23.Visible = False
                LabelDCS24.Visible = False
                dtpBoundaryFromTime.Visible = False
                dtpBoundaryToTime.Visible = False
                dtpBoundaryFromTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & ",00:00:00"
                dtpBoundaryToTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & ",23:59:59"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtsales_LostFocus(sender As Object, e As EventArgs) Handles txtsales.LostFocus
        If Val(txtsales.Text) = 0 Then 'Sale Qty Less Than
            txtsaleQty.Enabled = True
        Else
            txtsaleQty.Enabled = False
        End If
    End Sub

    Private Sub txtsales_TextChanged(sender As Object, e As EventArgs) Handles txtsales.TextChanged
        If Val(txtsales.Text) = 0 Then 'Sale Qty Less Than
            txtsaleQty.Enabled = True
        Else
            txtsaleQty.Enabled = False
        End If
    End Sub

    Private Sub txtsaleQty_LostFocus(sender As Object, e As EventArgs) Handles txtsaleQty.LostFocus

        If Val(txtsaleQty.Text) = 0 Then 'Sale Value Less Than
            txtsales.Enabled = True
        Else
            txtsales.Enabled = False
        End If

    End Sub

    Private Sub txtsaleQty_TextChanged(sender As Object, e As EventArgs) Handles txtsaleQty.TextChanged
        If Val(txtsaleQty.Text) = 0 Then 'Sale Value Less Than
            txtsales.Enabled = True
        Else
            txtsales.Enabled = False
        End If
    End Sub

    Private Sub txtSalesValueCate_LostFocus(sender As Object, e As EventArgs) Handles txtSalesValueCate.LostFocus
        If Val(txtSalesValueCate.Text) = 0 Then 'Sale Qty Less Than
            txtSaleQtyCate.Enabled = True
        Else
            txtSaleQtyCate.Enabled = False
        End If
    End Sub

    Private Sub txtSalesValueCate_TextChanged(sender As Object, e As EventArgs) Handles txtSalesValueCate.TextChanged
        If Val(txtSalesValueCate.Text) = 0 Then 'Sale Qty Less Than
            txtSaleQtyCate.Enabled = True
        Else
            txtSaleQtyCate.Enabled = False
        End If
    End Sub

    Private Sub txtSaleQtyCate_LostFocus(sender As Object, e As EventArgs) Handles txtSaleQtyCate.LostFocus
        If Val(txtSaleQtyCate.Text) = 0 Then 'Sale value Less Than
            txtSalesValueCate.Enabled = True
        Else
            txtSalesValueCate.Enabled = False
        End If
    End Sub

    Private Sub txtSaleQtyCate_TextChanged(sender As Object, e As EventArgs) Handles txtSaleQtyCate.TextChanged
        If Val(txtSaleQtyCate.Text) = 0 Then
            'Sale value Less Than
            txtSalesValueCate.Enabled = True
        Else
            txtSalesValueCate.Enabled = False
        End If
    End Sub

    Private Sub txtWhenBillAmtGreaterThan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtWhenBillAmtGreaterThan.KeyDown
        If e.KeyCode = Keys.Enter Then
            LabelDCS5.Focus()
        End If
    End Sub

    Private Sub chkGiftCategoryWise_CheckedChanged(sender As Object, e As EventArgs) Handles chkGiftCategoryWise.CheckedChanged
        chkGiftCategoryWise.Checked = False
        If chkGiftCategoryWise.Checked = True Then
            LabelDCS53.Visible = True
            LabelDCS54.Visible = True
            LabelDCS55.Visible = True
            cboGiftCate.Visible = True
            txtGiftEligibilityBuyAmt.Visible = True
            txtGiftVoucherDiscountAmt.Visible = True
            btnGift.Visible = True
            DGVGiftVoucher.Visible = True
            txtEligibilityBillAmount.Text = 0
            txtEligibilityBillAmount.Enabled = False
        Else
            LabelDCS53.Visible = False
            LabelDCS54.Visible = False
            LabelDCS55.Visible = False
            LabelDCS56.Visible = False
            cboGiftCate.Visible = False
            LabelDCS59.Visible = False
            txtGiftEligibilityBuyAmt.Visible = False
            txtGiftVoucherDiscountAmt.Visible = False
            txtGiftVoucherDiscountPer.Visible = False
            btnGift.Visible = False
            DGVGiftVoucher.Visible = False
            txtEligibilityBillAmount.Enabled = True
            cboOfferGroup.Visible = False
        End If
    End Sub


    Private Sub btnGift_Click(sender As Object, e As EventArgs) Handles btnGift.Click
        Try
            If cboGiftCate.Text = "" Then
                Dim msg As New notifier
                msg.shownotification("Add Offer", "Please Enter category .... ")
                Exit Sub
            End If

            If Val(txtGiftVoucherDiscountAmt.Text) + Val(Me.txtGiftVoucherDiscountPer.Text) = 0 Then
                Dim msg As New notifier
                msg.shownotification("Add Offer", "Please Enter Offer Discount Per or Discount amount ... ")
                Exit Sub
            End If

            If Val(txtGiftEligibilityBuyAmt.Text) = 0 Then
                Dim msg As New notifier
                msg.shownotification("Add Offer", "Please Enter Offer Eligibility Buy Amount ... ")
                Exit Sub
            End If

            If btnGift.Text = "Update" Then
                If CheckDuplicateGiftCum(Val(cboGiftCate.ItemData(cboGiftCate.SelectedIndex)), CurRowPos) = True Then
                    MsgBox("Item already Exist in Offer Please Select another Category", MsgBoxStyle.Information)
                    cboGiftCate.Focus()
                    Exit Sub
                End If
                If CheckGroupOfferSalesvalue(UCase(cboOfferGroup.Text), CurRowPos) = False Then
                    MsgBox("Offer Group already Exist in Offer Please Enter Same Amounts", MsgBoxStyle.Information)
                    txtGiftEligibilityBuyAmt.Focus()
                    Exit Sub
                Else
                    btnGift.Text = "Add"
                End If
            Else
                CurRowPos = DGVGiftVoucher.Rows.Count - 2
                If CheckDuplicateGiftCum(Val(cboGiftCate.ItemData(cboGiftCate.SelectedIndex)), 0) = True Then
                    MsgBox("Item already Exist in Offer Please Select another Category", MsgBoxStyle.Information)
                    cboGiftCate.Focus()
                    Exit Sub
                End If
                If CheckGroupOfferSalesvalue(UCase(cboOfferGroup.Text), 0) = False Then
                    MsgBox("Offer Group already Exist in Offer Please Enter Same Amounts", MsgBoxStyle.Information)
                    txtGiftEligibilityBuyAmt.Focus()
                    Exit Sub
                Else
                    DGVGiftVoucher.Rows.Add()
                    CurRowPos = DGVGiftVoucher.Rows.Count - 2
                End If
            End If
            DGVGiftVoucher.Item("CategoryName", CurRowPos).Value = cboGiftCate.Text
            DGVGiftVoucher.Item("CategoryName", CurRowPos).Tag = Val(cboGiftCate.ItemData(cboGiftCate.SelectedIndex))
            DGVGiftVoucher.Item("EligibilityBuyAmount", CurRowPos).Value = Val(Me.txtGiftEligibilityBuyAmt.Text)
            DGVGiftVoucher.Item("GiftVoucherDiscountAmount", CurRowPos).Value = Val(Me.txtGiftVoucherDiscountAmt.Text)
            DGVGiftVoucher.Item("GiftVoucherDiscountPer", CurRowPos).Value = Val(Me.txtGiftVoucherDiscountPer.Text)
            DGVGiftVoucher.Item("OfferGroup", CurRowPos).Value = UCase(Me.cboOfferGroup.Text)

            Dim bc As New DataGridViewButtonCell
            bc = DGVGiftVoucher.Rows(CurRowPos).Cells("DeleteGift")
            bc.Value = "Delete"

            clearGiftGridSide()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DGVGiftVoucher_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVGiftVoucher.CellClick
        Try
            Dim ButtonTextvalue As String = ""
            ButtonTextvalue = CStr(DGVGiftVoucher.CurrentCell.Value)
            If e.ColumnIndex = 5 And ButtonTextvalue = "Delete" And DGVGiftVoucher.Rows.Count - 1 > 0 Then
                DGVGiftVoucher.Rows.RemoveAt(e.RowIndex)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub DGVGiftVoucher_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVGiftVoucher.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex <> 5 Then
            'Item selected in grid
            btnGift.Text = "Update"
            CurRowPos = e.RowIndex
            cboGiftCate.Text = Me.DGVGiftVoucher.Item("CategoryName", e.RowIndex).Value
            cboGiftCate.Tag = Me.DGVGiftVoucher.Item("CategoryName", e.RowIndex).Tag
            txtGiftEligibilityBuyAmt.Text = Val(Me.DGVGiftVoucher.Item("EligibilityBuyAmount", e.RowIndex).Value)
            txtGiftVoucherDiscountAmt.Text = Val(Me.DGVGiftVoucher.Item("GiftVoucherDiscountAmount", e.RowIndex).Value)
            txtGiftVoucherDiscountPer.Text = Val(Me.DGVGiftVoucher.Item("GiftVoucherDiscountPer", e.RowIndex).Value)
            cboOfferGroup.Text = UCase(Me.DGVGiftVoucher.Item("OfferGroup", e.RowIndex).Value)
            cboGiftCate.Focus()
        End If
    End Sub

    Private Sub lstCostCentre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCostCentre.SelectedIndexChanged

    End Sub

    Private Sub txtGiftVoucherDiscountAmt_TextChanged(sender As Object, e As EventArgs) Handles txtGiftVoucherDiscountAmt.TextChanged
        If Val(txtGiftVoucherDiscountAmt.Text) = 0 Then
            txtGiftVoucherDiscountPer.Enabled = True
        Else
            txtGiftVoucherDiscountPer.Enabled = False
        End If
    End Sub

    Private Sub txtGiftVoucherDiscountPer_TextChanged(sender As Object, e As EventArgs) Handles txtGiftVoucherDiscountPer.TextChanged
        If Val(txtGiftVoucherDiscountPer.Text) = 0 Then
            txtGiftVoucherDiscountAmt.Enabled = True
        Else
            txtGiftVoucherDiscountAmt.Enabled = False
        End If
    End Sub

    Private Sub RbtnCategory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnCategory.CheckedChanged
        If Me.RbtnCategory.Checked = True Then
            tabItemSales.TabPages.Remove(mTabP2)
            tabItemSales.TabPages.Remove(mTabP1)
            tabItemSales.TabPages.Add(mTabP2)

            tblItemCategory.TabPages.Remove(mTabItem)
            tblItemCategory.TabPages.Remove(mTabCategory)
            tblItemCategory.TabPages.Add(mTabCategory)

        Else
            tabItemSales.TabPages.Remove(mTabP2)
            tabItemSales.TabPages.Remove(mTabP1)
            tabItemSales.TabPages.Add(mTabP1)
        End If
    End Sub

    Private Sub LabelDCS46_Click(sender As Object, e As EventArgs) Handles LabelDCS46.Click

    End Sub
    Private Sub txtOfferStartDaysFromInvdate_TextChanged(sender As Object, e As EventArgs) Handles txtOfferStartDaysFromInvdate.TextChanged

        Try
            If Val(txtOfferStartDaysFromInvdate.Text) + Val(txtOfferEndDaysFromInvdate.Text) > 0 Then
                dtpValidityEndDate.Enabled = False
                dtpValidityStartDate.Enabled = False
            Else
                dtpValidityEndDate.Enabled = True
                dtpValidityStartDate.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtOfferEndDaysFromInvdate_TextChanged(sender As Object, e As EventArgs) Handles txtOfferEndDaysFromInvdate.TextChanged
        txtOfferStartDaysFromInvdate_TextChanged(sender, e)
    End Sub

    Private Sub TabOffer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabOffer.SelectedIndexChanged

    End Sub

    Private Sub TableLayoutPanelDCS1_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanelDCS1.Paint

    End Sub

    Private Sub txtGiftVchAmt_TextChanged(sender As Object, e As EventArgs) Handles txtGiftVchAmt.TextChanged
        If Val(txtGiftVchAmt.Text) = 0 Then
            txtGiftVchPer.Enabled = True
        Else
            txtGiftVchPer.Enabled = False
        End If
    End Sub

    Private Sub txtGiftVchPer_TextChanged(sender As Object, e As EventArgs) Handles txtGiftVchPer.TextChanged
        If Val(txtGiftVchPer.Text) = 0 Then
            txtGiftVchAmt.Enabled = True
        Else
            txtGiftVchAmt.Enabled = False
        End If
    End Sub

    Private Sub txtnoqtyoffer_MouseHover(sender As Object, e As EventArgs) Handles txtnoqtyoffer.MouseHover

    End Sub

    Private Sub txtMaxRedeemablePoints_TextChanged(sender As Object, e As EventArgs) Handles txtMaxRedeemablePoints.TextChanged

    End Sub

    Private Sub txtDiscount_TextChanged(sender As Object, e As EventArgs) Handles txtDiscount.TextChanged

    End Sub
End Class
