' Partial form code that lets the borderless window be dragged by its heading panel, closes it
' from a custom button, and looks up a ledger party to fill the transaction's party fields.
' FillParty searches the ledger through the shared recordset rs, trying the mobile number or alias
' first, then the search text as a mobile number, then as the FaX value. Each attempt reopens rs,
' and the found row is copied into the form's text boxes and combos. Settings in mytrans decide
' whether the discount percent, price list and loyalty offer are applied. When offers apply, the
' party's offer and point balance are loaded into MyOfferDetails, which can add a settlement
' discount and recalculate totals.
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    Private Sub headingPanel_MouseDown(sender As Object, e As MouseEventArgs) Handles headingPanel.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Mouse capture is released first; otherwise the panel keeps the mouse and the window
            ' never starts moving.
            headingPanel.Capture = False
            ' WM_NCLBUTTONDOWN with HTCAPTION goes to the default window procedure, so Windows
            ' treats the press as one on a title bar and drags the form.
            Dim m As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(m)
        End If
    End Sub
    Private Sub WindowClose_Click(sender As Object, e As EventArgs) Handles WindowClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns True only when a party row is found. It returns False for blank input, for no match,
    ''' and after an exception, because the Catch falls through to the default return value.
    ''' </summary>
    Public Function FillParty(SearchString As String, Optional MobileNUmber As String = "") As Boolean

        Try
            ' Input that is empty or only spaces in both arguments skips every lookup and leaves
            ' all fields untouched.
            If Trim(SearchString & MobileNUmber) <> "" Then
                ' A mobile number takes precedence over the search text. Single quotes are doubled
                ' so they stay literal inside the SQL string.
                If MobileNUmber <> "" Then
                    rs.Open("Select top 1 CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,dbo.getCurrentBalance(LID) as CurrentBalance,isnull(StateID,32)as StateID,DiscPer , dbo.tblOffer.blnSaleCateWise FROM dbo.tblLedger LEFT OUTER JOIN dbo.tblOffer ON dbo.tblLedger.CustomerCardID = dbo.tblOffer.ID where MobileNo='" & MobileNUmber.Replace("'", "''") & "' Order by LaliasName")
                Else
                    ' There is no TOP here, so if several parties share an alias, only the first
                    ' returned row is used.
                    rs.Open("Select CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,dbo.getCurrentBalance(LID) as CurrentBalance,isnull(StateID,32)as StateID,DiscPer , dbo.tblOffer.blnSaleCateWise FROM dbo.tblLedger LEFT OUTER JOIN dbo.tblOffer ON dbo.tblLedger.CustomerCardID = dbo.tblOffer.ID where LaliasName='" & SearchString.Replace("'", "''") & "'")
                End If
                ' Fallback: the search text is tried as a mobile number. This also runs when a
                ' supplied mobile number found nothing.
                If rs.eof Then
                    If SearchString <> "" Then
                        rs.Open("Select top 1 CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,dbo.getCurrentBalance(LID) as CurrentBalance,isnull(StateID,32)as StateID,DiscPer , dbo.tblOffer.blnSaleCateWise FROM dbo.tblLedger LEFT OUTER JOIN dbo.tblOffer ON dbo.tblLedger.CustomerCardID = dbo.tblOffer.ID where MobileNo='" & SearchString.Replace("'", "''") & "' Order by LaliasName")
                    End If
                End If
                ' Last fallback matches the search text against FaX, the column shown as the GST
                ' number below.
                If rs.eof Then
                    If SearchString <> "" Then
                        rs.Open("Select top 1 CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,dbo.getCurrentBalance(LID) as CurrentBalance,isnull(StateID,32)as StateID,DiscPer , dbo.tblOffer.blnSaleCateWise FROM dbo.tblLedger LEFT OUTER JOIN dbo.tblOffer ON dbo.tblLedger.CustomerCardID = dbo.tblOffer.ID where FaX='" & SearchString.Replace("'", "''") & "' Order by LaliasName")
                    End If
                End If
                If Not rs.eof Then
                    '''-------------checks the App is sale price category wise or not--------------
                    If IsDBNull(rs("blnSaleCateWise")) = False Then
                        If Val(rs("blnSaleCateWise")) = 0 Then
                            MyOfferDetails.CustomerPointsBillWise = True
                        Else
                            MyOfferDetails.CustomerPointsBillWise = False
                        End If
                    Else
                        MyOfferDetails.CustomerPointsBillWise = True
                    End If
                    Me.txtpartySearch.Text = rs("LaliasName")
                    txtpartySearch.Tag = rs("LaliasName")
                    Me.txtpartyName.Text = rs("LName")
                    ' The Tag keeps the ledger ID. The offer query below reads it, so this
                    ' assignment must happen before that query.
                    txtpartyName.Tag = rs("LID")
                    Me.txtpartyAddress.Text = rs("address")
                    Me.txtGSTNo.Text = IIf(IsDBNull(rs("FaX")), "", rs("FaX"))
                    Me.txtMobileNo.Text = IIf(IsDBNull(rs("MobileNo")), "", rs("MobileNo"))
                    Me.txtEmail.Text = rs("eMAILADDRESS")
                    ' A null balance becomes 0 before being formatted with the app's amount
                    ' format.
                    Me.lblLedgerBalance.Text = Format(Val(IIf(IsDBNull(rs("CurrentBalance")), 0, rs("CurrentBalance") & "")), DCSApp.GBizAmt)
                    ' The discount percent is only set when this setting is 1 and the box is
                    ' enabled. For example, a DiscPer of 5 gives 5, while null or 0 gives 0.
                    If mytrans.IntFillBillDiscountNoneCA = 1 Then
                        If txtDiscper.Enabled Then
                            If Val(IIf(IsDBNull(rs("DiscPer")), 0, rs("DiscPer"))) > 0 Then
                                txtDiscper.Text = IIf(IsDBNull(rs("DiscPer")), 0, rs("DiscPer"))
                            Else
                                txtDiscper.Text = 0
                            End If
                        End If
                    End If
                    ' Points display and tag are reset on every fill, so a previous party's
                    ' SETTLENOW marker cannot carry over.
                    lblCustomerPoints.Text = 0
                    lblCustomerPoints.Tag = ""
                    MyOfferDetails.CustomerCardID = Val(rs("CustomerCardID"))
                    If mytrans.BLNAPPLYOFFER = True Then
                        ' Any earlier cash discount is cleared and totals are recomputed before
                        ' this party's offer is evaluated.
                        txtCashDiscount.Text = 0
                        CALCTOTAL(False)
                    End If
                    ' StateID already falls back to the query's isnull default, so a value is
                    ' always present.
                    cmbStateCode.SelectItem(Val(rs("StateID")))
                    ' When the price list is locked, the party's own price list is ignored.
                    If mytrans.BLNLOCKPRICELIST = False Then
                        cmbPriceList.SelectItem(Val(rs("PLID")))
                    End If

                    If mytrans.BLNAPPLYOFFER = True Then
                        ' A card ID above zero links the party to an offer.
                        If Val(rs("CustomerCardID")) > 0 Then
                            Dim RSO As New sqlControl
                            ' CustomerPoints is the sum of DrPoint minus the sum of CrPoint in
                            ' tblCCardLedger for this ledger ID. The HAVING clause limits the rows
                            ' to the party whose ID was stored in txtpartyName.Tag.
                            RSO.Open("SELECT   dbo.tblOffer.RedeemableCategoryID, dbo.tblOffer.MaxRedeemablePoints, dbo.tblOfferGift.ID AS oFFERgIFTid,     dbo.tblOffer.TargetPoints, dbo.tblOffer.DiscountAmount, dbo.tblOffer.WhatToDoOntarget, dbo.tblLedger.LID, dbo.tblOffer.OfferName, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate, dbo.tblOfferGift.GiftVoucherName, dbo.tblOfferGift.GiftWhenBillAmtGreater, dbo.tblOfferGift.GiftVchAmt, GiftDescription,dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOffer.ID, (SELECT        SUM(DrPoint) - SUM(CrPoint) AS Expr1    FROM dbo.tblCCardLedger WHERE        (CustomerID = dbo.tblLedger.LID)) AS CustomerPoints FROM            dbo.tblOffer INNER JOIN  dbo.tblOfferGift ON dbo.tblOffer.ID = dbo.tblOfferGift.ID RIGHT OUTER JOIN  dbo.tblLedger ON dbo.tblOffer.ID = dbo.tblLedger.CustomerCardID GROUP BY dbo.tblOffer.RedeemableCategoryID, dbo.tblOffer.MaxRedeemablePoints, dbo.tblOffer.TargetPoints, dbo.tblOffer.DiscountAmount, dbo.tblOffer.WhatToDoOntarget, dbo.tblLedger.LID, dbo.tblOffer.OfferName, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate, dbo.tblOfferGift.GiftVoucherName,   dbo.tblOfferGift.GiftWhenBillAmtGreater, dbo.tblOfferGift.ID , dbo.tblOfferGift.GiftVchAmt, dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOffer.ID,GiftDescription HAVING(dbo.tblLedger.LID = " & Val(txtpartyName.Tag) & ") ")
                            ' An offer without a gift row comes back as nulls through the outer join.
                            If Not RSO.eof AndAlso Not IsDBNull(RSO("ID")) Then
                                MyOfferDetails.OfferID = Val(RSO("ID"))
                                MyOfferDetails.OfferGiftID = 0
                                MyOfferDetails.TargetPoints = Val(RSO("targetPoints"))
                                MyOfferDetails.DiscountAmount = Val(RSO("DiscountAmount"))
                                MyOfferDetails.WhatToDoOntarget = Trim(RSO("WhatToDoOntarget"))
                                MyOfferDetails.OfferName = Trim(RSO("OfferName"))
                                ' Appending "" turns a null date into an empty string, and that
                                ' case gets the 01-01-1900 placeholder.
                                If RSO("OfferStartDate") & "" = "" Then
                                    MyOfferDetails.OfferStartDate = CDate("01-01-1900")
                                Else
                                    MyOfferDetails.OfferStartDate = CDate(RSO("OfferStartDate"))
                                End If
                                If RSO("OfferEndDate") & "" = "" Then
                                    MyOfferDetails.OfferEndDate = CDate("01-01-1900")
                                Else
                                    MyOfferDetails.OfferEndDate = CDate(RSO("OfferEndDate"))
                                End If
                                MyOfferDetails.GiftVoucherName = Trim(RSO("GiftVoucherName"))
                                MyOfferDetails.GiftWhenBillAmtGreater = Val(RSO("GiftWhenBillAmtGreater"))
                                MyOfferDetails.GiftVchAmt = Val(RSO("GiftVchAmt"))
                                MyOfferDetails.EligibilityBillAmount = Val(RSO("EligibilityBillAmount"))
                                MyOfferDetails.CustomerPoints = Val(RSO("CustomerPoints"))
                                MyOfferDetails.GiftDescription = Trim(RSO("GiftDescription"))
                                MyOfferDetails.RedeemableCategoryID = Trim(RSO("RedeemableCategoryID"))
                                ' The & "" lets a null value reach Val as an empty string, which
                                ' yields 0.
                                MyOfferDetails.MaxRedeemablePoints = Val(RSO("MaxRedeemablePoints") & "")

                                lblCustomerPoints.Text = "Customer Points :" & Format(Val(RSO("CustomerPoints")), "#0.00")
                                lblCustomerPoints.Tag = ""
                                ' Both conditions are needed: points must strictly exceed a
                                ' positive target. With 150 points and a target of 100 the action
                                ' runs, but with exactly 100 points it does not.
                                If Val(RSO("CustomerPoints")) > Val(RSO("TargetPoints")) And Val(RSO("TargetPoints")) > 0 Then
                                    ' Both sides are upper-cased, so the first two options match
                                    ' regardless of letter case, and only those two take any
                                    ' action.
                                    Select Case RSO("WhatToDoOntarget").ToUpper
                                        Case "Give An Alert".ToUpper
                                            MsgBox("This customer has reached his target points " & Val(RSO("CustomerPoints")), MsgBoxStyle.Information)
                                        Case "Give a Discount Amount and Settle".ToUpper
                                            ' SETTLENOW marks the bill for settlement. The target
                                            ' points are recorded as redeemed, and the offer's
                                            ' discount amount becomes the cash discount.
                                            lblCustomerPoints.Tag = "SETTLENOW"
                                            MsgBox("This customer has reached his target points " & Val(RSO("CustomerPoints")) & " Software is giving a discount of rs : " & RSO("DiscountAmount") & " and deducting " & RSO("TargetPoints") & " from his point ledger", MsgBoxStyle.Information)
                                            Me.txtCashDiscount.Text = Format(Val(RSO("DiscountAmount")), DCSApp.GBizAmt)
                                            ' The Tag stores the formatted discount so it matches
                                            ' the text that was just applied.
                                            txtCashDiscount.Tag = txtCashDiscount.Text
                                            MyOfferDetails.RedeemedPoints = RSO("TargetPoints")
                                            ' Totals are recalculated so the settlement discount
                                            ' appears on the bill immediately.
                                            CALCTOTAL(False)
                                        Case "Give a Discount Coupon"
                                        Case "Give a Offer Item along with Current Bill"
                                        Case "Category Wise Point Sellement"
                                    End Select
                                End If
                            End If
                        End If
                    End If

                    Return True
                Else
                    ' When no party matches, the discount and the state and price list combos
                    ' return to app defaults. The party text fields keep their previous values.
                    If mytrans.IntFillBillDiscountNoneCA = 1 Then
                        txtDiscper.Text = 0
                    End If
                    cmbStateCode.SelectItem(Val(DCSApp.stateID))
                    cmbPriceList.SelectItem(Val(mytrans.intDEFPRICELISTID))
                End If
            End If
            Return False
        Catch ex As Exception
            ' The method name is appended to the error text. The function then returns False.
            MsgBox(ex.Message & "FillParty", MsgBoxStyle.Information)
        End Try
    End Function


End Class
