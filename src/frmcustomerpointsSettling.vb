''' <summary>
''' A dialog that edits a clsCustomerPointSettlement handed in by the caller, in one of two modes:
''' Loadwindow shows tab 0 for settling points against a cash discount, and LoadwindowforGiftVoucher
''' shows tab 1 for issuing gift vouchers. One of these must be called before the form is used,
''' because the handlers read and write MyCustomerPoint directly. On save, the edited values go back
''' into that same object, so the caller reads the results from the object it passed in. Save sets
''' DialogResult to OK and close sets it to Abort.
''' </summary>
Public Class frmcustomerpointsSettling
    Private MyCustomerPoint As clsCustomerPointSettlement
    Private BlnGiftVoucher As Boolean
    Public Sub LoadwindowforGiftVoucher(CustomerPoint As clsCustomerPointSettlement)
        ' An exception anywhere in this block is swallowed, which leaves the remaining fields
        ' unfilled.
        Try
            MyCustomerPoint = CustomerPoint
            txtgiftVchValue.Text = MyCustomerPoint.GiftVchAmount

            txtGiftVoucherNAme.Text = MyCustomerPoint.GiftVoucherName
            txtGiftVchhStartDate.Text = Format(MyCustomerPoint.GiftVchStartDate, "dd/MMM/yyyy") & " to " & Format(MyCustomerPoint.GiftVchEndDate, "dd/MMM/yyyy")
            txtGiftVchText.Text = MyCustomerPoint.GiftVchConditionsText
            ' The voucher count is the whole number of thresholds in the sale. For example, a sale
            ' of 2500 with a threshold of 1000 gives Int(2.5) = 2, shown as "2 VOUCHERS". A count
            ' of 1 or less, including 0 for a sale below the threshold, becomes one voucher.
            If Int(MyCustomerPoint.SaleAmount / MyCustomerPoint.GiftWhenBillAmtGreater) > 1 Then
                txtGiftVchno.Text = Int(MyCustomerPoint.SaleAmount / MyCustomerPoint.GiftWhenBillAmtGreater) & " VOUCHERS"
                ' Tag keeps the bare number, which save reads back as GiftVoucherCount.
                txtGiftVchno.Tag = Int(MyCustomerPoint.SaleAmount / MyCustomerPoint.GiftWhenBillAmtGreater)
            Else
                txtGiftVchno.Text = "1 VOUCHER"
                txtGiftVchno.Tag = 1
            End If


            txtMobileNo.Text = MyCustomerPoint.MobileNumber
            chkGiftVoucher.Checked = True
            TabMain.SelectedIndex = 1
            ' Hiding the tabs stops the user from switching to the other mode.
            TabMain.HideTabs = True
        Catch ex As Exception

        End Try


    End Sub

    Public Sub Loadwindow(CustomerPoint As clsCustomerPointSettlement)
        If CustomerPoint Is Nothing Then
            Throw New ArgumentNullException(NameOf(CustomerPoint))
        End If
        MyCustomerPoint = CustomerPoint
        ' Both fields stay read-only until the user double-clicks their labels.
        txtSettledPOints.Enabled = False
        txtDiscount.Enabled = False
        lblCustomerPoints.Text = Format(Val(MyCustomerPoint.CustomerPoints), "#0.00")
        lblTargetPOints.Text = Val(MyCustomerPoint.TargetPoints)
        ' A stored value of 0 means no points are chosen yet, so the target is proposed.
        If MyCustomerPoint.PointsToSettle = 0 Then
            ' Setting Text raises txtSettledPOints_TextChanged, which writes PointsToSettle back
            ' into the object and refreshes the discount.
            txtSettledPOints.Text = MyCustomerPoint.TargetPoints
        Else
            txtSettledPOints.Text = Val(MyCustomerPoint.PointsToSettle)
        End If
        txtDiscount.Text = Val(MyCustomerPoint.CashDiscount)
        ' This is called directly because the discount text may not change, and then its
        ' TextChanged event would not recalculate the balance.
        calcamounts()
        TabMain.SelectedIndex = 0
        TabMain.HideTabs = True
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Points are saved only when positive. The voucher branch below runs on its own.
        If Val(txtSettledPOints.Text) > 0 Then

            MyCustomerPoint.BlnRedeemPoints = chkRedeemPoints.Checked
            MyCustomerPoint.PointsToSettle = Val(txtSettledPOints.Text)

            MyCustomerPoint.CashDiscount = Val(txtDiscount.Text)
            DialogResult = Windows.Forms.DialogResult.OK
        End If

        If chkGiftVoucher.Checked = True Then
            MyCustomerPoint.giftvoucherID = 0
            MyCustomerPoint.GiftVoucherNo = 0
            MyCustomerPoint.STATUS = "ACTIVE"
            MyCustomerPoint.MobileNumber = txtMobileNo.Text
            MyCustomerPoint.GiftVoucherCount = CInt(Val(txtGiftVchno.Tag))
            DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
    Private Sub frmcustomerpointsSettling_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSave_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Escape Then
            btnclose_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmcustomerpointsSettling_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim modWindowstyles As New mdlMain.WindowStyles
        modWindowstyles.changewindowColor(Me)
        txtgiftVchValue.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(18), FontStyle.Bold)
        txtGiftVchno.Font = New System.Drawing.Font(My.Settings.FontName, Convert.ToSingle(18), FontStyle.Bold)
        ' Redeem starts checked, so a save records BlnRedeemPoints as True unless the user clears
        ' it.
        chkRedeemPoints.Checked = True
    End Sub

    Private Sub lblPointsToSettle_Click(sender As Object, e As EventArgs) Handles lblPointsToSettle.Click

    End Sub

    Private Sub lblPointsToSettle_DoubleClick(sender As Object, e As EventArgs) Handles lblPointsToSettle.DoubleClick
        On Error Resume Next
        txtSettledPOints.Enabled = True
    End Sub

    Private Sub ChkRedeemPoints_CheckedChanged(sender As Object, e As EventArgs) Handles chkRedeemPoints.CheckedChanged

    End Sub

    Private Sub lblDiscountProvided_Click(sender As Object, e As EventArgs) Handles lblDiscountProvided.Click

    End Sub

    Private Sub lblDiscountProvided_DoubleClick(sender As Object, e As EventArgs) Handles lblDiscountProvided.DoubleClick
        txtDiscount.Enabled = True
    End Sub

    Private Sub txtSettledPOints_TextChanged(sender As Object, e As EventArgs) Handles txtSettledPOints.TextChanged
        MyCustomerPoint.PointsToSettle = Val(txtSettledPOints.Text)
        ' The discount shown is the object's CashDiscount after the new points are set. Changing
        ' it triggers calcamounts.
        txtDiscount.Text = MyCustomerPoint.CashDiscount
    End Sub

    Private Sub txtDiscount_TextChanged(sender As Object, e As EventArgs) Handles txtDiscount.TextChanged
        calcamounts()
    End Sub
    Private Sub calcamounts()
        ' For example, a BillAmount of 500 with a discount of 45 shows a balance of 455.
        lblBalance.Text = MyCustomerPoint.BillAmount - Val(txtDiscount.Text)
    End Sub
End Class
