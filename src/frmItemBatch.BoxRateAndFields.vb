' Recalculates a box's cost rate, tax-inclusive rate, five sale rates and MRP from the box
' purchase rate, the tax mode and a chosen price-list basis, and wires the form's rate boxes to
' the routines that recompute them. Each TextChanged or SelectedIndexChanged handler recalculates
' only when its own control has focus, so text written by the calculations does not set off
' further recalculation. The MRP-based basis keeps its starting MRP in dblBoxMRPBase and the text
' it last wrote in strBoxMRPLast across calls. Other handlers move between tabs on Enter, load
' batch details from the search grid or the batch button, and copy unit rates into the packet
' fields.
Partial Public Class frmItemBatch
    Inherits System.Windows.Forms.Form

    ' The box MRP entered before the MRP-based discount, and the text that the discount last wrote.
    Private dblBoxMRPBase As Double = 0
    ''' <summary>
    ''' VB string comparison treats Nothing as an empty string, so the first MRP-basis call reloads
    ''' the base unless the box MRP is empty; in that case the base stays 0, which equals Val of the
    ''' empty text anyway.
    ''' </summary>
    Private strBoxMRPLast As String = Nothing
#Region "User Functions..."



 
    ''' <summary>
    ''' Works in two stages: first it derives the tax-inclusive rate and box C-rate from
    ''' txtBoxPrate; then it fills the sale rates, and possibly the MRP, from the basis picked in
    ''' cmbBoxPriceliSt. Errors in the first stage are swallowed silently, while errors in the
    ''' second stage are shown in a message box.
    ''' </summary>
    Private Sub calculateBoxRate()
        Dim rateBR As Double = 0
        Dim crateBR As Double = 0
        Dim vatTaxPer As Double = 0

        ' Tax mode 1 takes VATper and mode 2 takes IGSTTaxPer; any other mode leaves the
        ' percentage at 0.
        If DCSApp.IntTaxmodeNONEVATGST = 1 Then
            vatTaxPer = VATper
        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            vatTaxPer = IGSTTaxPer
        End If
        Try
            'Purchase Rate= rate,C-Rate = Crate



            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                ' With no tax, both the rate and the C-rate are simply the entered purchase rate.
                ' A tax mode outside 0 to 2 leaves both at 0.
                rateBR = Val(txtBoxPrate.Text)
                crateBR = Val(txtBoxPrate.Text)
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Or DCSApp.IntTaxmodeNONEVATGST = 1 Then
                If blnRateInclusivePurchase = True Then
                    ' For a tax-inclusive purchase rate, the C-rate is the value from
                    ' GetRateExclusive, rounded by formatting with GBizAmt and converting back to
                    ' a Double, while the rate stays as entered.
                    crateBR = CDbl(Format(Val(GetRateExclusive(Val(txtBoxPrate.Text), vatTaxPer, 0, 0, 0, 0)), DCSApp.GBizAmt))
                    rateBR = Val(txtBoxPrate.Text)
                Else
                    crateBR = Val(txtBoxPrate.Text)
                    ' For a tax-exclusive purchase rate, the tax is added on top of it: 100 at 5%
                    ' gives a rate of 105 and a C-rate of 100.
                    rateBR = Val(txtBoxPrate.Text) + (Val(txtBoxPrate.Text) * vatTaxPer / 100)
                End If
            End If
            txtTaxInclusiveRate.Text = Format(rateBR, DCSApp.GBizAmt)
            ' Setting txtBoxCrate raises its TextChanged event, but that handler only recalculates
            ' when txtBoxCrate has focus.
            txtBoxCrate.Text = Format(crateBR, DCSApp.GBizAmt)
        Catch ex As Exception
        End Try
        Try
            'Calculate the SRates
            Select Case cmbBoxPriceliSt.SelectedIndex
                ' Fixed basis: each sale rate is the purchase rate marked up by its percentage, so
                ' 200 at 10% gives 220.00. The MRP is rewritten only when its percentage is not
                ' zero.
                Case 0
                    'Fixed
                    txtBoxSrate1.Text = Format(Val(txtBoxPrate.Text) + (Val(txtBoxPrate.Text) * Val(txtBoxSrate1Per.Text) / 100), "#0.00")
                    txtBoxSrate2.Text = Format(Val(txtBoxPrate.Text) + (Val(txtBoxPrate.Text) * Val(txtBoxSrate2Per.Text) / 100), "#0.00")
                    txtBoxSrate3.Text = Format(Val(txtBoxPrate.Text) + (Val(txtBoxPrate.Text) * Val(txtBoxSrate3Per.Text) / 100), "#0.00")
                    txtBoxSrate4.Text = Format(Val(txtBoxPrate.Text) + (Val(txtBoxPrate.Text) * Val(txtBoxSrate4Per.Text) / 100), "#0.00")
                    txtBoxSrate5.Text = Format(Val(txtBoxPrate.Text) + (Val(txtBoxPrate.Text) * Val(txtBoxSrate5Per.Text) / 100), "#0.00")
                    If Val(txtBoxMRPPer.Text) <> 0 Then
                        txtBoxMRP.Text = Format(Val(txtBoxPrate.Text) + (Val(txtBoxPrate.Text) * Val(txtBoxMRPPer.Text) / 100), "#0.00")
                    End If
                ' C-rate basis: this reads the txtBoxCrate text that the first stage has just
                ' written, so it marks up the tax-exclusive cost.
                Case 3  'Crate
                    txtBoxSrate1.Text = Format(Val(txtBoxCrate.Text) + (Val(txtBoxCrate.Text) * Val(txtBoxSrate1Per.Text) / 100), "#0.00")
                    txtBoxSrate2.Text = Format(Val(txtBoxCrate.Text) + (Val(txtBoxCrate.Text) * Val(txtBoxSrate2Per.Text) / 100), "#0.00")
                    txtBoxSrate3.Text = Format(Val(txtBoxCrate.Text) + (Val(txtBoxCrate.Text) * Val(txtBoxSrate3Per.Text) / 100), "#0.00")
                    txtBoxSrate4.Text = Format(Val(txtBoxCrate.Text) + (Val(txtBoxCrate.Text) * Val(txtBoxSrate4Per.Text) / 100), "#0.00")
                    txtBoxSrate5.Text = Format(Val(txtBoxCrate.Text) + (Val(txtBoxCrate.Text) * Val(txtBoxSrate5Per.Text) / 100), "#0.00")
                    If Val(txtBoxMRPPer.Text) <> 0 Then
                        txtBoxMRP.Text = Format(Val(txtBoxCrate.Text) + (Val(txtBoxCrate.Text) * Val(txtBoxMRPPer.Text) / 100), "#0.00")
                    End If
                Case 2  'MRP
                    ' The base is reloaded only when the MRP text differs from what this case last
                    ' wrote, that is, when the user has changed it. For example, MRP 100 at 10%
                    ' writes 90.00; on the next call the text still matches, so the base stays
                    ' 100.
                    If txtBoxMRP.Text <> strBoxMRPLast Then dblBoxMRPBase = Val(txtBoxMRP.Text)
                    ' Here the percentages are discounts off the MRP base, so 100 at 5% gives
                    ' 95.00.
                    txtBoxSrate1.Text = Format(dblBoxMRPBase - (dblBoxMRPBase * Val(txtBoxSrate1Per.Text) / 100), "#0.00")
                    txtBoxSrate2.Text = Format(dblBoxMRPBase - (dblBoxMRPBase * Val(txtBoxSrate2Per.Text) / 100), "#0.00")
                    txtBoxSrate3.Text = Format(dblBoxMRPBase - (dblBoxMRPBase * Val(txtBoxSrate3Per.Text) / 100), "#0.00")
                    txtBoxSrate4.Text = Format(dblBoxMRPBase - (dblBoxMRPBase * Val(txtBoxSrate4Per.Text) / 100), "#0.00")
                    txtBoxSrate5.Text = Format(dblBoxMRPBase - (dblBoxMRPBase * Val(txtBoxSrate5Per.Text) / 100), "#0.00")
                    If Val(txtBoxMRPPer.Text) <> 0 Then
                        ' The rates and the MRP are taken from the MRP base, so repeated calls
                        ' give the same MRP.
                        txtBoxMRP.Text = Format(dblBoxMRPBase - (dblBoxMRPBase * Val(txtBoxMRPPer.Text) / 100), "#0.00")
                    End If
                    ' The written text is recorded even when the MRP percentage is zero, so the
                    ' next call can tell whether the user has edited the MRP.
                    strBoxMRPLast = txtBoxMRP.Text
                ' Rate basis: this marks up the tax-inclusive rateBR. Only percentages above zero
                ' overwrite a sale rate, so a rate whose percentage is zero or blank keeps its
                ' previous value. Any other index, such as -1, changes none of the sale rates.
                Case 1
                    'on Rate
                    If Val(txtBoxSrate1Per.Text) > 0 Then
                        txtBoxSrate1.Text = Format(Val(rateBR) + (Val(rateBR) * Val(txtBoxSrate1Per.Text) / 100), "#0.00")
                    End If
                    If Val(txtBoxSrate2Per.Text) > 0 Then
                        txtBoxSrate2.Text = Format(Val(rateBR) + (Val(rateBR) * Val(txtBoxSrate2Per.Text) / 100), "#0.00")
                    End If
                    If Val(txtBoxSrate3Per.Text) > 0 Then
                        txtBoxSrate3.Text = Format(Val(rateBR) + (Val(rateBR) * Val(txtBoxSrate3Per.Text) / 100), "#0.00")
                    End If
                    If Val(txtBoxSrate4Per.Text) > 0 Then
                        txtBoxSrate4.Text = Format(Val(rateBR) + (Val(rateBR) * Val(txtBoxSrate4Per.Text) / 100), "#0.00")
                    End If
                    If Val(txtBoxSrate5Per.Text) > 0 Then
                        txtBoxSrate5.Text = Format(Val(rateBR) + (Val(rateBR) * Val(txtBoxSrate5Per.Text) / 100), "#0.00")
                    End If
            End Select

            'Calculate Box Crate
            If DCSApp.IntTaxmodeNONEVATGST = 0 Then
                ' The box C-rate is written again after the sale rates. With no tax, or with an
                ' exclusive purchase rate, the purchase text is copied exactly, without the
                ' GBizAmt formatting used in the first stage.
                txtBoxCrate.Text = txtBoxPrate.Text
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 1 Then
                If blnRateInclusivePurchase = True Then
                    txtBoxCrate.Text = Format(Val(GetRateExclusive(Val(txtBoxPrate.Text), VATper, 0, 0, 0, 0)), DCSApp.GBizAmt)
                Else
                    txtBoxCrate.Text = txtBoxPrate.Text
                End If
            ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
                If blnRateInclusivePurchase = True Then
                    txtBoxCrate.Text = Format(Val(GetRateExclusive(Val(txtBoxPrate.Text), IGSTTaxPer, 0, 0, 0, 0)), DCSApp.GBizAmt)
                Else
                    txtBoxCrate.Text = txtBoxPrate.Text
                End If
            End If
        Catch ex As Exception
            ' Only failures in this second stage reach the user; the method then returns early.
            System.Windows.Forms.MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub
#End Region

#Region "Batch..."
    ''' <summary>
    ''' On Error Resume Next keeps a focus check or calculation error from surfacing. The
    ''' ActiveControl test limits recalculation to edits the user makes in this box, not values
    ''' written by code.
    ''' </summary>
    Private Sub txtPrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrate.TextChanged
        'calculate other rates

        On Error Resume Next
        If Me.ActiveControl.Name <> txtPrate.Name Then

            Exit Sub
        End If
        calculateRate()

    End Sub

    Private Sub txtCrate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCrate.TextChanged

        On Error Resume Next
        If Me.ActiveControl.Name <> txtCrate.Name Then

            Exit Sub
        End If
        calculateRate()
    End Sub

    Private Sub cmbPrate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrate.SelectedIndexChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> cmbPrate.Name Then

            Exit Sub
        End If
        calculateRate()
    End Sub
    Private Sub txtSRatePer2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRatePer2.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtSRatePer2.Name Then

            Exit Sub
        End If
        calculateRate()
    End Sub

    Private Sub txtSRatePer3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRatePer3.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtSRatePer3.Name Then

            Exit Sub
        End If
        calculateRate()
    End Sub

    Private Sub txtSRatePer4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRatePer4.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtSRatePer4.Name Then

            Exit Sub
        End If
        calculateRate()
    End Sub

    ''' <summary>
    ''' Enter without Shift moves to mTabpage2, but only when the tab control has at least two
    ''' pages; DoEvents lets the switch show at once. Key code 13 is Enter.
    ''' </summary>
    Private Sub txtSRatePer5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSRatePer5.KeyDown
        On Error Resume Next
        If e.KeyCode = 13 And e.Shift = False Then
            If TabControl1.TabPages.Count < 2 Then
                Exit Sub
            End If
            TabControl1.SelectedTab = mTabpage2
            Application.DoEvents()
        End If
    End Sub
    Private Sub txtSRatePer5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRatePer5.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtSRatePer5.Name Then

            Exit Sub
        End If
        calculateRate()
    End Sub


    Private Sub txtMRPPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRPPer.TextChanged

        On Error Resume Next
        If Me.ActiveControl.Name <> txtMRPPer.Name Then

            Exit Sub
        End If

        calculateRate()
    End Sub

    ''' <summary>
    ''' When the second cell of the current row is empty, the window loads for the item in
    ''' lblItemName.Tag with no code. Otherwise it loads in the other mode, using the row's
    ''' ItemStockGroupID and lblItemCode.Tag, and then reselects only the clicked row.
    ''' </summary>
    Private Sub DGVsearch_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVsearch.CellDoubleClick
        Try
            If DGVsearch.CurrentRow.Cells(1).Value = Nothing Then
                Call Loadwindow(False, Val(lblItemName.Tag()), 0)
            Else
                Call Loadwindow(True, Val(DGVsearch.CurrentRow.Cells("ItemStockGroupID").Value.ToString), Val(lblItemCode.Tag))
                DGVsearch.ClearSelection()
                DGVsearch.Rows(e.RowIndex).Selected = True
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    Private Sub btnBatch_Click(sender As System.Object, e As System.EventArgs) Handles btnBatch.Click
        ' The required permission is UpdateEntry in edit mode and new_Entry otherwise; if
        ' permission is refused, nothing happens.
        If CheckUserPermission(IIf(MblnEditMode = True, UserActivity.UpdateEntry, UserActivity.new_Entry), "ItemMaster", False, "") = False Then
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            ' Loads the batch window for the current item with a zero ID, and then puts focus on
            ' the batch code for entry.
            Call Loadwindow(False, 0, Val(lblItemName.Tag))
            txtBatchCode.Focus()
            Cursor = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The packet fields follow the same focus rule but recalculate through calculatePacketRate.
    ''' </summary>
    Private Sub txtPacketPrate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPacketPrate.TextChanged
        'calculate other rates

        On Error Resume Next
        If Me.ActiveControl.Name <> txtPacketPrate.Name Then

            Exit Sub
        End If
        calculatePacketRate()
    End Sub

    Private Sub txtPacketCrate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPacketCrate.TextChanged
        'calculate other rates

        On Error Resume Next
        If Me.ActiveControl.Name <> txtPacketCrate.Name Then

            Exit Sub
        End If
        calculatePacketRate()
    End Sub
    ''' <summary>
    ''' An edit to the box purchase rate drives calculateBoxRate, which recomputes every box figure
    ''' from this value.
    ''' </summary>
    Private Sub txtBoxPrate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBoxPrate.TextChanged
        'calculate other rates

        On Error Resume Next
        If Me.ActiveControl.Name <> txtBoxPrate.Name Then

            Exit Sub
        End If
        calculateBoxRate()
    End Sub

    ''' <summary>
    ''' Typing a box C-rate still recalculates from txtBoxPrate, so the C-rate written back replaces
    ''' what was typed.
    ''' </summary>
    Private Sub txtBoxCrate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBoxCrate.TextChanged
        'calculate other rates

        On Error Resume Next
        If Me.ActiveControl.Name <> txtBoxCrate.Name Then

            Exit Sub
        End If

        calculateBoxRate()

    End Sub

    Private Sub cmbPacketPriceListPer_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPacketPriceListPer.SelectedIndexChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> cmbPacketPriceListPer.Name Then

            Exit Sub
        End If
        calculatePacketRate()
    End Sub


    Private Sub txtPacketPer_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPacketPer.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtPacketPer.Name Then

            Exit Sub
        End If
        calculatePacketRate()
    End Sub

    Private Sub txtPacketSrate1Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPacketSrate1Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtPacketSrate1Per.Name Then

            Exit Sub
        End If
        calculatePacketRate()
    End Sub

    Private Sub txtPacketSrate2Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPacketSrate2Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtPacketSrate2Per.Name Then

            Exit Sub
        End If

        calculatePacketRate()
    End Sub

    Private Sub txtPacketSrate3Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPacketSrate3Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtPacketSrate3Per.Name Then

            Exit Sub
        End If

        calculatePacketRate()
    End Sub


    Private Sub txtPacketSrate4Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPacketSrate4Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtPacketSrate4Per.Name Then

            Exit Sub
        End If

        calculatePacketRate()
    End Sub

    ''' <summary>
    ''' Enter without Shift on the last packet percentage moves to mTabpage3, but only when the tab
    ''' control has at least three pages.
    ''' </summary>
    Private Sub txtPacketSrate5Per_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPacketSrate5Per.KeyDown
        On Error Resume Next
        If e.KeyCode = 13 And e.Shift = False Then
            If TabControl1.TabPages.Count < 3 Then
                Exit Sub
            End If
            TabControl1.SelectedTab = mTabpage3
            Application.DoEvents()
        End If
    End Sub

    Private Sub txtPacketSrate5Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPacketSrate5Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtPacketSrate5Per.Name Then

            Exit Sub
        End If
        calculatePacketRate()
    End Sub


    ''' <summary>
    ''' Changing the basis recomputes at once, so MRP-basis pricing starts from whatever is then in
    ''' the box MRP.
    ''' </summary>
    Private Sub cmbBoxPriceliSt_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbBoxPriceliSt.SelectedIndexChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> cmbBoxPriceliSt.Name Then

            Exit Sub
        End If
        calculateBoxRate()
    End Sub

    Private Sub txtBoxMRPPer_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBoxMRPPer.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtBoxMRPPer.Name Then

            Exit Sub
        End If
        calculateBoxRate()
    End Sub

    Private Sub txtBoxSrate1Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBoxSrate1Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtBoxSrate1Per.Name Then

            Exit Sub
        End If
        calculateBoxRate()
    End Sub


    Private Sub txtBoxSrate2Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBoxSrate2Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtBoxSrate2Per.Name Then

            Exit Sub
        End If
        calculateBoxRate()
    End Sub

    Private Sub txtBoxSrate3Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBoxSrate3Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtBoxSrate3Per.Name Then

            Exit Sub
        End If
        calculateBoxRate()
    End Sub
    Private Sub txtBoxSrate4Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBoxSrate4Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtBoxSrate4Per.Name Then

            Exit Sub
        End If
        calculateBoxRate()
    End Sub

    Private Sub txtBoxSrate5Per_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBoxSrate5Per.TextChanged
        On Error Resume Next
        If Me.ActiveControl.Name <> txtBoxSrate5Per.Name Then

            Exit Sub
        End If
        calculateBoxRate()
    End Sub

    ''' <summary>
    ''' Acts only when the user clicks the box to check it; unchecking it changes nothing. The
    ''' packet fields written here do not recalculate, because the check box keeps focus.
    ''' </summary>
    Private Sub chkAutoCalculate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAutoCalculate.CheckedChanged
        'populate data
        On Error Resume Next
        If Me.ActiveControl.Name <> chkAutoCalculate.Name Then

            Exit Sub
        End If
        If chkAutoCalculate.Checked = True Then
            ' Assigning the Val result to an Integer rounds a fractional conversion. Each packet
            ' price is this count times the unit price, so 12 times 5.5 gives 66.00.
            Dim intConversion As Integer = Val(txtPacketConversion.Text)

            'Populate Packet Prate
            txtPacketPrate.Text = Format(intConversion * Val(txtPrate.Text), "#0.00")
            txtPacketCrate.Text = Format(intConversion * Val(txtCrate.Text), "#0.00")
            txtPacketMRP.Text = Format(intConversion * Val(txtMRP.Text), "#0.00")
            txtPacketSrate1.Text = Format(intConversion * Val(txtSRate1.Text), "#0.00")
            txtPacketSrate2.Text = Format(intConversion * Val(txtSRate2.Text), "#0.00")
            txtPacketSrate3.Text = Format(intConversion * Val(txtSRate3.Text), "#0.00")
            txtPacketSrate4.Text = Format(intConversion * Val(txtSRate4.Text), "#0.00")
            txtPacketSrate5.Text = Format(intConversion * Val(txtSRate5.Text), "#0.00")

            'Packet PriceList==> Price list
            'PacketPriceListPer --> Per
            'PacketSrate1Per --> SRatePer1
            'PacketSrate2Per --> SRatePer2
            'PacketSrate3Per --> SRatePer3
            'PacketSrate4Per --> SRatePer4
            'PacketSrate5Per --> SRatePer5
            cmbPacketPriceListPer.Text = cmbPrate.Text
            ' The packet percentage is taken from the unit MRP percentage, and the packet
            ' price-list choice is matched through its text.
            txtPacketPer.Text = txtMRPPer.Text
            txtPacketSrate1Per.Text = txtSRatePer1.Text
            txtPacketSrate2Per.Text = txtSRatePer2.Text
            txtPacketSrate3Per.Text = txtSRatePer3.Text
            txtPacketSrate4Per.Text = txtSRatePer4.Text
            txtPacketSrate5Per.Text = txtSRatePer5.Text
        End If
    End Sub

#End Region


End Class
