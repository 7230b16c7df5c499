' Works out an item's cost and selling rates from its purchase rate, once for single pieces and
' once for packets. Each routine first turns the typed purchase rate into a tax-inclusive cost and
' a tax-exclusive rate. It does this using the mode in DCSApp.IntTaxmodeNONEVATGST (0 uses no tax,
' 1 uses VATper, 2 uses IGSTTaxPer) and blnRateInclusivePurchase. It then fills five selling rates
' from a base picked by a combo box, each adjusted by its own percentage. Last, it writes the
' tax-exclusive box again from the purchase rate. The packet routine also sets the packet MRP, and
' it keeps the two fields below across calls so that an MRP-based discount is not applied twice.
Partial Public Class frmItemBatch
    Inherits System.Windows.Forms.Form

    ' The packet MRP entered before the MRP-based discount, and the text that the discount last wrote.
    Private dblPacketMRPBase As Double = 0
    ''' <summary>
    ''' Only the MRP case writes this. So when another case has rewritten txtPacketMRP, the next
    ''' MRP-based run sees changed text and takes that value as its new base.
    ''' </summary>
    Private strPacketMRPLast As String = Nothing

    ''' <summary>
    ''' Reads every input straight from the controls, so txtPrate, the MRP and the five percentage
    ''' boxes must be filled before it runs.
    ''' </summary>
    Private Sub calculateRate()
        Dim dblCost As Double = 0
        Dim dblCRate As Double = 0
        ' Stays 0 for mode 0 and for any mode other than 1 or 2.
        Dim dblTax As Double = 0
        If DCSApp.IntTaxmodeNONEVATGST = 1 Then
            dblTax = VATper
        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            dblTax = IGSTTaxPer
        End If

        ' Any error in this block is swallowed, and the two rate boxes keep whatever they held
        ' before.
        Try
            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                dblCost = Val(txtPrate.Text)
                dblCRate = Val(txtPrate.Text)
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Or DCSApp.IntTaxmodeNONEVATGST = 1 Then
                If blnRateInclusivePurchase Then
                    ' Inclusive purchase: the typed rate already carries tax, so it is the cost.
                    ' GetRateExclusive gives the net rate, which is rounded through the GBizAmt
                    ' format before use.
                    dblCRate = CDbl(Format(Val(GetRateExclusive(Val(txtPrate.Text), dblTax, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    dblCost = Val(txtPrate.Text)
                Else
                    dblCRate = Val(txtPrate.Text)
                    ' Exclusive purchase: tax is added on top. For example, a rate of 100 with
                    ' IGST at 18 gives a cost of 118 and a net rate of 100.
                    dblCost = Val(txtPrate.Text) + (Val(txtPrate.Text) * dblTax / 100)
                End If
            End If
            ' With a mode outside 0 to 2, both values are still 0 here, so these boxes show zero.
            txtTaxInclusiveRate.Text = Format(dblCost, DCSApp.GBizAmt)
            txtCrate.Text = Format(dblCRate, DCSApp.GBizAmt)
        Catch ex As Exception
        End Try

        Try
            ' The index picks the base: 0 marks up the purchase rate, 1 the tax-inclusive cost and
            ' 3 the net rate written above, while 2 takes the percentage off the MRP.
            Select Case cmbPrate.SelectedIndex
                ' A percentage that is zero, blank or negative leaves its rate box unchanged. For
                ' example, a purchase rate of 100 at 10 percent gives 110.00.
                Case 0
                    ''Cost From Manue
                    If Val(txtSRatePer1.Text) > 0 Then txtSRate1.Text = Format(Val(txtPrate.Text) + (Val(txtPrate.Text) * Val(txtSRatePer1.Text) / 100), "#0.00")
                    If Val(txtSRatePer2.Text) > 0 Then txtSRate2.Text = Format(Val(txtPrate.Text) + (Val(txtPrate.Text) * Val(txtSRatePer2.Text) / 100), "#0.00")
                    If Val(txtSRatePer3.Text) > 0 Then txtSRate3.Text = Format(Val(txtPrate.Text) + (Val(txtPrate.Text) * Val(txtSRatePer3.Text) / 100), "#0.00")
                    If Val(txtSRatePer4.Text) > 0 Then txtSRate4.Text = Format(Val(txtPrate.Text) + (Val(txtPrate.Text) * Val(txtSRatePer4.Text) / 100), "#0.00")
                    If Val(txtSRatePer5.Text) > 0 Then txtSRate5.Text = Format(Val(txtPrate.Text) + (Val(txtPrate.Text) * Val(txtSRatePer5.Text) / 100), "#0.00")
                ' Reads txtCrate as the first block formatted it. If that block failed, the old
                ' value is used.
                Case 3
                    ''Clong Rate
                    If Val(txtSRatePer1.Text) > 0 Then txtSRate1.Text = Format(Val(txtCrate.Text) + (Val(txtCrate.Text) * Val(txtSRatePer1.Text) / 100), "#0.00")
                    If Val(txtSRatePer2.Text) > 0 Then txtSRate2.Text = Format(Val(txtCrate.Text) + (Val(txtCrate.Text) * Val(txtSRatePer2.Text) / 100), "#0.00")
                    If Val(txtSRatePer3.Text) > 0 Then txtSRate3.Text = Format(Val(txtCrate.Text) + (Val(txtCrate.Text) * Val(txtSRatePer3.Text) / 100), "#0.00")
                    If Val(txtSRatePer4.Text) > 0 Then txtSRate4.Text = Format(Val(txtCrate.Text) + (Val(txtCrate.Text) * Val(txtSRatePer4.Text) / 100), "#0.00")
                    If Val(txtSRatePer5.Text) > 0 Then txtSRate5.Text = Format(Val(txtCrate.Text) + (Val(txtCrate.Text) * Val(txtSRatePer5.Text) / 100), "#0.00")
                ' An MRP of 200 at 10 percent gives 180.00.
                Case 2
                    ''MRP
                    If Val(txtSRatePer1.Text) > 0 Then txtSRate1.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSRatePer1.Text) / 100), "#0.00")
                    If Val(txtSRatePer2.Text) > 0 Then txtSRate2.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSRatePer2.Text) / 100), "#0.00")
                    If Val(txtSRatePer3.Text) > 0 Then txtSRate3.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSRatePer3.Text) / 100), "#0.00")
                    If Val(txtSRatePer4.Text) > 0 Then txtSRate4.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSRatePer4.Text) / 100), "#0.00")
                    If Val(txtSRatePer5.Text) > 0 Then txtSRate5.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSRatePer5.Text) / 100), "#0.00")
                ' Marks up the tax-inclusive cost from the first block. A cost of 118 at 10
                ' percent gives 129.80.
                Case 1
                    If Val(txtSRatePer1.Text) > 0 Then txtSRate1.Text = Format(Val(dblCost) + (Val(dblCost) * Val(txtSRatePer1.Text) / 100), "#0.00")
                    If Val(txtSRatePer2.Text) > 0 Then txtSRate2.Text = Format(Val(dblCost) + (Val(dblCost) * Val(txtSRatePer2.Text) / 100), "#0.00")
                    If Val(txtSRatePer3.Text) > 0 Then txtSRate3.Text = Format(Val(dblCost) + (Val(dblCost) * Val(txtSRatePer3.Text) / 100), "#0.00")
                    If Val(txtSRatePer4.Text) > 0 Then txtSRate4.Text = Format(Val(dblCost) + (Val(dblCost) * Val(txtSRatePer4.Text) / 100), "#0.00")
                    If Val(txtSRatePer5.Text) > 0 Then txtSRate5.Text = Format(Val(dblCost) + (Val(dblCost) * Val(txtSRatePer5.Text) / 100), "#0.00")
            End Select
            ' The net rate is written a second time. For mode 0 and for exclusive purchase, it
            ' becomes the typed purchase text without formatting, replacing the formatted copy
            ' from the first block.
            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                txtCrate.Text = txtPrate.Text
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 1 Then
                If blnRateInclusivePurchase Then
                    txtCrate.Text = Format(Val(GetRateExclusive(Val(txtPrate.Text), VATper, 0, 0, 0, 0)), DCSApp.GBizAmt)
                Else
                    txtCrate.Text = txtPrate.Text
                End If
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                If blnRateInclusivePurchase Then
                    txtCrate.Text = Format(Val(GetRateExclusive(Val(txtPrate.Text), IGSTTaxPer, 0, 0, 0, 0)), DCSApp.GBizAmt)
                Else
                    txtCrate.Text = txtPrate.Text
                End If
            End If
        Catch ex As Exception
            ' Unlike the first block, errors here are shown to the user.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Packet version of calculateRate, driven by the packet boxes and cmbPacketPriceListPer. It
    ''' writes the same txtTaxInclusiveRate box, so whichever routine ran last decides what that box
    ''' shows.
    ''' </summary>
    Private Sub calculatePacketRate()
        Dim dblCost As Double = 0
        Dim dblCRate As Double = 0
        Dim dblTax As Double = 0
        If DCSApp.IntTaxmodeNONEVATGST = 1 Then
            dblTax = VATper
        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            dblTax = IGSTTaxPer
        End If

        Try
            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                dblCost = Val(txtPacketPrate.Text)
                dblCRate = Val(txtPacketPrate.Text)
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Or DCSApp.IntTaxmodeNONEVATGST = 1 Then
                '' Inclusive
                If blnRateInclusivePurchase Then
                    ' The inclusive packet rate is the cost, and its rounded tax-exclusive value
                    ' is the net rate.
                    dblCRate = CDbl(Format(Val(GetRateExclusive((Val(txtPacketPrate.Text)), dblTax, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    dblCost = Val(txtPacketPrate.Text)
                Else
                    dblCRate = Val(txtPacketPrate.Text)
                    ' An exclusive packet rate gets tax added. For example, 500 at 5 percent gives
                    ' a cost of 525.
                    dblCost = Val(txtPacketPrate.Text) + ((Val(txtPacketPrate.Text) * dblTax) / 100)
                End If
            End If
            ' If this block throws, the error is dropped and both boxes keep their earlier text.
            txtTaxInclusiveRate.Text = Format(dblCost, DCSApp.GBizAmt)
            txtPacketCrate.Text = Format(dblCRate, DCSApp.GBizAmt)
        Catch ex As Exception

        End Try
        Try
            Select Case cmbPacketPriceListPer.SelectedIndex
                ' Unlike the piece routine, all five rates are written whatever their percentage,
                ' so a blank percentage makes a rate equal to its base.
                Case 0
                    ''Cost From Manue
                    txtPacketSrate1.Text = Format(Val(txtPacketPrate.Text) + (Val(txtPacketPrate.Text) * Val(txtPacketSrate1Per.Text) / 100), "#0.00")
                    txtPacketSrate2.Text = Format(Val(txtPacketPrate.Text) + (Val(txtPacketPrate.Text) * Val(txtPacketSrate2Per.Text) / 100), "#0.00")
                    txtPacketSrate3.Text = Format(Val(txtPacketPrate.Text) + (Val(txtPacketPrate.Text) * Val(txtPacketSrate3Per.Text) / 100), "#0.00")
                    txtPacketSrate4.Text = Format(Val(txtPacketPrate.Text) + (Val(txtPacketPrate.Text) * Val(txtPacketSrate4Per.Text) / 100), "#0.00")
                    txtPacketSrate5.Text = Format(Val(txtPacketPrate.Text) + (Val(txtPacketPrate.Text) * Val(txtPacketSrate5Per.Text) / 100), "#0.00")
                    ' A non-zero txtPacketPer, negative included, also replaces the packet MRP
                    ' with a markup of the same base. For example, 100 at 20 gives an MRP of
                    ' 120.00.
                    If Val(txtPacketPer.Text) <> 0 Then txtPacketMRP.Text = Format(Val(txtPacketPrate.Text) + (Val(txtPacketPrate.Text) * Val(txtPacketPer.Text) / 100), "#0.00")
                Case 3
                    ''Clong Rate
                    txtPacketSrate1.Text = Format(Val(txtPacketCrate.Text) + (Val(txtPacketCrate.Text) * Val(txtPacketSrate1Per.Text) / 100), "#0.00")
                    txtPacketSrate2.Text = Format(Val(txtPacketCrate.Text) + (Val(txtPacketCrate.Text) * Val(txtPacketSrate2Per.Text) / 100), "#0.00")
                    txtPacketSrate3.Text = Format(Val(txtPacketCrate.Text) + (Val(txtPacketCrate.Text) * Val(txtPacketSrate3Per.Text) / 100), "#0.00")
                    txtPacketSrate4.Text = Format(Val(txtPacketCrate.Text) + (Val(txtPacketCrate.Text) * Val(txtPacketSrate4Per.Text) / 100), "#0.00")
                    txtPacketSrate5.Text = Format(Val(txtPacketCrate.Text) + (Val(txtPacketCrate.Text) * Val(txtPacketSrate5Per.Text) / 100), "#0.00")
                    ' Here the MRP is marked up from the packet net rate, which the first block
                    ' formatted.
                    If Val(txtPacketPer.Text) <> 0 Then txtPacketMRP.Text = Format(Val(txtPacketCrate.Text) + (Val(txtPacketCrate.Text) * Val(txtPacketPer.Text) / 100), "#0.00")
                ' txtPacketMRP is both the base and a target here. The five rates and the new MRP
                ' are all taken from dblPacketMRPBase, the MRP as last entered. For example, an MRP of 200 with rate percentage 10 and
                ' txtPacketPer 10 gives a rate of 180.00 and a new MRP of 180.00. A second run
                ' starts from 200 again unless the MRP has been edited.
                Case 2
                    ''MRP
                    If txtPacketMRP.Text <> strPacketMRPLast Then dblPacketMRPBase = Val(txtPacketMRP.Text)
                    txtPacketSrate1.Text = Format(dblPacketMRPBase - (dblPacketMRPBase * Val(txtPacketSrate1Per.Text) / 100), "#0.00")
                    txtPacketSrate2.Text = Format(dblPacketMRPBase - (dblPacketMRPBase * Val(txtPacketSrate2Per.Text) / 100), "#0.00")
                    txtPacketSrate3.Text = Format(dblPacketMRPBase - (dblPacketMRPBase * Val(txtPacketSrate3Per.Text) / 100), "#0.00")
                    txtPacketSrate4.Text = Format(dblPacketMRPBase - (dblPacketMRPBase * Val(txtPacketSrate4Per.Text) / 100), "#0.00")
                    txtPacketSrate5.Text = Format(dblPacketMRPBase - (dblPacketMRPBase * Val(txtPacketSrate5Per.Text) / 100), "#0.00")
                    ' This line discounts the MRP base, so repeated calls give the same MRP.
                    If Val(txtPacketPer.Text) <> 0 Then txtPacketMRP.Text = Format(dblPacketMRPBase - (dblPacketMRPBase * Val(txtPacketPer.Text) / 100), "#0.00")
                    ' This is stored even when txtPacketPer is 0 and the MRP was not rewritten, so
                    ' the next run sees an unedited box and keeps the same base.
                    strPacketMRPLast = txtPacketMRP.Text
                ' Uses the tax-inclusive packet cost as the base for both the five rates and the
                ' MRP.
                Case 1
                    ''list price
                    txtPacketSrate1.Text = Format(Val(dblCost) + ((Val(dblCost) * Val(txtPacketSrate1Per.Text)) / 100), "#0.00")
                    txtPacketSrate2.Text = Format(Val(dblCost) + ((Val(dblCost) * Val(txtPacketSrate2Per.Text)) / 100), "#0.00")
                    txtPacketSrate3.Text = Format(Val(dblCost) + ((Val(dblCost) * Val(txtPacketSrate3Per.Text)) / 100), "#0.00")
                    txtPacketSrate4.Text = Format(Val(dblCost) + ((Val(dblCost) * Val(txtPacketSrate4Per.Text)) / 100), "#0.00")
                    txtPacketSrate5.Text = Format(Val(dblCost) + ((Val(dblCost) * Val(txtPacketSrate5Per.Text)) / 100), "#0.00")
                    If Val(txtPacketPer.Text) <> 0 Then txtPacketMRP.Text = Format(Val(dblCost) + ((Val(dblCost) * Val(txtPacketPer.Text)) / 100), "#0.00")
            End Select
            ' The packet net rate is rewritten here just as in the piece routine: the raw purchase
            ' text unless purchase rates include tax.
            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                txtPacketCrate.Text = txtPacketPrate.Text
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 1 Then
                If blnRateInclusivePurchase Then
                    txtPacketCrate.Text = Format(Val(GetRateExclusive((Val(txtPacketPrate.Text)), VATper, 0, 0, 0, 0)), DCSApp.GBizAmt)
                Else
                    txtPacketCrate.Text = txtPacketPrate.Text
                End If
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                If blnRateInclusivePurchase Then
                    txtPacketCrate.Text = Format(Val(GetRateExclusive((Val(txtPacketPrate.Text)), IGSTTaxPer, 0, 0, 0, 0)), DCSApp.GBizAmt)
                Else
                    txtPacketCrate.Text = txtPacketPrate.Text
                End If
            End If
        Catch ex As Exception
            ' Errors from the rate and MRP block are reported with the product name as the
            ' caption.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
