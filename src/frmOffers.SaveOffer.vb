' Validates the offer form and writes one offer with its child rows through the shared connection
' cn. btnSave_Click first checks that a cost centre, a name and the rows for the chosen criterion
' are present. It then takes the offer ID from GetMaxID for a new offer, or from txtOfferName.Tag
' in edit mode. It writes the tbloffer header, then rows from the single-bill grid dvgData, the
' item-wise and category-wise grids and the gift voucher section, testing cn.RecordCount after the
' statements. On success it commits, clears the grids and reloads the form through LoadWindow; any
' exception rolls back and shows its message.
Imports System.Data.SqlClient
Imports ZensaNo.mdlMain
Partial Public Class frmOffers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every Exit Sub in the checks below leaves before the transaction begins, so a rejected save
    ''' writes nothing and leaves the cursor unchanged.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            Dim PblnPoints As Integer

            ' When cost centres are enabled the user must tick at least one. Otherwise the first
            ' entry is ticked, so GetCheckedItemdata still yields a CCID value for the header.
            If DCSApp.BlnCostCentre Then
                If lstCostCentre.GetCheckedItemdata = "" Then
                    MsgBox("Please Select one Costcenter", MsgBoxStyle.Information)
                    lstCostCentre.Focus()
                    Exit Sub
                End If
            Else
                lstCostCentre.SetItemCheckState(0, CheckState.Checked)
            End If

            ' Trim is applied first, so a name made only of spaces counts as blank.
            If Trim(txtOfferName.Text) = "" Then
                MsgBox("Please Enter Offer Name", MsgBoxStyle.Information)
                txtOfferName.Focus()
                Exit Sub
            End If
            ' Which checks run depends on the criterion radio buttons. Under sales value, the grid
            ' and gift checks run only when the sales value or the points is zero. For example,
            ' sales value 1000 with points 10 skips every grid check below.
            If RbtnSalesValue.Checked Then
                If Val(txtsalesvalue.Text) = 0 Or Val(txtpoints.Text) = 0 Then
                    If RbtnCategory.Checked Then
                        ' A grid whose only row has an empty cell in column 1 is treated as having
                        ' no entries.
                        If DGVCategoryWiseLaw.Rows.Count = 1 And DGVCategoryWiseLaw.Item(1, 0).Value = Nothing Then
                            MsgBox("Please Enter Category Values ", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    ElseIf RbtnItemCate.Checked Then
                        If DGVItemWiseLaw.Rows.Count = 1 And DGVItemWiseLaw.Item(1, 0).Value = Nothing Then
                            MsgBox("Please Enter Itemwise Values ", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    Else
                        If dvgData.Rows.Count = 1 And dvgData.Item(1, 0).Value = Nothing And txtGiftVoucherName.Text = "" Then
                            MsgBox("Please Enter Single Bill Values or Gift Voucher Name or  Sales Value or Points value ", MsgBoxStyle.Information)
                            Exit Sub
                        ElseIf txtGiftVoucherName.Text <> "" And (Val(TxtGiftWhenBillAmtGreater.Text) = 0 Or (Val(txtGiftVchAmt.Text) = 0 And Val(txtGiftVchPer.Text) = 0)) Then
                            MsgBox("Please Enter Gift Amounts ", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' Outside the sales-value criterion the grid checks always run, whatever the sales
                ' value and points fields hold.
                If RbtnCategory.Checked Then
                    If DGVCategoryWiseLaw.Rows.Count = 1 And DGVCategoryWiseLaw.Item(1, 0).Value = Nothing Then
                        MsgBox("Please Enter Category Values ", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                ElseIf RbtnItemCate.Checked Then
                    If DGVItemWiseLaw.Rows.Count = 1 And DGVItemWiseLaw.Item(1, 0).Value = Nothing Then
                        MsgBox("Please Enter Itemwise Values for cumilative offers ", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Else
                    If dvgData.Rows.Count = 1 And dvgData.Item(1, 0).Value = Nothing And txtGiftVoucherName.Text = "" Then
                        MsgBox("Please Enter Single Bill Values or Gift Voucher Name ", MsgBoxStyle.Information)
                        Exit Sub
                    ElseIf txtGiftVoucherName.Text <> "" And (Val(TxtGiftWhenBillAmtGreater.Text) = 0 Or (Val(txtGiftVchAmt.Text) = 0)) Then
                        MsgBox("Please Enter Gift Voucher Amounts ", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            Dim SaveString As String
            Dim Mid As Integer
            Dim PGiftID As Integer
            ' New offers get their IDs from GetMaxID before anything is written, and the offer ID
            ' is shown in txtvchNo. The gift ID is kept on txtGiftVoucherName.Tag because the gift
            ' inserts read it from there. Edit mode reuses the IDs already stored on the two tags.
            If MblnEditMode = False Then
                Mid = GetMaxID("tbloffer", "ID", "")
                PGiftID = GetMaxID("tblOfferGift", "OfferGiftID", "")
                txtvchNo.Text = Mid
                txtGiftVoucherName.Tag = PGiftID
            Else
                Mid = Val(txtOfferName.Tag.ToString)
                PGiftID = Val(txtGiftVoucherName.Tag.ToString)
            End If

            PblnPoints = 0
            PblnPoints = 1

            Dim StrDayBoundary As String = ""
            ' The returned text goes into the DayBoundary column in both the update and the
            ' insert.
            StrDayBoundary = GetSetDayBoundary(True, "")

            Dim PbnlCriteria As Integer = 0

            ' blnSaleCateWise is stored as 0 for sales value or no choice, 1 for category and 2
            ' for item-wise.
            If RbtnSalesValue.Checked = True Then
                PbnlCriteria = 0
            ElseIf RbtnCategory.Checked = True Then
                PbnlCriteria = 1
            ElseIf RbtnItemCate.Checked = True Then
                PbnlCriteria = 2
            Else
                PbnlCriteria = 0
            End If

            ' Edit mode deletes the offer's child rows first, then the loops below insert them
            ' again from the grids, in one transaction that any failed statement rolls back.
            ' After a save, the tables match what the grids show.
            cn.BeginTrans = True
            ' The deletes key on txtOfferName.Tag, the same value as Mid in edit mode. All three
            ' child tables of the edited offer are cleared before the header is updated.
            If MblnEditMode = True Then
                cn.Execute("delete from tblofferItems where ID =" & Val(txtOfferName.Tag.ToString))
                cn.Execute("delete from tblOfferCumilativeItems where ID =" & Val(txtOfferName.Tag.ToString))
                cn.Execute("delete from tblOfferGift where ID =" & Val(txtOfferName.Tag.ToString))
                ' Quotes are doubled in the voucher number and target text but dropped from the
                ' offer name. Dates use dd-MMM-yyyy, times HH:mm:ss, and each checkbox becomes 1
                ' or 0 through IIf.
                SaveString = " Update tbloffer set vchno ='" & Replace(txtvchNo.Text, "'", "''") & "', [OfferName]='" & Replace(txtOfferName.Text, "'", "") & "',[OfferStartDate]='" & Format(dtpFrom.Value, "dd-MMM-yyyy") & "',[OfferEndDate]='" & Format(dtpto.Value, "dd-MMM-yyyy") & "',[blnPoints]=" & PblnPoints & ",[SalesValue]=" & Val(txtsalesvalue.Text) & ",[POintsperSalesValue]=" & Val(txtpoints.Text) & ",[TargetPoints]=" & Val(txttargetpoint.Text) & ",PointsValue=" & Val(txtPointsValue.Text) & ",[DiscountAmount]=" & Val(txtDiscount.Text) & ",Discountpercentage=" & Val(txtDiscountPer.Text) & ",[WhatToDoOntarget]='" & Replace(cboreachingTarget.Text, "'", "''") & "',ActiveStatus=" & IIf(tgsActive.Checked = True, 1, 0) & ",CCID ='" & lstCostCentre.GetCheckedItemdata() & "',UserID =" & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now, "HH:mm:ss") & "' ,SetTimeBoundary = " & IIf(chkSetTimeBoundary.Checked = True, 1, 0) & " ,BoundaryFromTime= '" & Format(dtpBoundaryFromTime.Value, "HH:mm:ss") & "',BoundaryToTime = '" & Format(dtpBoundaryToTime.Value, "HH:mm:ss") & "',DayBoundary='" & StrDayBoundary & "', blnSaleCateWise= " & PbnlCriteria & ", BlnDefaultOffer  = " & IIf(ChkDefaultOffer.Checked = True, 1, 0) & ",RedeemableCategoryID='" & chkCategory.GetCheckedItemdata() & "',MaxRedeemablePoints=" & Val(txtMaxRedeemablePoints.Text) & "  where ID = " & Mid
            Else
                ' The insert sets the same columns as the update plus ID, with Discountpercentage
                ' later in the column list; the values list follows that order.
                SaveString = "Insert Into tbloffer (vchno,[ID],[OfferName],[OfferStartDate],[OfferEndDate],[blnPoints],[SalesValue],[POintsperSalesValue],[TargetPoints],PointsValue,[DiscountAmount],[WhatToDoOntarget],ActiveStatus,CCID,UserID,SystemName,LastUpdateDate,LastUpdateTime,SetTimeBoundary ,BoundaryFromTime ,BoundaryToTime ,DayBoundary,blnSaleCateWise,BlnDefaultOffer,Discountpercentage,RedeemableCategoryID,MaxRedeemablePoints) values ('" & Replace(txtvchNo.Text, "'", "''") & "'," & Mid & " , '" & Replace(txtOfferName.Text, "'", "") & "', '" & Format(dtpFrom.Value, "dd-MMM-yyyy") & "', '" & Format(dtpto.Value, "dd-MMM-yyyy") & "'," & PblnPoints & " , " & Val(txtsalesvalue.Text) & ", " & Val(txtpoints.Text) & ", " & Val(txttargetpoint.Text) & "," & Val(txtPointsValue.Text) & "," & Val(txtDiscount.Text) & ",'" & Replace(cboreachingTarget.Text, "'", "''") & "'," & IIf(tgsActive.Checked = True, 1, 0) & ",'" & lstCostCentre.GetCheckedItemdata() & "'," & DCSApp.strUserID & " ,'" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now, "HH:mm:ss") & "'," & IIf(chkSetTimeBoundary.Checked = True, 1, 0) & " , '" & Format(dtpBoundaryFromTime.Value, "HH:mm:ss") & "','" & Format(dtpBoundaryToTime.Value, "HH:mm:ss") & "','" & StrDayBoundary & "'," & PbnlCriteria & "," & IIf(ChkDefaultOffer.Checked = True, 1, 0) & "," & Val(txtDiscountPer.Text) & ",'" & chkCategory.GetCheckedItemdata() & "'," & Val(txtMaxRedeemablePoints.Text) & ")"
            End If
            cn.Execute(SaveString)
            ' A RecordCount of zero after Execute is treated as failure. The exception carries
            ' cn.Exception into the Catch, which rolls back the header and any child rows written
            ' so far.
            If cn.RecordCount = 0 Then Throw New Exception("Unable to update to Message tables" & cn.Exception)
            Dim i As Integer
            Dim j As Integer
            ' dvgData is read only when it has more than one row; within it, rows whose
            ' SellingItem cell is empty are skipped.
            If dvgData.Rows.Count - 1 > 0 Then
                PblnPoints = 0
                For i = 0 To dvgData.Rows.Count - 1
                    If dvgData.Item("SellingItem", i).Value <> "" Then
                        ' Each non-blank row becomes one tblOfferItems row keyed by Mid. Numeric
                        ' cells go through Val, so an empty or non-numeric cell is written as 0.
                        SaveString = "Insert Into tblOfferItems ([ID],[BuyQty],[MaxRationing],[OfferType],[FreeQty],[RateDisPer],[FixedRate] ,SellingItemId,OfferItemId,SellingStockID,OfferStockID,WhenBillAmtGreaterThan) values (" & Mid & " , " & Val(dvgData.Item("NoofQtyBuy", i).Value) & "," & Val(dvgData.Item("Rationing", i).Value) & ",'" & Replace(dvgData.Item("TypeOfOffer", i).Value & "", "'", "''") & "'," & Val(dvgData.Item("NoofFree", i).Value) & "," & Val(dvgData.Item("RateDiscountPer", i).Value) & "," & Val(dvgData.Item("RateAmount", i).Value) & "," & Val(dvgData.Item("SellingItemId", i).Value) & ", " & Val(dvgData.Item("OfferItemId", i).Value) & "," & Val(dvgData.Item("SellingItemStockId", i).Value) & ", " & Val(dvgData.Item("OfferStockID", i).Value) & "," & Val(dvgData.Item("BillAmt", i).Value) & ")"
                        cn.Execute(SaveString)
                        If cn.RecordCount = 0 Then Throw New Exception("Unable to update to Message tables" & cn.Exception)
                    End If
                Next
            End If
            ' Both cumulative grids write to tblOfferCumilativeItems, told apart by TypeID
            ' 'ItemWise' or 'CategoryWise'. ItemCategoryID comes from the name cell's Tag rather
            ' than its text, and a missing Tag gives 0 through Val.
            For j = 0 To DGVItemWiseLaw.Rows.Count - 1
                If DGVItemWiseLaw.Item("ItemName", j).Value <> "" Then
                    SaveString = "Insert Into tblOfferCumilativeItems ([ID],[TypeID],[ItemCategoryID],[Prate],[MRP],[SalesValue],[SaleQty],[PointPerSaleValueQty] ) values (" & Mid & " ,'ItemWise', " & Val(DGVItemWiseLaw.Item("ItemName", j).Tag) & "," & Val(DGVItemWiseLaw.Item("Prate", j).Value) & "," & Val(DGVItemWiseLaw.Item("MRP", j).Value) & "," & Val(DGVItemWiseLaw.Item("OnSalesValue", j).Value) & "," & Val(DGVItemWiseLaw.Item("OnQty", j).Value) & "," & Val(DGVItemWiseLaw.Item("Points", j).Value) & ")"
                    cn.Execute(SaveString)
                    If cn.RecordCount = 0 Then Throw New Exception("Unable to update to Message tables" & cn.Exception)
                End If
            Next
            For j = 0 To DGVCategoryWiseLaw.Rows.Count - 1
                If DGVCategoryWiseLaw.Item("CateName", j).Value <> "" Then
                    ' Category rows fill no Prate or MRP columns. Sales value, quantity and points
                    ' map to the same three columns the item-wise rows use.
                    SaveString = "Insert Into tblOfferCumilativeItems ([ID],[TypeID],[ItemCategoryID],[SalesValue],[SaleQty],[PointPerSaleValueQty] ) values (" & Mid & " ,'CategoryWise', " & Val(DGVCategoryWiseLaw.Item("CateName", j).Tag) & "," & Val(DGVCategoryWiseLaw.Item("CateSaleValue", j).Value) & "," & Val(DGVCategoryWiseLaw.Item("CateQty", j).Value) & "," & Val(DGVCategoryWiseLaw.Item("CatePoint", j).Value) & ")"
                    cn.Execute(SaveString)
                    If cn.RecordCount = 0 Then Throw New Exception("Unable to update to Message tables" & cn.Exception)
                End If
            Next
            ' Category-wise gifts need more than one grid row. They write one tblOfferGift row per
            ' named category, each repeating the voucher header values and the same OfferGiftID.
            If chkGiftCategoryWise.Checked = True And DGVGiftVoucher.Rows.Count > 1 Then
                For j = 0 To DGVGiftVoucher.Rows.Count - 1
                    If DGVGiftVoucher.Item("CategoryName", j).Value <> "" Then
                        ' The validity dates are joined in with their time in the fixed
                        ' dd-MMM-yyyy format of the offer dates, whatever the workstation's culture.
                        SaveString = "Insert Into tblOfferGift ([ID],[GiftVoucherName],[GiftWhenBillAmtGreater],[GiftVchAmt],[EligibilityBillAmount],[ValidityStartDate],ValidityEndDate,GiftCategoryWise,GiftCategoryID,GiftEligibilityBuyAmt,GiftVoucherDiscountAmt,GiftVoucherDiscountPer , GiftDescription,OfferGroup,OfferStartDaysFromInvdate, OfferEndDaysFromInvdate,VchNoPrefix,GiftVoucherDiscPer,OfferGiftID ) values (" & Mid & " ,'" & Replace(txtGiftVoucherName.Text, "'", "''") & "', " & Val(TxtGiftWhenBillAmtGreater.Text) & " ," & Val(txtGiftVchAmt.Text) & " ," & Val(txtEligibilityBillAmount.Text) & ",'" & dtpValidityStartDate.Value.ToString("dd-MMM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "','" & dtpValidityEndDate.Value.ToString("dd-MMM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' , " & IIf(chkGiftCategoryWise.Checked = True, 1, 0) & " , " & Val(DGVGiftVoucher.Item("CategoryName", j).Tag) & "," & Val(DGVGiftVoucher.Item("EligibilityBuyAmount", j).Value) & "," & Val(DGVGiftVoucher.Item("GiftVoucherDiscountAmount", j).Value) & "," & Val(DGVGiftVoucher.Item("GiftVoucherDiscountPer", j).Value) & ", '" & Replace(txtGiftDescription.Text, "'", "") & "','" & Replace(UCase(DGVGiftVoucher.Item("OfferGroup", j).Value), "'", "''") & "'," & Val(txtOfferStartDaysFromInvdate.Text) & "," & Val(txtOfferEndDaysFromInvdate.Text) & ",'" & Replace(txtVchNoPrefix.Text, "'", "''") & "'," & Val(txtGiftVchPer.Text) & ", " & Val(txtGiftVoucherName.Tag) & " )"
                        cn.Execute(SaveString)
                        If cn.RecordCount = 0 Then Throw New Exception("Unable to update to Message tables" & cn.Exception)
                    End If
                Next j
            ElseIf chkGiftCategoryWise.Checked = False And DGVGiftVoucher.Rows.Count = 1 Then
                ' With category-wise off and a single grid row, one gift row is written from the
                ' text boxes alone, even when the voucher name is empty. Other pairings of the
                ' checkbox and row count write no gift row.
                SaveString = "Insert Into tblOfferGift ([ID],[GiftVoucherName],[GiftWhenBillAmtGreater],[GiftVchAmt],[EligibilityBillAmount],[ValidityStartDate],ValidityEndDate,GiftCategoryWise,GiftDescription,OfferStartDaysFromInvdate, OfferEndDaysFromInvdate,VchNoPrefix,GiftVoucherDiscPer,OfferGiftID ) values (" & Mid & " ,'" & Replace(txtGiftVoucherName.Text, "'", "''") & "', " & Val(TxtGiftWhenBillAmtGreater.Text) & " ," & Val(txtGiftVchAmt.Text) & " ," & Val(txtEligibilityBillAmount.Text) & ",'" & dtpValidityStartDate.Value.ToString("dd-MMM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "','" & dtpValidityEndDate.Value.ToString("dd-MMM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' , " & IIf(chkGiftCategoryWise.Checked = True, 1, 0) & ",'" & Replace(txtGiftDescription.Text, "'", "") & "'," & Val(txtOfferStartDaysFromInvdate.Text) & "," & Val(txtOfferEndDaysFromInvdate.Text) & ",'" & Replace(txtVchNoPrefix.Text, "'", "''") & "'," & Val(txtGiftVchPer.Text) & ", " & Val(txtGiftVoucherName.Tag) & ")"
                cn.Execute(SaveString)
            End If
            ' This tests the last Execute that ran: the single gift insert when it ran, otherwise
            ' the last earlier statement, which the checks above already covered.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to Message table" & cn.Exception)
                Throw New Exception("Unable to update to Message tables")
            End If
            ' The form is reset only after the commit, so a failed save keeps the grids and fields
            ' for another attempt.
            cn.CommitTrans = True
            Me.Cursor = Cursors.Default
            ' The item search window is rebound only when BlnrefreshItemSearchWindow is set.
            If BlnrefreshItemSearchWindow Then
                BindSubwindow()
            End If
            ' The grids are cleared before LoadWindow runs, so rows from the saved offer do not
            ' carry over into the reloaded form.
            dvgData.Rows.Clear()
            DGVItemWiseLaw.Rows.Clear()
            DGVCategoryWiseLaw.Rows.Clear()
            DGVGiftVoucher.Rows.Clear()
            LoadWindow(0, False, -1, "", False, 1, 1, -1, False)
            txtOfferName.Focus()
        Catch ex As Exception
            ' Every thrown exception lands here, including the RecordCount failures above, and its
            ' message is shown to the user.
            cn.RollbackTrans = True
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
