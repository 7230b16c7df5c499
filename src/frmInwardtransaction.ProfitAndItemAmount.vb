' Builds two money summaries for the inward transaction form from grid and text box values.
' calculateBillProfit totals every line of the DGVItem grid, counting free quantity with the
' billed quantity, and writes cost, profit, sales-rate, MRP and purchase totals as label/value
' rows into dgvBillProfit. calcItemAmount works on the item being entered: it reads tax settings
' from fixed rows of dgvItemMaster, applies rate, item and tax steps to the quantity and rate text
' boxes, shows the net amount, returns a per-unit cost rate and then calls CALCTOTAL. Both methods
' store intermediate results in form-level fields shared with the rest of the class.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BarcodeFree
Imports BarcodeFree.ErrorCorrectLevel
Imports BarcodeFree.BarcodeType
Imports BarcodeFree.Code128CodeType
Imports BarcodeFree.ITFCodeLengthType

Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.QRCodeEncoder


Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column indexes into DGVItem that calculateBillProfit reads for the third to fifth sales
    ''' rates, the MRP and the purchase rate.
    ''' </summary>
    Private Const cSRate3 As Integer = 22
    Private Const cSRate4 As Integer = 24
    Private Const cSRate5 As Integer = 26
    Private Const cMRP As Integer = 27
    Private Const cPrate As Integer = 37

    ''' <summary>
    ''' Each total is quantity-weighted over all rows, and the dgvBillProfit rows are rebuilt from
    ''' scratch on every call.
    ''' </summary>
    Private Sub calculateBillProfit()
        Dim ctr As Integer
        Dim maRate As Double
        Dim pRate As Double
        Dim dblMrp As Double
        Dim dbltmpCostValue As Double
        Dim dblItemQty As Double
        Dim TotalQty As Double
        Try
            ' The sales-rate totals are form fields, so they are zeroed here to keep earlier calls
            ' from adding into this one; the other sums are locals that start at zero.
            MRatevalue1 = 0
            MRatevalue2 = 0
            MRatevalue3 = 0
            MRatevalue4 = 0
            MRatevalue5 = 0
            For ctr = 0 To DGVItem.Rows.Count - 1
                dblItemQty = Val(DGVItem.Item(cQty, ctr).Value)
                ' Free units count toward every value, so a row with quantity 10, free 2 and rate
                ' 5 adds 12 × 5 = 60 to the rate total.
                TotalQty = Val(DGVItem.Item(cQty, ctr).Value) + Val(DGVItem.Item(cFree, ctr).Value)

                dblMrp += Val(TotalQty * Val(DGVItem.Item(cMRP, ctr).Value))
                pRate += Val(TotalQty * Val(DGVItem.Item(cPrate, ctr).Value))
                maRate += Val(TotalQty * Val(DGVItem.Item(cCRateWithTax, ctr).Value))
                dbltmpCostValue += Val(TotalQty * Val(DGVItem.Item(cRate, ctr).Value))
                MRatevalue1 += Val(TotalQty * Val(DGVItem.Item(cSRate1, ctr).Value))
                MRatevalue2 += Val(TotalQty * Val(DGVItem.Item(cSRate2, ctr).Value))
                MRatevalue3 += Val(TotalQty * Val(DGVItem.Item(cSRate3, ctr).Value))
                MRatevalue4 += Val(TotalQty * Val(DGVItem.Item(cSRate4, ctr).Value))
                MRatevalue5 += Val(TotalQty * Val(DGVItem.Item(cSRate5, ctr).Value))
            Next
            ' Rows are cleared before being added, so an exception in the loop leaves the previous
            ' summary in place, while one raised below leaves only the rows added up to that
            ' point.
            dgvBillProfit.Rows.Clear()
            Dim strRow() As String

            strRow = {"Cost Value Of Goods ", Format(Val(maRate), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)
            ' The rate total minus the cost-with-tax total, so rates of 5 and 4 on 12 units give
            ' 60 − 48 = 12.
            strRow = {"Profit Based on CostRate ", Format(Val(dbltmpCostValue - maRate), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)
            strRow = {"Profit Based on Purchase Rate ", Format(Val(dbltmpCostValue - pRate), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)

            strRow = {"Sales Rate 1 Total", Format(Val(MRatevalue1), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)
            strRow = {"Sales Rate 2 Total", Format(Val(MRatevalue2), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)
            strRow = {"Sales Rate 3 Total", Format(Val(MRatevalue3), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)
            strRow = {"Sales Rate 4 Total", Format(Val(MRatevalue4), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)
            strRow = {"Sales Rate 5 Total", Format(Val(MRatevalue5), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)

            strRow = {"MRP Value", Format(Val(dblMrp), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)
            strRow = {"Actual Cost Value", Format(Val(maRate), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)
            strRow = {"Purchase Value", Format(Val(pRate), DCSApp.GBizAmt)}
            Me.dgvBillProfit.Rows.Add(strRow)
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0 without calculating when dgvItemMaster has fewer than 7 rows, and also returns 0
    ''' if an exception is raised before the last step.
    ''' </summary>
    Public Function calcItemAmount() As Double
        Dim dblCostrate As Double = 0
        Try
            dblCostrate = 0
            If dgvItemMaster.Rows.Count < 7 Then
                dblCostrate = 0
                Exit Function
            End If
            dgvItemMaster.ColumnCount = 2
            ' Row 11 holds the tax percentage in column 1; with 11 or fewer rows, dblTaxPer keeps
            ' whatever value it already had.
            If dgvItemMaster.Rows.Count > 11 Then
                dblTaxPer = Val(dgvItemMaster.Item(1, 11).Value)
            End If


            dblItemDiscper = Val(txtItemDiscPer.Text)
            dblQty = Val(txtQty.Text)
            DblRate = Val(txtrate.Text)
            dblGrossValue = Val(txtQty.Text) * Val(txtrate.Text)
            DblRateAfterRDiscount = DblRate - Val(DblRate) * Val(txtRateDiscPer.Text) / 100

            ' When row 12 holds 1, the discounted rate is passed through GetRateExclusive with the
            ' tax percentage; any other value uses the discounted rate as it is.
            If dgvItemMaster.Rows.Count > 12 AndAlso Val(dgvItemMaster.Item(1, 12).Value) = 1 Then
                DblRateExclusive = GetRateExclusive(DblRateAfterRDiscount, dblTaxPer, 0, 0, 0, 0)
            Else
                DblRateExclusive = DblRateAfterRDiscount
            End If
            dblGrossValueExclusive = DblRateExclusive * dblQty
            dblGrossValueAfterRateDiscount = dblGrossValueExclusive
            ' A discount percentage takes precedence, and the flat discount amount is used only
            ' when the percentage is zero or less.
            If dblItemDiscper > 0 Then
                dbltaxableValueAfterItemDiscount = dblGrossValueExclusive - (dblGrossValueExclusive * dblItemDiscper / 100)
            ElseIf Val(txtItemDiscAmount.Text) > 0 Then
                dbltaxableValueAfterItemDiscount = dblGrossValueExclusive - txtItemDiscAmount.Text
            Else
                dbltaxableValueAfterItemDiscount = dblGrossValueExclusive
            End If

            ' Tax is charged on the value after the item discount. Example: qty 10, rate 100, rate
            ' discount 10% gives 90 and 900; a 5% item discount gives 855; 12% tax gives 102.6 and
            ' a net of 957.6.
            dbltaxAmount = dbltaxableValueAfterItemDiscount * dblTaxPer / 100

            dblInetamount = dbltaxAmount + dbltaxableValueAfterItemDiscount

            txtNetAmount.Text = FormatAmt(dblInetamount, "")

            Dim intMRP As Double = DblRateExclusive
            ' The slab rate is looked up from the tax-exclusive rate and written back to row 11
            ' only after this call's tax is computed, so a changed rate takes effect on the next
            ' call.
            If txtTaxPer.Tag <> "" Then
                txtTaxPer.Text = getSlabbasedTaxRate(txtTaxPer.Tag.ToString, Val(intMRP))
                dgvItemMaster.Item(1, 11).Value = txtTaxPer.Text.ToString
                dgvItemMaster.Item(0, 11).Value = "Tax%:" + txtTaxPer.Text.ToString
            End If
            ' Spreads the net over billed plus free units: 957.6 over 10 + 2 units gives 79.8.
            ' With both at zero, the Double division gives NaN or infinity instead of raising an
            ' error.
            dblCostrate = dblInetamount / (Val(txtQty.Text) + Val(txtFree.Text))
            CALCTOTAL()
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
        Return dblCostrate
    End Function


End Class
