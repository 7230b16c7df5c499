' Looks up a customer ledger row or a scanned item for the touch-entry form and copies what it
' finds into the form's controls. FillParty queries tblLedger by mobile number, alias, then mobile
' or GST number. It sets party, discount, state and price-list fields, and when offers are on it
' loads the customer's offer and points into MyOfferDetails. FillItem classifies the scanned code
' as a prefixed injection string, a weighing-machine barcode or a QR code, then passes it to
' fillItemSub. Both read the form-level rs recordset, so in FillItem fillItemSub must fill rs
' before ItemName is read.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Math
#End Region

Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    Public Function FillParty(SearchString As String, Optional ByVal MobileNUmber As String = "") As Boolean
        Try
            ' With both inputs blank the function leaves the form untouched and returns False, the
            ' Boolean default.
            If Trim(SearchString & MobileNUmber) = "" Then Exit Function
            If MobileNUmber <> "" Then
                ' A supplied mobile number takes precedence, and SearchString is not used in this
                ' first query. If several ledgers share the number, top 1 with Order by LaliasName
                ' picks the alphabetically first alias.
                rs.Open("Select top 1 CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID,DiscPer from tblLedger where MobileNo='" & MobileNUmber.Replace("'", "''") & "' Order by LaliasName")
            Else
                ' Exact alias match with no top 1, so several rows may come back, but only the
                ' first is read below.
                rs.Open("Select CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID,DiscPer from tblLedger where LaliasName='" & SearchString.Replace("'", "''") & "'")
            End If
            ' Each fallback reopens rs and replaces the empty result, and it runs only when
            ' SearchString is non-blank.
            If rs.eof Then 'If not found in above try to search on Mobile No
                If SearchString <> "" Then rs.Open("Select top 1 CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID,DiscPer from tblLedger where MobileNo='" & SearchString.Replace("'", "''") & "' Order by LaliasName")
            End If
            ' The GST number is stored in the FaX column, which is why txtGSTNo is filled from FaX
            ' below.
            If rs.eof Then 'If not found in above try to search on GSTNO 
                If SearchString <> "" Then rs.Open("Select top 1 CustomerCardID,LaliasName,PLID,LID,LName,address,address,FaX,eMAILADDRESS,MobileNo,isnull(StateID,32)as StateID,DiscPer from tblLedger where FaX='" & SearchString.Replace("'", "''") & "' Order by LaliasName")
            End If
            If Not rs.eof Then
                ' txtpartyName.Tag keeps the ledger LID, which the offer query below reads back
                ' through Val(txtpartyName.Tag).
                txtpartySearch.Text = rs("LaliasName") : txtpartySearch.Tag = rs("LaliasName") : txtpartyName.Text = rs("LName") : txtpartyName.Tag = rs("LID") : txtpartyAddress.Text = rs("address") : txtGSTNo.Text = IIf(IsDBNull(rs("FaX")), "", rs("FaX")) : txtMobileNo.Text = IIf(IsDBNull(rs("MobileNo")), "", rs("MobileNo")) : txtEmail.Text = rs("eMAILADDRESS")
                ' The ledger's DiscPer is used only when this setting is 1 and the box is enabled;
                ' a null or non-positive DiscPer gives 0.
                If mytrans.IntFillBillDiscountNoneCA = 1 Then
                    If txtDiscper.Enabled Then
                        If Val(IIf(IsDBNull(rs("DiscPer")), 0, rs("DiscPer"))) > 0 Then
                            txtDiscper.Text = IIf(IsDBNull(rs("DiscPer")), 0, rs("DiscPer"))
                        Else : txtDiscper.Text = 0
                        End If
                    End If
                End If
                ' Clears any previous customer's points and settle marker before the offer check
                ' can set them again.
                lblCustomerPoints.Text = 0 : lblCustomerPoints.Tag = ""
                'Start Offer Checking
                If mytrans.BLNAPPLYOFFER = True Then
                    ' Removes a cash discount left from an earlier offer and recalculates totals,
                    ' before a new discount may be applied.
                    txtCashDiscount.Text = 0 : CALCTOTAL()
                End If
                ' A null StateID comes back as 32 from the query's isnull, so the state combo
                ' always gets a value.
                cmbStateCode.SelectItem(Val(rs("StateID"))) : cmbPriceList.SelectItem(Val(rs("PLID")))
                'End offer Checking
                If mytrans.BLNAPPLYOFFER = True Then
                    ' Only ledgers with a positive CustomerCardID get an offer lookup.
                    If Val(rs("CustomerCardID")) > 0 Then
                        ' This local rs shadows the form-level recordset, so the party row read
                        ' above is not disturbed. The query joins the offer to the ledger by
                        ' CustomerCardID and computes CustomerPoints as the sum of DrPoint minus
                        ' the sum of CrPoint in tblCCardLedger for that LID.
                        Dim rs As New sqlControl
                        'if a customer has something to redeem logic is there in reports--> report--> rptCustomerReadyToSettleOffer
                        rs.open("SELECT   dbo.tblOfferGift.ID AS oFFERgIFTid,     dbo.tblOffer.TargetPoints, dbo.tblOffer.DiscountAmount, dbo.tblOffer.WhatToDoOntarget, dbo.tblLedger.LID, dbo.tblOffer.OfferName, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate, dbo.tblOfferGift.GiftVoucherName, dbo.tblOfferGift.GiftWhenBillAmtGreater, dbo.tblOfferGift.GiftVchAmt, GiftDescription,dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOffer.ID, (SELECT        SUM(DrPoint) - SUM(CrPoint) AS Expr1    FROM dbo.tblCCardLedger WHERE        (CustomerID = dbo.tblLedger.LID)) AS CustomerPoints FROM            dbo.tblOffer INNER JOIN  dbo.tblOfferGift ON dbo.tblOffer.ID = dbo.tblOfferGift.ID RIGHT OUTER JOIN  dbo.tblLedger ON dbo.tblOffer.ID = dbo.tblLedger.CustomerCardID GROUP BY dbo.tblOffer.TargetPoints, dbo.tblOffer.DiscountAmount, dbo.tblOffer.WhatToDoOntarget, dbo.tblLedger.LID, dbo.tblOffer.OfferName, dbo.tblOffer.OfferStartDate, dbo.tblOffer.OfferEndDate, dbo.tblOfferGift.GiftVoucherName,   dbo.tblOfferGift.GiftWhenBillAmtGreater, dbo.tblOfferGift.ID , dbo.tblOfferGift.GiftVchAmt, dbo.tblOfferGift.EligibilityBillAmount, dbo.tblOffer.ID,GiftDescription HAVING(dbo.tblLedger.LID = " & Val(txtpartyName.Tag) & ") ")
                        ' An offer without a gift row comes back as nulls through the outer join.
                        If Not rs.eof AndAlso Not IsDBNull(rs("ID")) Then
                            ' Only the first returned row is copied into MyOfferDetails.
                            MyOfferDetails.OfferID = Val(rs("ID")) : MyOfferDetails.OfferGiftID = 0
                            MyOfferDetails.TargetPoints = Val(rs("targetPoints"))
                            MyOfferDetails.DiscountAmount = Val(rs("DiscountAmount"))
                            MyOfferDetails.WhatToDoOntarget = Trim(rs("WhatToDoOntarget"))
                            MyOfferDetails.OfferName = Trim(rs("OfferName"))
                            MyOfferDetails.OfferStartDate = rs("OfferStartDate")
                            MyOfferDetails.OfferEndDate = rs("OfferEndDate")
                            MyOfferDetails.GiftVoucherName = Trim(rs("GiftVoucherName"))
                            MyOfferDetails.GiftWhenBillAmtGreater = Val(rs("GiftWhenBillAmtGreater"))
                            MyOfferDetails.GiftVchAmt = Val(rs("GiftVchAmt"))
                            MyOfferDetails.EligibilityBillAmount = Val(rs("EligibilityBillAmount"))
                            MyOfferDetails.CustomerPoints = Val(rs("CustomerPoints"))
                            MyOfferDetails.GiftDescription = Trim(rs("GiftDescription"))
                            lblCustomerPoints.Text = "Customer Points :" & Format(Val(rs("CustomerPoints")), "#0.00")
                            lblCustomerPoints.Tag = ""
                            ' The comparison is strict, so a customer with 100 points and a target
                            ' of 100 triggers nothing.
                            If Val(rs("CustomerPoints")) > Val(rs("TargetPoints")) Then
                                'Post activities by checking wt To Do after Target is reached
                                Select Case CType(rs("WhatToDoOntarget"), String).ToUpper
                                    Case "Give An Alert".ToUpper
                                        MsgBox("This customer has reached his target points " & Val(rs("CustomerPoints")), MsgBoxStyle.Information)
                                    Case "Give a Discount Amount and Settle".ToUpper
                                        ' The SETTLENOW tag marks the bill as settling this offer,
                                        ' alongside the discount set below.
                                        lblCustomerPoints.Tag = "SETTLENOW"
                                        MsgBox("This customer has reached his target points " & Val(rs("CustomerPoints")) & " Software is giving a discount of rs : " & rs("DiscountAmount") & " and deducting " & rs("TargetPoints") & " from his point ledger", MsgBoxStyle.Information)
                                        ' The offer's DiscountAmount becomes the cash discount,
                                        ' formatted with the application amount format, and
                                        ' CALCTOTAL then reapplies it.
                                        txtCashDiscount.Text = Format(Val(rs("DiscountAmount")), DCSApp.GBizAmt)
                                        CALCTOTAL()
                                    Case "Give a Discount Coupon"
                                    Case "Give a Offer Item along with Current Bill"
                                End Select
                            End If
                        End If
                    End If
                End If
                ' Returns True whenever a ledger row was found, whether or not any offer applied.
                Return True
            Else
                'if not found 
                If mytrans.IntFillBillDiscountNoneCA = 1 Then txtDiscper.Text = 0
                ' For an unknown party, the state and price list fall back to the application's
                ' state and the default price list.
                cmbStateCode.SelectItem(Val(DCSApp.stateID)) : cmbPriceList.SelectItem(Val(mytrans.intDEFPRICELISTID))
                Return False
            End If
        Catch ex As Exception
            ' Errors only show a message, and the function then returns the default False.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    Private Function FillItem(SearchStringItemCode As String, ItemID As Integer, Itemstockid As Integer, BatchCode As String, Optional ByRef BlnSQLinjectionDone As Boolean = False) As Boolean
        Try

            ' mybarcode starts as the raw scan. mycodeOnly ends up in the quantity box and
            ' myRateOnly in the rate box once they are extracted from a barcode.
            Dim mybarcode As String = BatchCode, mycodeOnly As Double = 0, myRateOnly As Double = 0

            Dim mybarcode_IdentifierForBarcode As Long = 1000
            Dim myblnWeighingMachineCode As Boolean = False
            ' The identifier is the first MWM_IdentifierLen characters of the scan, and it is
            ' compared against the configured weighing-machine value.
            Dim mybarcode_Identifier As String = myleft(BatchCode, MWM_IdentifierLen)
            ' Blanking the value when the feature is off makes the InStr test below return 0, so
            ' that branch cannot run.
            If mytrans.BLNEnableBarCodeWeighingMachine = False Then mytrans.StrBarCodeWeighingMachineValue = ""

            'Check if item batch is scanned with SQLInjectionString which Was earlier generated
            If myleft(Trim(BatchCode), 2) = mytrans.InvSqlInjectionSplitChar And mytrans.InvSqlInjectionSplitChar.Length > 0 And BatchCode.Length > 0 Then
                ' A scan starting with the two-character split marker is handed whole to
                ' FillItemsFromSQLInjection. BlnSQLinjectionDone tells the caller the items were
                ' added there, and an unhandled marker scan returns False without a normal lookup.
                If FillItemsFromSQLInjection(Trim(BatchCode), mytrans.InvSqlInjectionCodeString) Then
                    BlnSQLinjectionDone = True
                    Return True
                End If
                Return False
            ElseIf InStr(mytrans.StrBarCodeWeighingMachineValue, mybarcode_Identifier, CompareMethod.Text) > 0 Then
                'String like 3Z0102 ( 3=IDENTIFIER LEFT TAKING 1,  102=CODE) along with qty of 500g ( following 5 digits..1 & 0 represents rest of the digits )
                '' 2 = identifier for uniquelty denoting that different field ( in vb6 there is variable for this)
                mybarcode = getBatchCodeFromWeighingMachine(Trim(BatchCode), mycodeOnly, myRateOnly, mytrans.StrBarCodeWeighingMachineValue, mybarcode_IdentifierForBarcode)
                ' A scan counts as weighing-machine input only when a positive quantity was
                ' extracted.
                If mycodeOnly > 0 Then myblnWeighingMachineCode = True
            ElseIf mytrans.QRCodeString <> "" Then
                'Check if item is scanned is from QR code 
                If InStr(BatchCode, mytrans.QRCodeSplitChar) > 0 Then
                    ' The loop starts at index 1, so the text before the first split character is
                    ' skipped. A code with two split characters yields two pieces, and each is
                    ' processed separately.
                    Dim myn() As String = BatchCode.Split(CChar(mytrans.QRCodeSplitChar))
                    For i = 1 To UBound(myn)
                        If myn(i) <> "" Then
                            mycodeOnly = 0 : myRateOnly = 0
                            ' Each piece is parsed with QRCodeString after the split character and
                            ' its following comma are removed.
                            mybarcode = getBatchCodeFromWeighingMachine(Trim(myn(i)), mycodeOnly, myRateOnly, Replace(mytrans.QRCodeString, mytrans.QRCodeSplitChar & ",", ""), mybarcode_IdentifierForBarcode)
                            myblnWeighingMachineCode = (mycodeOnly > 0)
                            ' A piece whose item lookup fails is skipped, and each successful
                            ' piece is added to the bill at once through btnFill_Click.
                            If fillItemSub(SearchStringItemCode, ItemID, Itemstockid, BatchCode, myblnWeighingMachineCode, mybarcode) = False Then Continue For
                            If Not myRateOnly = 0 Then txtRate.Text = myRateOnly
                            If Not mycodeOnly = 0 Then TXTqTY.Text = mycodeOnly
                            txtItemName.Text = rs("ItemName")
                            Call btnFill_Click(Nothing, Nothing)
                        End If
                    Next
                    ' The QR branch returns True even when no piece matched an item.
                    FillItem = True
                    txtSearch.Focus()
                    Exit Function
                End If
            End If
            'BatchCode has been splitted now fill code
            If fillItemSub(SearchStringItemCode, ItemID, Itemstockid, BatchCode, myblnWeighingMachineCode, mybarcode) = False Then Return False
            ' Quantity defaults to 1 unless a weighing-machine value is held, and a quantity
            ' parsed from the barcode overrides both just below.
            If Val(MdblWeighingmachineValue) = 0 Then
                TXTqTY.Text = 1
            Else
                TXTqTY.Text = MdblWeighingmachineValue
            End If
            ' rs here is the recordset fillItemSub just filled.
            txtItemName.Text = rs("ItemName")
            If myRateOnly <> 0 Then txtRate.Text = myRateOnly
            If mycodeOnly <> 0 Then TXTqTY.Text = mycodeOnly
            FillItem = True
            ' The amount is recomputed only after quantity and rate are final.
            calcItemAmount()
        Catch EX As Exception
            ' The catch path jumps to PROC_ERR so the function returns False, while the normal
            ' path exits before reaching that label.
            MsgBox(EX.Message, MsgBoxStyle.Information) : GoTo PROC_ERR
        End Try
        Exit Function
PROC_ERR:
        FillItem = False
    End Function
End Class
