' Supports the offer-setup form with duplicate and conflict checks over its grids, loads stored
' offers back into the form for editing, and resets the weekday-boundary checkboxes. LoadWindow
' fills the lookup lists and clears the form. When editing, it then reads the offer through three
' queries keyed on the offer ID and fills the header controls and four grids: offer items,
' item-wise rules, category-wise rules and gift vouchers. The check functions scan those same
' grids, so they see the loaded rows plus any edits made later. Each routine catches its own
' exceptions and shows them in a message box instead of raising them.
Imports ZensaNo.DCSAppSetting
Imports ZensaNo.frmSalesInvoice
Imports System.Data.SqlClient

Partial Public Class frmOffers
    Inherits System.Windows.Forms.Form

#Region "Checking Dublicate"
    ''' <summary>
    ''' Returns True when any dvgData row other than RowNo holds ItemId in column index 8, and stops
    ''' at the first hit. The RowNo skip lets an edited row be checked without matching itself. Both
    ''' branches apply the same test, so passing 0 also skips row 0. On an exception the message is
    ''' shown and the result keeps whatever was set before, normally False.
    ''' </summary>
    Public Function CheckDuplicateItem(ByVal ItemId As Integer, ByVal RowNo As Integer) As Boolean
        CheckDuplicateItem = False
        Dim i As Integer
        Try
            With dvgData
                For i = 0 To dvgData.Rows.Count - 1
                    If RowNo <> 0 Then
                        If i <> RowNo Then
                            ' The comparison is late-bound: the cell value is converted to a
                            ' number against ItemId, so a text "12" matches ItemId 12.
                            If dvgData.Item(8, i).Value = ItemId Then
                                CheckDuplicateItem = True
                                Exit For
                            End If
                        End If
                    Else
                        If i <> RowNo Then
                            If dvgData.Item(8, i).Value = ItemId Then
                                CheckDuplicateItem = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same scan as CheckDuplicateItem, but over DGVItemWiseLaw, and it compares the Tag of column
    ''' 0 instead of a cell value. LoadWindow stores the ItemCategoryID as a string Tag on the
    ''' ItemName cell of each loaded item-wise row.
    ''' </summary>
    Public Function CheckDuplicateItemCum(ByVal ItemId As Integer, ByVal RowNo As Integer) As Boolean
        CheckDuplicateItemCum = False
        Dim i As Integer
        Try
            With DGVItemWiseLaw
                For i = 0 To DGVItemWiseLaw.Rows.Count - 1
                    If RowNo <> 0 Then
                        If i <> RowNo Then
                            ' Here the Tag is compared directly and depends on late-bound
                            ' conversion. The RowNo = 0 branch wraps the Tag in Val, so an empty
                            ' or Nothing Tag counts as 0 there.
                            If DGVItemWiseLaw.Item(0, i).Tag = ItemId Then
                                CheckDuplicateItemCum = True
                                Exit For
                            End If
                        End If
                    Else
                        If i <> RowNo Then
                            If Val(DGVItemWiseLaw.Item(0, i).Tag) = ItemId Then
                                CheckDuplicateItemCum = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Looks for CateId in the column-0 Tags of DGVGiftVoucher, not the category-wise grid,
    ''' skipping row RowNo the same way as the other duplicate checks. LoadWindow sets the
    ''' CategoryName Tag of gift rows to the numeric GiftCategoryID.
    ''' </summary>
    Public Function CheckDuplicateCateCum(ByVal CateId As Integer, ByVal RowNo As Integer) As Boolean
        CheckDuplicateCateCum = False
        Dim i As Integer
        Try
            With DGVGiftVoucher
                For i = 0 To DGVGiftVoucher.Rows.Count - 1
                    If RowNo <> 0 Then
                        If i <> RowNo Then
                            If DGVGiftVoucher.Item(0, i).Tag = CateId Then
                                CheckDuplicateCateCum = True
                                Exit For
                            End If
                        End If
                    Else
                        If i <> RowNo Then
                            If Val(DGVGiftVoucher.Item(0, i).Tag) = CateId Then
                                CheckDuplicateCateCum = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Decides whether an offer group may take the amounts now typed in the gift text boxes. A
    ''' blank or DEFAULT group is always accepted. Otherwise it finds the first other row with the
    ''' same group, ignoring case, and returns True only if that row's buy amount, discount amount
    ''' and discount percent all equal the text boxes. If no row has the group, it returns False.
    ''' </summary>
    Public Function CheckGroupOfferSalesvalue(ByVal OfferGroup As String, ByVal RowNo As Integer) As Boolean
        CheckGroupOfferSalesvalue = False
        ' UCase on an empty string stays empty, so the first test catches a blank group and the
        ' second catches "default" in any case.
        If UCase(OfferGroup) = "" Or UCase(OfferGroup) = "DEFAULT" Then
            CheckGroupOfferSalesvalue = True
            Return CheckGroupOfferSalesvalue
        End If
        Dim i As Integer
        Try
            With DGVGiftVoucher
                For i = 0 To DGVGiftVoucher.Rows.Count - 1
                    If RowNo <> 0 Then
                        If i <> RowNo Then
                            ' Groups are compared upper-cased on both sides. LoadWindow also
                            ' stores them upper-cased, so "Summer" and "SUMMER" count as one
                            ' group.
                            If UCase(DGVGiftVoucher.Item("OfferGroup", i).Value) = UCase(OfferGroup) Then
                                ' Example: a row in group A holds 500, 50 and 0, and the boxes
                                ' read 500, 50 and 0, so the result is True. If the boxes read
                                ' 500, 40 and 0, the result stays False. Either way the loop ends
                                ' at this row, so a later row in group A is never checked.
                                If Val(DGVGiftVoucher.Item("EligibilityBuyAmount", i).Value) = Val(txtGiftEligibilityBuyAmt.Text) And
                                   Val(DGVGiftVoucher.Item("GiftVoucherDiscountAmount", i).Value) = Val(txtGiftVoucherDiscountAmt.Text) And
                                   Val(DGVGiftVoucher.Item("GiftVoucherDiscountPer", i).Value) = Val(txtGiftVoucherDiscountPer.Text) Then
                                    CheckGroupOfferSalesvalue = True
                                End If
                                ' The exit sits outside the amount test, so only the first row
                                ' carrying the group decides the outcome.
                                Exit For
                            End If
                        End If
                    Else
                        ' Unlike the duplicate checks, this branch has no row skip, so with RowNo
                        ' = 0 every row, including row 0, is compared.
                        If UCase(DGVGiftVoucher.Item("OfferGroup", i).Value) = UCase(OfferGroup) Then
                            If Val(DGVGiftVoucher.Item("EligibilityBuyAmount", i).Value) = Val(txtGiftEligibilityBuyAmt.Text) And
                               Val(DGVGiftVoucher.Item("GiftVoucherDiscountAmount", i).Value) = Val(txtGiftVoucherDiscountAmt.Text) And
                               Val(DGVGiftVoucher.Item("GiftVoucherDiscountPer", i).Value) = Val(txtGiftVoucherDiscountPer.Text) Then
                                CheckGroupOfferSalesvalue = True
                            End If
                            Exit For
                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Repeats the CheckDuplicateCateCum scan over the column-0 Tags of DGVGiftVoucher, returning
    ''' True on the first row other than RowNo whose Tag equals CateId.
    ''' </summary>
    Public Function CheckDuplicateGiftCum(ByVal CateId As Integer, ByVal RowNo As Integer) As Boolean
        CheckDuplicateGiftCum = False
        Dim i As Integer
        Try
            With DGVGiftVoucher
                For i = 0 To DGVGiftVoucher.Rows.Count - 1
                    If RowNo <> 0 Then
                        If i <> RowNo Then
                            If DGVGiftVoucher.Item(0, i).Tag = CateId Then
                                CheckDuplicateGiftCum = True
                                Exit For
                            End If
                        End If
                    Else
                        If i <> RowNo Then
                            If Val(DGVGiftVoucher.Item(0, i).Tag) = CateId Then
                                CheckDuplicateGiftCum = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Prepares the form for a voucher type and, when blnedit is True, loads the offer whose ID is
    ''' refID. The lookup lists and the reset run in both modes, so a new offer starts with the
    ''' sales-value mode and an empty gift category setting. Parameters other than VchType, blnedit,
    ''' refID and VchtypeID are not read here.
    ''' </summary>
    Public Function LoadWindow(ByVal VchType As String, ByVal blnedit As Boolean, Optional ByVal refID As Long = -1, Optional ByVal AdnlRefNO As String = "", Optional ByVal blnSupressUserPermission As Boolean = False, Optional ByVal VchtypeID As Long = 1, Optional ByVal ParentVchTypeID As Long = 1, Optional ByVal ItemID As Integer = -1, Optional ByVal blnNoStartTrans As Boolean = False) As Boolean
        loadcontrol(lstCostCentre, "Select CCID,CCName from tblCostCentre order by CCid ", False, False, True, False)
        loadcontrol(cboCategory, "Select CategoryId,Category from tblcategories order by Category ", False, False, True, False)
        loadcontrol(cboGiftCate, "Select CategoryId,Category from tblcategories order by Category ", False, False, True, False)
        ' The offer-group list comes from the distinct groups already saved in gift rows, each
        ' with a constant 0 key.
        loadcontrol(cboOfferGroup, "Select distinct 0 as CategoryId,OfferGroup from tblOfferGift order by OfferGroup ", False, False, True, False)
        MblnEditMode = blnedit
        Dim blnResult As Boolean
        Dim i As Integer = 0
        Dim j As Integer = 0
        ClearControl()
        dvgData.Rows.Clear()
        mytrans.MVchTypeID = CInt(VchtypeID)
        mytrans.BlnEditMode = blnedit
        RbtnSalesValue.Checked = True
        ' The handler is called directly because assigning Checked the value it already holds
        ' raises no CheckedChanged event in Windows Forms. The call makes sure the sales-value
        ' layout is applied.
        RbtnSalesValue_CheckedChanged(New Object, New EventArgs)
        chkGiftCategoryWise.Checked = False
        Try
            If MblnEditMode Then
                ' This left join repeats the offer header on every item and cumulative row. The
                ' header fields are read from the first row, and the loop below walks all rows for
                ' the item grid.
                rs1.Open("select *  from tbloffer O left join tblOfferItems  I on O.iD = I.ID left Join tblOfferCumilativeItems C on c.Id = O.ID where  O.ID =" & refID)
                If rs1.RecordCount > 0 Then
                    txtsalesvalue.Text = rs1("SalesValue")
                    txtpoints.Text = rs1("POintsperSalesValue")
                    txttargetpoint.Text = rs1("TargetPoints")
                    cboreachingTarget.Text = rs1("WhatToDoOntarget")
                    txtDiscount.Text = rs1("DiscountAmount")
                    txtPointsValue.Text = rs1("PointsValue")
                    txtOfferName.Text = rs1("OfferName")
                    txtOfferName.Tag = Val(rs1("ID"))
                    txtvchNo.Text = rs1("vchno")
                    dtpFrom.Value = CDate(rs1("OfferStartDate"))
                    dtpto.Value = CDate(rs1("OfferEndDate"))
                    txtDiscountPer.Text = rs1("Discountpercentage")
                    If Val(rs1("BlnDefaultOffer").ToString()) = 0 Then
                        ChkDefaultOffer.Checked = False
                    Else
                        ChkDefaultOffer.Checked = True
                    End If
                    If Val(rs1("ActiveStatus").ToString()) = 0 Then
                        tgsActive.Checked = False
                    Else
                        tgsActive.Checked = True
                    End If
                    ' blnSaleCateWise selects the mode: 2 is item-category, 0 is sales value, 1 is
                    ' category. Each branch sets the radios and then calls the matching handler
                    ' directly, for the same no-event reason as above. Any other value leaves the
                    ' sales-value mode chosen earlier.
                    If Val(rs1("blnSaleCateWise").ToString()) = 2 Then
                        RbtnItemCate.Checked = True
                        RbtnSalesValue.Checked = False
                        RbtnCategory.Checked = False
                        RbtnItemCate_CheckedChanged(New Object, New EventArgs)
                    ElseIf Val(rs1("blnSaleCateWise").ToString()) = 0 Then
                        RbtnItemCate.Checked = False
                        RbtnSalesValue.Checked = True
                        RbtnCategory.Checked = False
                        RbtnSalesValue_CheckedChanged(New Object, New EventArgs)
                    ElseIf Val(rs1("blnSaleCateWise").ToString()) = 1 Then
                        RbtnItemCate.Checked = False
                        RbtnSalesValue.Checked = False
                        RbtnCategory.Checked = True
                        RbtnCategory_CheckedChanged(New Object, New EventArgs)
                    End If
                    lstCostCentre.SelectItem(rs1.fields("CCID"), False)
                    If Val(rs1("SetTimeBoundary").ToString()) = 0 Then
                        chkSetTimeBoundary.Checked = False
                    Else
                        chkSetTimeBoundary.Checked = True
                    End If
                    ' An empty stored time falls back to the application date plus the current
                    ' hour and minute, joined as text for CDate. At 9:05 the time part becomes
                    ' "9:5", because the numbers are not zero-padded.
                    If rs1("BoundaryFromTime") = "" Then
                        dtpBoundaryFromTime.Value = CDate(Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString() & ":" & Now.TimeOfDay.Minutes.ToString())
                    Else
                        dtpBoundaryFromTime.Value = CDate(rs1("BoundaryFromTime"))
                    End If
                    dtpBoundaryToTime.Value = CDate(IIf(rs1("BoundaryToTime") = "", Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString() & ":" & Now.TimeOfDay.Minutes.ToString(), rs1("BoundaryToTime")))
                    ' The stored day boundary is first pushed into the form with False. Calling
                    ' again with True reads it back as display text, and an empty result shows as
                    ' None.
                    GetSetDayBoundary(False, rs1("DayBoundary"))
                    If chkSetTimeBoundary.Checked Then
                        btnTimeBoundary.Text = Format(dtpBoundaryFromTime.Value, "HH:mm:ss") & " - " & Format(dtpBoundaryToTime.Value, "HH:mm:ss")
                    Else
                        btnTimeBoundary.Text = "None"
                    End If
                    Dim strDayBoundary As String = ""
                    strDayBoundary = GetSetDayBoundary(True, "")
                    If strDayBoundary = "" Then
                        btnDayBoundary.Text = "None"
                    Else
                        btnDayBoundary.Text = strDayBoundary
                    End If
                    ' A redeemable category or a nonzero point cap switches the offer type to
                    ' index 4 and loads the category checklist before the saved category is
                    ' selected in it.
                    If rs1("RedeemableCategoryID") <> "" Or rs1("MaxRedeemablePoints") <> 0 Then
                        cboTypeofoffer.SelectedIndex = 4
                        loadcontrol(chkCategory, "Select Distinct CategoryID,Category From tblCategories", False, False, True, False)
                        chkCategory.SelectItem(rs1("RedeemableCategoryID"), False)
                        txtMaxRedeemablePoints.Text = rs1("MaxRedeemablePoints")
                    End If
                    i = 0
                    dvgData.Rows.Clear()
                    ' Only joined rows with a SellingStockID become grid rows. i counts the rows
                    ' added, so Rows(i) is always the row just appended, even when joined rows are
                    ' skipped.
                    Do While Not rs1.eof()
                        If rs1.fields("SellingStockID").ToString() <> "" Then
                            dvgData.Rows.Add()
                            dvgData.Rows(i).Cells("SellingItem").Value = GetTableValue("tblItemMaster", "ItemName", "Where itemid =" & Val(rs1.fields("SellingItemId").ToString()))
                            dvgData.Rows(i).Cells("OfferedItem").Value = GetTableValue("tblItemMaster", "ItemName", "Where itemid =" & Val(rs1.fields("OfferItemId").ToString()))
                            dvgData.Rows(i).Cells("NoofQtyBuy").Value = rs1.fields("BuyQty").ToString()
                            dvgData.Rows(i).Cells("Rationing").Value = rs1.fields("Maxrationing").ToString()
                            dvgData.Rows(i).Cells("TypeOfOffer").Value = rs1.fields("OfferType").ToString()
                            dvgData.Rows(i).Cells("NoofFree").Value = rs1.fields("FreeQty").ToString()
                            dvgData.Rows(i).Cells("RateDiscountPer").Value = rs1.fields("RateDisPer").ToString()
                            dvgData.Rows(i).Cells("RateAmount").Value = rs1.fields("FixedRate").ToString()
                            dvgData.Rows(i).Cells("BillAmt").Value = rs1.fields("WhenBillAmtGreaterThan").ToString()
                            dvgData.Rows(i).Cells("SellingItemId").Value = rs1.fields("SellingItemId").ToString()
                            dvgData.Rows(i).Cells("OfferItemId").Value = rs1.fields("OfferItemId").ToString()
                            dvgData.Rows(i).Cells("SellingItemStockId").Value = rs1.fields("SellingStockID").ToString()
                            dvgData.Rows(i).Cells("OfferStockID").Value = rs1.fields("OfferStockID").ToString()
                            dvgData.Rows(i).Cells("Delete").Value = "Delete"
                            i = i + 1
                        End If
                        rs1.MoveNext()
                    Loop
                End If
                ' A second query re-reads the cumulative rules and aliases the rule's SalesValue
                ' as OnSalesValue, because the offer table also has a SalesValue column.
                rs2.Open("select c.SalesValue as OnSalesValue , *  from tbloffer O Left Join tblOfferCumilativeItems C on c.Id = O.ID where  O.ID =" & refID)
                i = 0
                j = 0
                DGVItemWiseLaw.Rows.Clear()
                DGVCategoryWiseLaw.Rows.Clear()
                Do While Not rs2.eof()
                    ' Rows with TypeId "ItemWise" go to the item grid and rows with "CategoryWise"
                    ' go to the category grid. Separate counters i and j track each grid's last
                    ' added row. The ID goes into the name cell's Tag, where the duplicate checks
                    ' read it.
                    If rs2.fields("TypeId").ToString() <> "" And rs2.fields("TypeId").ToString() = "ItemWise" Then
                        DGVItemWiseLaw.Rows.Add()
                        DGVItemWiseLaw.Rows(i).Cells("ItemName").Value = GetTableValue("tblItemMaster", "ItemName", "Where itemid =" & Val(rs2.fields("ItemCategoryID").ToString()))
                        DGVItemWiseLaw.Rows(i).Cells("Prate").Value = rs2.fields("Prate").ToString()
                        DGVItemWiseLaw.Rows(i).Cells("MRP").Value = rs2.fields("MRP").ToString()
                        DGVItemWiseLaw.Rows(i).Cells("OnSalesValue").Value = rs2.fields("OnSalesValue").ToString()
                        DGVItemWiseLaw.Rows(i).Cells("OnQty").Value = rs2.fields("SaleQty").ToString()
                        DGVItemWiseLaw.Rows(i).Cells("Points").Value = rs2.fields("PointPerSaleValueQty").ToString()
                        DGVItemWiseLaw.Rows(i).Cells("ItemName").Tag = 0
                        DGVItemWiseLaw.Rows(i).Cells("ItemName").Tag = rs2.fields("ItemCategoryID").ToString()
                        Dim btnDeleteRow As New DataGridViewButtonCell
                        btnDeleteRow = CType(DGVItemWiseLaw.Rows(i).Cells("DeleteRow"), DataGridViewButtonCell)
                        btnDeleteRow.Value = "Delete"
                        i = i + 1
                    End If
                    If rs2.fields("TypeId").ToString() <> "" And rs2.fields("TypeId").ToString() = "CategoryWise" Then
                        DGVCategoryWiseLaw.Rows.Add()
                        DGVCategoryWiseLaw.Rows(j).Cells("CateName").Value = GetTableValue("tblCategories", "Category", "Where CategoryId =" & Val(rs2.fields("ItemCategoryID").ToString()))
                        DGVCategoryWiseLaw.Rows(j).Cells("CateSaleValue").Value = rs2.fields("OnSalesValue").ToString()
                        DGVCategoryWiseLaw.Rows(j).Cells("CateQty").Value = rs2.fields("SaleQty").ToString()
                        DGVCategoryWiseLaw.Rows(j).Cells("CatePoint").Value = rs2.fields("PointPerSaleValueQty").ToString()
                        DGVCategoryWiseLaw.Rows(j).Cells("CateName").Tag = 0
                        DGVCategoryWiseLaw.Rows(j).Cells("CateName").Tag = rs2.fields("ItemCategoryID").ToString()
                        Dim btnDeleteCate As New DataGridViewButtonCell
                        btnDeleteCate = CType(DGVCategoryWiseLaw.Rows(j).Cells("DeleteCate"), DataGridViewButtonCell)
                        btnDeleteCate.Value = "Delete"
                        j = j + 1
                    End If
                    rs2.MoveNext()
                Loop
                ' Each gift row rewrites the gift header controls, so the last row read decides
                ' what they show. Only rows flagged GiftCategoryWise = 1 are added to the gift
                ' grid.
                rs3.Open("select * from tblOfferGift  where  ID =" & refID)
                i = 0
                DGVGiftVoucher.Rows.Clear()
                Do While Not rs3.eof()
                    If Val(rs3("GiftCategoryWise").ToString()) = 0 Then
                        chkGiftCategoryWise.Checked = False
                    Else
                        chkGiftCategoryWise.Checked = True
                    End If
                    txtGiftVchPer.Text = rs3("GiftVoucherDiscPer")
                    txtGiftVoucherName.Tag = rs3("offergiftID")
                    txtVchNoPrefix.Text = rs3("VchNoPrefix")
                    dtpValidityStartDate.Value = CDate(rs3("ValidityStartDate"))
                    dtpValidityEndDate.Value = CDate(rs3("ValidityEndDate"))
                    txtGiftVoucherName.Text = rs3("GiftVoucherName")
                    TxtGiftWhenBillAmtGreater.Text = rs3("GiftWhenBillAmtGreater")
                    txtGiftVchAmt.Text = rs3("GiftVchAmt")
                    txtEligibilityBillAmount.Text = rs3("EligibilityBillAmount")
                    txtGiftDescription.Text = rs3("GiftDescription")
                    txtOfferStartDaysFromInvdate.Text = rs3("OfferStartDaysFromInvdate")
                    txtOfferEndDaysFromInvdate.Text = rs3("OfferEndDaysFromInvdate")
                    If Val(rs3.fields("GiftCategoryWise").ToString()) = 1 Then
                        DGVGiftVoucher.Rows.Add()
                        DGVGiftVoucher.Rows(i).Cells("CategoryName").Value = GetTableValue("tblCategories", "Category", "Where CategoryId =" & Val(rs3.fields("GiftCategoryID").ToString()))
                        DGVGiftVoucher.Rows(i).Cells("EligibilityBuyAmount").Value = rs3.fields("GiftEligibilityBuyAmt").ToString()
                        DGVGiftVoucher.Rows(i).Cells("GiftVoucherDiscountAmount").Value = rs3.fields("GiftVoucherDiscountAmt").ToString()
                        DGVGiftVoucher.Rows(i).Cells("GiftVoucherDiscountPer").Value = rs3.fields("GiftVoucherDiscountPer").ToString()
                        DGVGiftVoucher.Rows(i).Cells("CategoryName").Tag = 0
                        DGVGiftVoucher.Rows(i).Cells("CategoryName").Tag = Val(rs3.fields("GiftCategoryID").ToString())
                        ' The group is upper-cased here to match the case-insensitive comparison
                        ' in CheckGroupOfferSalesvalue.
                        DGVGiftVoucher.Rows(i).Cells("OfferGroup").Value = rs3.fields("OfferGroup").ToString().ToUpper()
                        Dim btnDeleteGift As New DataGridViewButtonCell
                        btnDeleteGift = CType(DGVGiftVoucher.Rows(i).Cells("DeleteGift"), DataGridViewButtonCell)
                        btnDeleteGift.Value = "Delete"
                        i = i + 1
                    End If
                    rs3.MoveNext()
                Loop
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return blnResult
    End Function

    ''' <summary>
    ''' Despite the clear in its name, this ticks every CheckBox directly inside Tlpdayboundary,
    ''' which selects all days. Checkboxes nested in child containers are not reached.
    ''' </summary>
    Private Sub clearDayBoundary()
        Try
            For Each c As Control In Tlpdayboundary.Controls
                If TypeOf c Is CheckBox Then
                    CType(c, CheckBox).Checked = True
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
