''' <summary>
''' Loyalty on a sale (frmcustomerpointsSettling). Settling points: the customer's point balance
''' (tblCCardLedger) and the target and discount of the customer's offer (tblOffer through the
''' ledger's CustomerCardID); the points settled on the bill give the cash discount in the same
''' proportion as target points to offer discount. Gift vouchers: the vouchers a sale earns, saved
''' to tblGiftVoucher.
''' </summary>
Public Class clsCustomerPointSettlement
    Private mPoints As Double
    Private mLedgerID, mInvID, mVchTypeID, mOfferID, mOfferGiftID As Long
    Private mInvDate As Date
    Private mDiscountAmount As Double

    Public Property CustomerPoints As Double
    Public Property TargetPoints As Double
    Public Property MaxRedeemablePoints As Double
    Public Property RedeemedPoints As Double
    Public Property BillAmount As Double
    Public Property BlnRedeemPoints As Boolean
    Public Property CashDiscount As Double

    Public Property GiftVoucherName As String
    Public Property GiftVchAmount As Double
    Public Property GiftVchStartDate As Date
    Public Property GiftVchEndDate As Date
    Public Property GiftVchConditionsText As String
    Public Property SaleAmount As Double
    Public Property GiftWhenBillAmtGreater As Double
    Public Property MobileNumber As String
    Public Property giftvoucherID As Long
    Public Property GiftVoucherNo As Long
    Public Property STATUS As String
    Public Property GiftVoucherCount As Integer

    Public Sub New()
    End Sub

    ''' <summary>Points settlement for customer LedgerID on the sale InvID; an edited sale starts from the points it settled before.</summary>
    Public Sub New(ByVal LedgerID As Long, ByVal InvID As Long, ByVal VchTypeID As Long, ByVal CCID As Long, ByVal InvDate As Date, ByVal BillAmount As Double)
        mLedgerID = LedgerID : mInvID = InvID : mVchTypeID = VchTypeID : mInvDate = InvDate
        Me.BillAmount = BillAmount
        Dim sq As New sqlControl
        sq.AddParam("@LID", LedgerID) : sq.AddParam("@InvID", InvID) : sq.AddParam("@VchTypeID", VchTypeID)
        sq.Open("Select IsNull(Sum(DrPoint),0) - IsNull(Sum(CrPoint),0) As Points From tblCCardLedger Where CustomerID=@LID And Not (INVID=@InvID And VchTypeID=@VchTypeID)")
        If Not sq.eof Then CustomerPoints = Val(sq("Points") & "")
        sq.AddParam("@LID", LedgerID)
        sq.Open("Select tblOffer.TargetPoints, tblOffer.DiscountAmount From tblOffer Inner Join tblLedger On tblOffer.ID = tblLedger.CustomerCardID Where tblLedger.LID=@LID")
        If Not sq.eof Then
            TargetPoints = Val(sq("TargetPoints") & "")
            mDiscountAmount = Val(sq("DiscountAmount") & "")
        End If
        sq.AddParam("@InvID", InvID) : sq.AddParam("@VchTypeID", VchTypeID)
        sq.Open("Select CustomerpointsSettled From tblSales Where InvId=@InvID And VchTypeID=@VchTypeID")
        If Not sq.eof Then mPoints = Val(sq("CustomerpointsSettled") & "")
    End Sub

    ''' <summary>Gift vouchers earned by the sale InvID: valid from the offer's dates, or for the given days from the bill date.</summary>
    Public Sub New(ByVal InvID As Long, ByVal InvDate As Date, ByVal GiftVchAmt As Double, ByVal OfferStartDate As Date, ByVal OfferEndDate As Date, ByVal OfferGiftID As Long,
                   ByVal GiftDescription As String, ByVal OfferID As Long, ByVal VchTypeID As Long, ByVal LedgerID As Long, ByVal StartDaysFromInvDate As Object,
                   ByVal EndDaysFromInvDate As Object, ByVal MobileNo As String, ByVal SaleAmount As Double, ByVal GiftWhenBillAmtGreater As Double, ByVal GiftVoucherName As String)
        mInvID = InvID : mInvDate = InvDate : mOfferGiftID = OfferGiftID : mOfferID = OfferID : mVchTypeID = VchTypeID : mLedgerID = LedgerID
        GiftVchAmount = GiftVchAmt
        GiftVchConditionsText = GiftDescription
        MobileNumber = MobileNo
        Me.SaleAmount = SaleAmount
        Me.GiftWhenBillAmtGreater = GiftWhenBillAmtGreater
        Me.GiftVoucherName = GiftVoucherName
        If Val(EndDaysFromInvDate & "") > 0 Then
            GiftVchStartDate = InvDate.Date.AddDays(Val(StartDaysFromInvDate & ""))
            GiftVchEndDate = InvDate.Date.AddDays(Val(EndDaysFromInvDate & ""))
        Else
            GiftVchStartDate = OfferStartDate
            GiftVchEndDate = OfferEndDate
        End If
    End Sub

    ''' <summary>Points settled on the bill, at most MaxRedeemablePoints when that is set; the cash discount follows them.</summary>
    Public Property PointsToSettle As Double
        Get
            Return mPoints
        End Get
        Set(ByVal value As Double)
            If MaxRedeemablePoints > 0 AndAlso value > MaxRedeemablePoints Then value = MaxRedeemablePoints
            mPoints = value
            If TargetPoints > 0 AndAlso mDiscountAmount > 0 Then CashDiscount = Math.Round(value * mDiscountAmount / TargetPoints, 2)
        End Set
    End Property

    ''' <summary>Saves GiftVoucherCount vouchers of the sale, numbered on from the last voucher, in rs's transaction; False when one could not be saved.</summary>
    Public Function SaveGiftVoucher(ByVal rs As sqlControl) As Boolean
        For n As Integer = 1 To GiftVoucherCount
            rs.Open("Select IsNull(Max(GIftVoucherID),0) + 1 As ID, IsNull(Max(GiftVoucherNo),0) + 1 As VNo From tblGiftVoucher")
            If rs.eof Then Return False
            giftvoucherID = Val(rs("ID") & "")
            GiftVoucherNo = Val(rs("VNo") & "")
            rs.AddParam("@ID", giftvoucherID) : rs.AddParam("@No", GiftVoucherNo) : rs.AddParam("@Date", mInvDate) : rs.AddParam("@InvID", mInvID)
            rs.AddParam("@Amount", GiftVchAmount) : rs.AddParam("@Start", GiftVchStartDate) : rs.AddParam("@End", GiftVchEndDate)
            rs.AddParam("@Text", If(GiftVchConditionsText, "")) : rs.AddParam("@OfferID", mOfferID) : rs.AddParam("@LID", mLedgerID)
            rs.AddParam("@VchTypeID", mVchTypeID) : rs.AddParam("@OfferGiftID", mOfferGiftID) : rs.AddParam("@Mobile", If(MobileNumber, "")) : rs.AddParam("@Status", If(STATUS, "ACTIVE"))
            rs.Execute("Insert Into tblGiftVoucher (GIftVoucherID,GiftVoucherNo,VchDate,SaleRefID,SaleDate,GiftVchAmount,GiftVchStartDate,GiftVchEndDate,GiftVchConditionsText,OfferID,LedgerID,SaleVchTypeID,OfferGiftID,mobileNo,STATUS) " &
                       "Values (@ID,@No,@Date,@InvID,@Date,@Amount,@Start,@End,@Text,@OfferID,@LID,@VchTypeID,@OfferGiftID,@Mobile,@Status)")
            If rs.Exception <> "" OrElse rs.RecordCount <= 0 Then Return False
        Next
        Return True
    End Function
End Class
