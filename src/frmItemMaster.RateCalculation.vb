' Derives a purchase rate, five sales rates and the MRP in both tax-exclusive and tax-inclusive
' form, and shows them in the dgvRateWithTax grid. calculateRate reads the entered purchase rate,
' MRP and markup percentages. It then fills each sales-rate box whose percentage is positive,
' using the base chosen in cmbPrate. Finally it splits every rate into exclusive and inclusive
' amounts using the tax percentage MPaxper and the mblnPurchaseInclusive and mblnSalesInclusive
' flags. The three event handlers only rerun that calculation, so every run starts again from the
' current text boxes.
Partial Public Class frmItemMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every value is rebuilt on each call from locals that start at zero, so a tax mode other than
    ''' 0, 1 or 2 leaves the purchase and sales amounts in the grid at zero.
    ''' </summary>
    Private Sub calculateRate()
        Dim prate As Double = 0
        Dim prateinc As Double = 0
        Dim prateexcl As Double = 0
        Dim SRate1 As Double = 0
        Dim SRate1Incl As Double = 0
        Dim SRate2 As Double = 0
        Dim SRate2Incl As Double = 0
        Dim SRate3 As Double = 0
        Dim SRate3Incl As Double = 0
        Dim SRate4 As Double = 0
        Dim SRate4Incl As Double = 0
        Dim SRate5 As Double = 0
        Dim SRate5Incl As Double = 0
        Dim MRP As Double = 0
        Dim MRPIncl As Double = 0

        Try
            ' Mode 0 applies no tax split, so the entered purchase rate serves as both the
            ' exclusive and the inclusive figure.
            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                prate = Val(txtPrate.Text)
                prateinc = Val(txtPrate.Text)
                prateexcl = Val(txtPrate.Text)
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Or DCSApp.IntTaxmodeNONEVATGST = 1 Then

                ' When the purchase rate was entered tax-inclusive, the exclusive figure comes
                ' from GetRateExclusive with the tax percentage. The Format and CDbl pair rounds
                ' it to the business amount pattern, so the grid and the case 3 markups use the
                ' rounded value.
                If mblnPurchaseInclusive = True Then
                    prate = CDbl(Format(Val(GetRateExclusive((Val(txtPrate.Text)), MPaxper, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    prateexcl = CDbl(Format(Val(GetRateExclusive((Val(txtPrate.Text)), MPaxper, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    prateinc = Val(txtPrate.Text)
                Else
                    prate = Val(txtPrate.Text)
                    prateexcl = Val(txtPrate.Text)
                    ' Example: a rate of 100 with MPaxper 18 gives 100 + 1800/100 = 118.
                    prateinc = Val(txtPrate.Text) + ((Val(txtPrate.Text)) * MPaxper) / 100
                End If
            End If
            ' The combo picks the base for the markups: index 0 uses the raw entered rate, 1 the
            ' inclusive purchase rate, 2 the MRP (the percentage is subtracted) and 3 the
            ' exclusive purchase rate. A percentage of zero or less leaves that sales box as
            ' typed, and any other index changes no box.
            Select Case cmbPrate.SelectedIndex
                Case 0
                    If Val(txtSRate1Per.Text) > 0 Then
                        ' Example: a purchase rate of 100 and 20 percent gives 120.00. Case 0
                        ' reads the text directly, so with an inclusive purchase rate it marks up
                        ' the inclusive figure, while case 3 marks up the exclusive one.
                        txtSRate1.Text = Format(Val(txtPrate.Text) + ((Val(txtPrate.Text) * Val(txtSRate1Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate2Per.Text) > 0 Then
                        txtSRate2.Text = Format(Val(txtPrate.Text) + ((Val(txtPrate.Text) * Val(txtSRate2Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate3Per.Text) > 0 Then
                        txtSRate3.Text = Format(Val(txtPrate.Text) + ((Val(txtPrate.Text) * Val(txtSRate3Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate4Per.Text) > 0 Then
                        txtSRate4.Text = Format(Val(txtPrate.Text) + ((Val(txtPrate.Text) * Val(txtSRate4Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate5Per.Text) > 0 Then
                        txtSRate5.Text = Format(Val(txtPrate.Text) + ((Val(txtPrate.Text) * Val(txtSRate5Per.Text)) / 100), "#0.00")
                    End If
                Case 3
                    If Val(txtSRate1Per.Text) > 0 Then
                        txtSRate1.Text = Format(Val(prate) + ((Val(prate) * Val(txtSRate1Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate2Per.Text) > 0 Then
                        txtSRate2.Text = Format(Val(prate) + ((Val(prate) * Val(txtSRate2Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate3Per.Text) > 0 Then
                        txtSRate3.Text = Format(Val(prate) + ((Val(prate) * Val(txtSRate3Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate4Per.Text) > 0 Then
                        txtSRate4.Text = Format(Val(prate) + ((Val(prate) * Val(txtSRate4Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate5Per.Text) > 0 Then
                        txtSRate5.Text = Format(Val(prate) + ((Val(prate) * Val(txtSRate5Per.Text)) / 100), "#0.00")
                    End If
                Case 2
                    If Val(txtSRate1Per.Text) > 0 Then
                        ' Example: an MRP of 200 with 10 percent gives 200 - 20 = 180.00, a
                        ' discount below MRP rather than a markup.
                        txtSRate1.Text = Format(Val(txtMRP.Text) - ((Val(txtMRP.Text) * Val(txtSRate1Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate2Per.Text) > 0 Then
                        txtSRate2.Text = Format(Val(txtMRP.Text) - ((Val(txtMRP.Text) * Val(txtSRate2Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate3Per.Text) > 0 Then
                        txtSRate3.Text = Format(Val(txtMRP.Text) - ((Val(txtMRP.Text) * Val(txtSRate3Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate4Per.Text) > 0 Then
                        txtSRate4.Text = Format(Val(txtMRP.Text) - ((Val(txtMRP.Text) * Val(txtSRate4Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate5Per.Text) > 0 Then
                        txtSRate5.Text = Format(Val(txtMRP.Text) - ((Val(txtMRP.Text) * Val(txtSRate5Per.Text)) / 100), "#0.00")
                    End If
                Case 1
                    If Val(txtSRate1Per.Text) > 0 Then
                        txtSRate1.Text = Format(Val(prateinc) + ((Val(prateinc) * Val(txtSRate1Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate2Per.Text) > 0 Then
                        txtSRate2.Text = Format(Val(prateinc) + ((Val(prateinc) * Val(txtSRate2Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate3Per.Text) > 0 Then
                        txtSRate3.Text = Format(Val(prateinc) + ((Val(prateinc) * Val(txtSRate3Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate4Per.Text) > 0 Then
                        txtSRate4.Text = Format(Val(prateinc) + ((Val(prateinc) * Val(txtSRate4Per.Text)) / 100), "#0.00")
                    End If
                    If Val(txtSRate5Per.Text) > 0 Then
                        txtSRate5.Text = Format(Val(prateinc) + ((Val(prateinc) * Val(txtSRate5Per.Text)) / 100), "#0.00")
                    End If
            End Select

            ' The sales rates are read back from the text boxes after the markup step, so both
            ' computed rates and manually typed rates get split.
            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                SRate1 = Val(txtSRate1.Text)
                SRate1Incl = Val(txtSRate1.Text)
                SRate2 = Val(txtSRate2.Text)
                SRate2Incl = Val(txtSRate2.Text)
                SRate3 = Val(txtSRate3.Text)
                SRate3Incl = Val(txtSRate3.Text)
                SRate4 = Val(txtSRate4.Text)
                SRate4Incl = Val(txtSRate4.Text)
                SRate5 = Val(txtSRate5.Text)
                SRate5Incl = Val(txtSRate5.Text)
                MRP = Val(txtMRP.Text)
                MRPIncl = Val(txtMRP.Text)
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Or DCSApp.IntTaxmodeNONEVATGST = 1 Then

                ' mblnSalesInclusive is separate from mblnPurchaseInclusive, so the purchase rate
                ' and the sales rates can be split in opposite directions; the MRP follows the
                ' sales flag.
                If mblnSalesInclusive = True Then
                    SRate1 = CDbl(Format(Val(GetRateExclusive(Val(Val(txtSRate1.Text)), MPaxper, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    SRate1Incl = Val(txtSRate1.Text)
                    SRate2 = CDbl(Format(Val(GetRateExclusive(Val(Val(txtSRate2.Text)), MPaxper, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    SRate2Incl = Val(txtSRate2.Text)
                    SRate3 = CDbl(Format(Val(GetRateExclusive(Val(Val(txtSRate3.Text)), MPaxper, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    SRate3Incl = Val(txtSRate3.Text)
                    SRate4 = CDbl(Format(Val(GetRateExclusive(Val(Val(txtSRate4.Text)), MPaxper, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    SRate4Incl = Val(txtSRate4.Text)
                    SRate5 = CDbl(Format(Val(GetRateExclusive(Val(Val(txtSRate5.Text)), MPaxper, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    SRate5Incl = Val(txtSRate5.Text)
                    MRP = CDbl(Format(Val(GetRateExclusive(Val(Val(txtMRP.Text)), MPaxper, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    MRPIncl = Val(txtMRP.Text)
                Else
                    SRate1 = Val(txtSRate1.Text)
                    ' Example: a sales rate of 120 at 18 percent gives 120 + 21.6 = 141.6.
                    SRate1Incl = Val(txtSRate1.Text) + ((Val(txtSRate1.Text)) * MPaxper) / 100
                    SRate2 = Val(txtSRate2.Text)
                    SRate2Incl = Val(txtSRate2.Text) + ((Val(txtSRate2.Text)) * MPaxper) / 100
                    SRate3 = Val(txtSRate3.Text)
                    SRate3Incl = Val(txtSRate3.Text) + ((Val(txtSRate3.Text)) * MPaxper) / 100
                    SRate4 = Val(txtSRate4.Text)
                    SRate4Incl = Val(txtSRate4.Text) + ((Val(txtSRate4.Text)) * MPaxper) / 100
                    SRate5 = Val(txtSRate5.Text)
                    SRate5Incl = Val(txtSRate5.Text) + ((Val(txtSRate5.Text)) * MPaxper) / 100
                    MRP = Val(txtMRP.Text)
                    MRPIncl = Val(txtMRP.Text) + ((Val(txtMRP.Text)) * MPaxper) / 100
                End If
            End If
            ' The columns are recreated on every run, so any column setup made to this grid
            ' elsewhere is replaced each time.
            dgvRateWithTax.Rows.Clear()
            dgvRateWithTax.Columns.Clear()
            dgvRateWithTax.Columns.Add("Rate", "Rate")
            dgvRateWithTax.Columns.Add("ExclRate", "ExclRate")
            dgvRateWithTax.Columns.Add("InclRate", "InclRate")
            dgvRateWithTax.Rows.Clear()
            dgvRateWithTax.Columns("Rate").Width = 50
            dgvRateWithTax.Columns("ExclRate").Width = 75
            dgvRateWithTax.Columns("InclRate").Width = 75
            ' The purchase row is added on every run, unlike the price-list rows below it.
            dgvRateWithTax.Rows.Add("PRate", Format(prateexcl, DCSApp.GBizAmt), Format(prateinc, DCSApp.GBizAmt))
            ' Pricelist rows 0 to 4 line up with sales rates 1 to 5. A value of 1 in column 2
            ' shows the row, and column 0 supplies its label.
            If Val(DCSApp.Pricelist(0, 2)) = 1 Then dgvRateWithTax.Rows.Add(DCSApp.Pricelist(0, 0).ToString, Format(SRate1, DCSApp.GBizAmt), Format(SRate1Incl, DCSApp.GBizAmt))
            If Val(DCSApp.Pricelist(1, 2)) = 1 Then dgvRateWithTax.Rows.Add(DCSApp.Pricelist(1, 0).ToString, Format(SRate2, DCSApp.GBizAmt), Format(SRate2Incl, DCSApp.GBizAmt))
            If Val(DCSApp.Pricelist(2, 2)) = 1 Then dgvRateWithTax.Rows.Add(DCSApp.Pricelist(2, 0).ToString, Format(SRate3, DCSApp.GBizAmt), Format(SRate3Incl, DCSApp.GBizAmt))
            If Val(DCSApp.Pricelist(3, 2)) = 1 Then dgvRateWithTax.Rows.Add(DCSApp.Pricelist(3, 0).ToString, Format(SRate4, DCSApp.GBizAmt), Format(SRate4Incl, DCSApp.GBizAmt))
            If Val(DCSApp.Pricelist(4, 2)) = 1 Then dgvRateWithTax.Rows.Add(DCSApp.Pricelist(4, 0).ToString, Format(SRate5, DCSApp.GBizAmt), Format(SRate5Incl, DCSApp.GBizAmt))
            ' Row 5 supplies the MRP label, and this row is added without checking its column 2
            ' flag.
            dgvRateWithTax.Rows.Add(DCSApp.Pricelist(5, 0).ToString, Format(MRP, DCSApp.GBizAmt), Format(MRPIncl, DCSApp.GBizAmt))

            ' These boxes get CStr of the raw doubles rather than the GBizAmt format, so an
            ' unrounded inclusive amount such as 141.6 or a long fraction appears as is.
            txtPrateIncl.Text = CStr(prateinc)
            txtPrateExcl.Text = CStr(prateexcl)
        Catch ex As Exception
            ' Any exception stops the update partway. Changes already made to the boxes and the
            ' grid stay, and the message is shown under the product name from settings.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every keystroke in the MRP box; calculateRate never writes txtMRP, so this handler
    ''' does not trigger itself again.
    ''' </summary>
    Private Sub txtMRP_TextChanged(sender As Object, e As EventArgs) Handles txtMRP.TextChanged
        calculateRate()
    End Sub

    ''' <summary>
    ''' Because recalculation happens on focus loss rather than on selection change, a newly chosen
    ''' base only takes effect once the user leaves the combo.
    ''' </summary>
    Private Sub cmbPrate_LostFocus(sender As Object, e As EventArgs) Handles cmbPrate.LostFocus
        calculateRate()
    End Sub

    ''' <summary>
    ''' Recalculates when the HSN combo is clicked, so the grid reflects whatever MPaxper holds at
    ''' that moment.
    ''' </summary>
    Private Sub cmbHSN_Click(sender As Object, e As EventArgs) Handles cmbHSN.Click
        calculateRate()
    End Sub
End Class
