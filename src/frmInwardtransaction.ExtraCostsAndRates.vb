Imports System.Math
Imports Microsoft.Reporting.WinForms
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports BarcodeFree
Imports System.Net.Mail
Imports ZensaNo.mdlMain

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form


#Region "Extra Landing Costs"

    ''' <summary>
    ''' Three modes: load the grid (wins over the other flags and exits), delete, or insert. Load
    ''' and delete are keyed on the InvID parameter and mytrans.MVchTypeID, but insert takes the
    ''' document ID from txtVchNo.Tag. Any exception here is swallowed with no message.
    ''' </summary>
    Private Sub InsertDeleteExtraCosts(ByVal Blndelete As Boolean, ByRef InvID As Long, ByVal blnLoadGrid As Boolean)
        Try
            Dim cn As New sqlControl
            If blnLoadGrid Then
                Dim rs As New sqlControl
                Dim SqlText As String = " SELECT    DrLID,CrLID, " & _
                    "    dbo.tblExtraCharges.ECID, tblLedger_1.LAliasName AS SupplierName, dbo.tblLedger.LAliasName AS ExpenseLedger, dbo.tblExtraCharges.RefNo, dbo.tblExtraCharges.DocumentNo, " & _
                    "dbo.tblExtraCharges.TaxMode, dbo.tblExtraCharges.Taxable, dbo.tblExtraCharges.Tax, dbo.tblExtraCharges.Total " & _
                    "FROM            dbo.tblExtraCharges INNER JOIN " & _
                    " dbo.tblLedger AS tblLedger_1 ON dbo.tblExtraCharges.CrLID = tblLedger_1.LID INNER JOIN " & _
                    "dbo.tblLedger ON dbo.tblExtraCharges.DrLID = dbo.tblLedger.LID " & _
                    "WHERE        (dbo.tblExtraCharges.InvID = " & InvID & ") AND (dbo.tblExtraCharges.vchTypeID =" & mytrans.MVchTypeID & ")"
                rs.Open(SqlText)
                dgvExtraCharges.Rows.Clear()
                txtECtax.Text = "0"
                txtECtaxable.Text = "0"
                txtECtotal.Text = "0"
                With dgvExtraCharges
                    .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    ' Adding rows is off while loading so RowCount - 1 is always the row just
                    ' added. It is turned back on afterwards so the user can enter new charges.
                    .AllowUserToAddRows = False
                    Do While rs.eof = False

                        .Rows.Add()
                        ' Value holds the ledger name shown to the user and Tag holds its ledger
                        ' ID. The save branch reads the IDs back from the Tags.
                        .Item(.Columns("SupplierName").Index, dgvExtraCharges.RowCount - 1).Value = rs.Item("supplierName")
                        .Item(.Columns("SupplierName").Index, .RowCount - 1).Tag = rs.Item("CrLID")

                        .Item(.Columns("ExpenseLedger").Index, .RowCount - 1).Value = rs.Item("ExpenseLedger")
                        .Item(.Columns("ExpenseLedger").Index, .RowCount - 1).Tag = rs.Item("DrLID")

                        .Item(.Columns("DocumentNo").Index, .RowCount - 1).Value = rs.Item("DocumentNo")
                        .Item(.Columns("RefNo").Index, .RowCount - 1).Value = rs.Item("RefNo")

                        .Item(.Columns("VatType").Index, .RowCount - 1).Value = rs.Item("TaxMode")

                        ' Val then Format so a null or non-numeric column shows as a zero amount
                        ' in the business amount format.
                        .Item(.Columns("Taxable").Index, .RowCount - 1).Value = Format(Val(rs.Item("Taxable")), DCSApp.GBizAmt)

                        .Item(.Columns("Tax").Index, .RowCount - 1).Value = Format(Val(rs.Item("Tax")), DCSApp.GBizAmt)
                        .Item(.Columns("Total").Index, .RowCount - 1).Value = Format(Val(rs.Item("Total")), DCSApp.GBizAmt)
                        rs.MoveNext()
                    Loop
                    .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    .AllowUserToAddRows = True
                    'update total to form.Prevent user input
                    For intLastRow As Integer = 0 To .RowCount - 2
                        txtECtax.Text = Format(Val(txtECtax.Text) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Tax").Index, intLastRow).Value), DCSApp.GBizAmt)
                        txtECtaxable.Text = Format(Val(txtECtaxable.Text) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Taxable").Index, intLastRow).Value), DCSApp.GBizAmt)
                        txtECtotal.Text = Format(Val(txtECtotal.Text) + Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Total").Index, intLastRow).Value), DCSApp.GBizAmt)
                    Next

                End With
                Exit Sub
            End If
            If Blndelete = True Then
                ' Removes every extra charge for this document and voucher type, matching the
                ' filter the load query uses.
                cn.Execute(" delete from tblExtraCharges where  vchTypeID=" & mytrans.MVchTypeID & "and InvID=" & InvID)
            Else
                ' Nothing is written when the form total is zero or less, so grid rows are not
                ' saved in that case.
                If Val(txtECtotal.Text) <= 0 Then Exit Sub
                Dim dblTaxable As Double = 0
                Dim dblTax As Double = 0
                Dim dblTotal As Double = 0
                Dim lngExpenceLID As Integer = 0
                Dim lngCrLID As Integer = 0
                Dim strDocumentNo As String = ""
                Dim strRefNo As String = ""
                Dim strVatType As String = ""
                'save extra charges
                For i As Integer = 0 To dgvExtraCharges.Rows.Count - 1
                    ' The new-row placeholder is included in this loop. Empty cells give 0 through
                    ' Val, so the filter below drops such rows.
                    dblTax = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Tax").Index, i).Value)
                    dblTaxable = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Taxable").Index, i).Value)
                    dblTotal = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("Total").Index, i).Value)
                    lngCrLID = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("SupplierName").Index, i).Tag)
                    lngExpenceLID = Val(dgvExtraCharges.Item(dgvExtraCharges.Columns("ExpenseLedger").Index, i).Tag)
                    strDocumentNo = dgvExtraCharges.Item(dgvExtraCharges.Columns("DocumentNo").Index, i).Value
                    strRefNo = dgvExtraCharges.Item(dgvExtraCharges.Columns("RefNo").Index, i).Value
                    strVatType = dgvExtraCharges.Item(dgvExtraCharges.Columns("VatType").Index, i).Value

                    ' Empty cells come back as Nothing. They become empty strings so the Replace
                    ' calls in the insert can run, and those double single quotes to keep the text
                    ' inside the SQL literals.
                    If strDocumentNo Is Nothing Then strDocumentNo = ""
                    If strRefNo Is Nothing Then strRefNo = ""
                    If strVatType Is Nothing Then strVatType = ""

                    ' Only rows with both ledger IDs and a positive total are stored. This branch
                    ' only inserts, so rows already stored for the document stay and re-saving
                    ' adds copies unless delete mode ran first.
                    If lngCrLID > 0 And lngExpenceLID > 0 And dblTotal > 0 Then
                        'just insert for now
                        cn.Execute(" INSERT INTO [dbo].[tblExtraCharges] " & _
                         "          ([vchTypeID]           ,[CCID]           ,[InvID]           ,[CrLID]           ,[DrLID]           ,[DocumentNo]           ,[RefNo] " & _
                         "          ,[TaxMode]           ,[Taxable]           ,[Tax]           ,[Total])        " & _
                         "Values           ( " & mytrans.MVchTypeID & "," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & "," & Val(txtVchNo.Tag) & "," & lngCrLID & "," & lngExpenceLID & ",'" & strDocumentNo.Replace("'", "''") & "','" & strRefNo.Replace("'", "''") & "','" & strVatType.Replace("'", "''") & "'," & dblTaxable & "," & dblTax & "," & dblTotal & ")")

                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvExtraCharges_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellContentClick

    End Sub


    Private Sub dgvExtraCharges_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs) Handles dgvExtraCharges.CellToolTipTextNeeded

    End Sub

    ''' <summary>
    ''' Leaving a cell reruns the CellEnter logic so the row is reprocessed with the value just
    ''' left.
    ''' </summary>
    Private Sub dgvExtraCharges_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellLeave
        Try
            dgvExtraCharges_CellEnter(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' An edited value reruns the CellEnter logic the same way.
    ''' </summary>
    Private Sub dgvExtraCharges_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtraCharges.CellValueChanged
        Try
            dgvExtraCharges_CellEnter(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#End Region

    Private Sub DGVItem_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVItem.CellContentClick

    End Sub

    Private Sub btnLandingCost_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLandingCost.MouseHover
        Try
            ToolTip1.SetToolTip(Me.btnLandingCost, "Click here to Enter Extra Landing Cost")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Every MRP change recomputes the percentage-based rates so they stay capped at the new MRP.
    ''' </summary>
    Private Sub txtMRP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRP.TextChanged
        Try
            FixRatesOnPercentage()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtSrate1Per_KeyDown(ByVal sender As Object, _
                         ByVal e As System.Windows.Forms.KeyEventArgs) _
                         Handles txtSrate1Per.KeyDown, txtSrate3Per.KeyDown, txtSrate2Per.KeyDown, txtSrate1.KeyDown, _
                         txtSrate2.KeyDown, txtSrate3.KeyDown, txtSrate4.KeyDown, txtSrate5.KeyDown, txtSrate5Per.KeyDown, txtSrate4Per.KeyDown
        Try
            If e.KeyCode = Keys.Insert Then
                If mytrans.MParentVchTypeID = 2 Or mytrans.MParentVchTypeID = 1005 Then
                    If panelProfit.Visible Or mytrans.blnShowRateFixer Then
                        'stopped updation of rate on control's keydown insert click.
                        'it is now shifted to focus on mrp. 
                        If Me.ActiveControl.Name = txtrate.Name Then
                            'recalculate profit
                            Dim dblStockValue As Double = calcItemAmount()

                            ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtSrate1Per_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSrate1Per.TextChanged
        Try
            ' Reacts only while the user is typing in this box. Text set from code, for example by
            ' FixRatesOnPercentage, does not trigger a second recalculation.
            If Me.ActiveControl.Name <> txtSrate1Per.Name Then Exit Sub

            If Val(txtSrate1Per.Text) > 0 Then
                ' The Tag picks the base. 0 is markup on the purchase rate, 1 is markup on
                ' calcItemAmount, and 2 is a discount off MRP. For example, rate 100 at 20% gives
                ' 120, and MRP 200 at 10% gives 180.
                Select Case Val(txtSrate1Per.Tag)
                    Case 0 'MarkUp
                        txtSrate1.Text = Format(Val(txtrate.Text) + (Val(txtrate.Text) * Val(txtSrate1Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 1 'MArgin
                        Dim strIncludingPrice As Double = calcItemAmount()
                        txtSrate1.Text = Format(Val(strIncludingPrice) + (Val(strIncludingPrice) * Val(txtSrate1Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 2 'MRP Margin
                        txtSrate1.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSrate1Per.Text) / 100), DCSApp.GBizAmtClc)
                End Select
            End If
            'validate entry
            RestrictRates()

            'recalculate profit
            ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 0)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Always uses markup on the purchase rate, whatever the Tag mode. Rate n divides its
    ''' percentage by n. With rate 100 and 20%, rate 2 gives 100 + 100*20/200 = 110 and rate 3 gives
    ''' 106.67. Each result above MRP is replaced by the MRP text, so with MRP empty or zero any
    ''' positive rate takes that value.
    ''' </summary>
    Private Function FixRatesOnPercentage()
        Try

            If Val(txtSrate1Per.Text.ToString) > 0 Then
                txtSrate1.Text = Val(txtrate.Text.ToString) + (Val(txtrate.Text.ToString) * Val(txtSrate1Per.Text.ToString) / 100)
                If Val(txtSrate1.Text.ToString) > Val(txtMRP.Text.ToString) Then
                    txtSrate1.Text = txtMRP.Text
                End If
            End If

            If Val(txtSrate2Per.Text.ToString) > 0 Then
                txtSrate2.Text = Val(txtrate.Text.ToString) + (Val(txtrate.Text.ToString) * Val(txtSrate2Per.Text.ToString) / (100 * 2))
                If Val(txtSrate2.Text.ToString) > Val(txtMRP.Text.ToString) Then
                    txtSrate2.Text = txtMRP.Text
                End If
            End If

            If Val(txtSrate3Per.Text.ToString) > 0 Then
                txtSrate3.Text = Val(txtrate.Text.ToString) + (Val(txtrate.Text.ToString) * Val(txtSrate3Per.Text.ToString) / (100 * 3))
                If Val(txtSrate3.Text.ToString) > Val(txtMRP.Text.ToString) Then
                    txtSrate3.Text = txtMRP.Text
                End If
            End If

            If Val(txtSrate4Per.Text.ToString) > 0 Then
                txtSrate4.Text = Val(txtrate.Text.ToString) + (Val(txtrate.Text.ToString) * Val(txtSrate4Per.Text.ToString) / (100 * 4))
                If Val(txtSrate4.Text.ToString) > Val(txtMRP.Text.ToString) Then
                    txtSrate4.Text = txtMRP.Text
                End If
            End If

            If Val(txtSrate5Per.Text.ToString) > 0 Then
                txtSrate5.Text = Val(txtrate.Text.ToString) + (Val(txtrate.Text.ToString) * Val(txtSrate5Per.Text.ToString) / (100 * 5))
                If Val(txtSrate5.Text.ToString) > Val(txtMRP.Text.ToString) Then
                    txtSrate5.Text = txtMRP.Text
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Returns True at the first rate flagged as below cost or above MRP, and later rates are not
    ''' checked. Otherwise it returns False, including when no tax row is found. It only turns a box
    ''' red and never resets the colour.
    ''' </summary>
    Private Function RestrictRates() As Boolean
        'validate entry
        Try
            ' When the Tag is Nothing the message is skipped and the query runs for item ID 0.
            If Not txtItemName.Tag Is Nothing Then
                If Val(txtItemName.Tag) <= 0 Then
                    MsgBox("Please select an item properly to calculate rate restrictions.", MsgBoxStyle.Information) : Return False
                End If
            End If
            Dim rs As New sqlControl
            ' Takes the most recent tax class row effective on or before the voucher date, for
            ' active items only.
            rs.Open("select top 1  t.IGSTTaxPer, t.rateInClusive, t.RateInclusivePurchase " & _
                          " from  tblitemmaster I left join tblHSNCode H on h.HSNID = i.HSNID " & _
                          " inner join  tblHSNCodeDetail D on D.hsnid = h.hsnid " & _
                          " inner join  tbltaxclass t on t.TaxClassID = d.TaxClassID " & _
                          " Where  i.itemid = " & Val(txtItemName.Tag) & _
                          " and D.EffectiveDate <= '" & Format(dtpVchDate.Value, "dd-MMM-yyyy") & "'" & _
                          " and I.ActiveStatus = 1  order by d.EffectiveDate desc ")

            Dim dblRateEx As Double = Val(txtrate.Text)
            Dim dblSrate As Double = Val(txtSrate1.Text)
            Dim dblGSTPer As Double


            If rs.eof = False Then
                ' The GST percentage is used by every GetRateExclusive call below.
                dblGSTPer = Val(rs.Item("IGSTTaxPer"))
                If Val(rs.Item("RateInclusivePurchase") & "") > 0 Then
                    'rate is Incl of tax at purchase
                    dblRateEx = GetRateExclusive(Val(txtrate.Text), dblGSTPer, 0, 0, 0, 0)
                End If
                'always compare with exclusive rate
                If Val(txtSrate1.Text) > 0 And Val(txtrate.Text) > 0 Then
                    dblSrate = Val(txtSrate1.Text)
                    If Val(rs.Item("RateInclusive") & "") > 0 Then
                        'rate is incl of tax
                        dblSrate = GetRateExclusive(Val(txtSrate1.Text), dblGSTPer, 0, 0, 0, 0)
                    End If
                    ' The below-cost test compares tax-exclusive values. The MRP test uses the
                    ' rate as entered.
                    If dblSrate < dblRateEx Then
                        txtSrate1.BackColor = Color.PaleVioletRed
                        Return True
                    ElseIf Val(txtSrate1.Text) > Val(txtMRP.Text) Then
                        txtSrate1.BackColor = Color.PaleVioletRed
                        Return True
                    End If
                End If
                ' Rates 2 to 5 are checked only when their boxes are visible, while rate 1 is
                ' always checked.
                If Val(txtSrate2.Text) > 0 And Val(txtrate.Text) > 0 And txtSrate2.Visible Then
                    dblSrate = Val(txtSrate2.Text)
                    If Val(rs.Item("RateInclusive") & "") > 0 Then
                        'rate is incl of tax
                        dblSrate = GetRateExclusive(Val(txtSrate2.Text), dblGSTPer, 0, 0, 0, 0)
                    End If
                    If dblSrate < dblRateEx Then
                        txtSrate2.BackColor = Color.PaleVioletRed
                        Return True
                    ElseIf Val(txtSrate2.Text) > Val(txtMRP.Text) Then
                        txtSrate2.BackColor = Color.PaleVioletRed
                        Return True
                    End If
                End If
                If Val(txtSrate3.Text) > 0 And Val(txtrate.Text) > 0 And txtSrate3.Visible Then
                    dblSrate = Val(txtSrate3.Text)
                    If Val(rs.Item("RateInclusive") & "") > 0 Then
                        'rate is incl of tax
                        dblSrate = GetRateExclusive(Val(txtSrate3.Text), dblGSTPer, 0, 0, 0, 0)
                    End If
                    If dblSrate < dblRateEx Then
                        txtSrate3.BackColor = Color.PaleVioletRed
                        Return True
                    ElseIf Val(txtSrate3.Text) > Val(txtMRP.Text) Then
                        txtSrate3.BackColor = Color.PaleVioletRed
                        Return True
                    End If
                End If
                If Val(txtSrate4.Text) > 0 And Val(txtrate.Text) > 0 And txtSrate4.Visible Then
                    dblSrate = Val(txtSrate4.Text)
                    If Val(rs.Item("RateInclusive") & "") > 0 Then
                        'rate is incl of tax
                        dblSrate = GetRateExclusive(Val(txtSrate4.Text), dblGSTPer, 0, 0, 0, 0)
                    End If
                    If dblSrate < dblRateEx Then
                        txtSrate4.BackColor = Color.PaleVioletRed
                        Return True
                    ElseIf Val(txtSrate4.Text) > Val(txtMRP.Text) Then
                        txtSrate4.BackColor = Color.PaleVioletRed
                        Return True
                    End If
                End If
                If Val(txtSrate5.Text) > 0 And Val(txtrate.Text) > 0 And txtSrate5.Visible Then
                    dblSrate = Val(txtSrate5.Text)
                    If Val(rs.Item("RateInclusive") & "") > 0 Then
                        'rate is incl of tax
                        dblSrate = GetRateExclusive(Val(txtSrate5.Text), dblGSTPer, 0, 0, 0, 0)
                    End If
                    If dblSrate < dblRateEx Then
                        txtSrate5.BackColor = Color.PaleVioletRed
                        Return True
                    ElseIf Val(txtSrate5.Text) > Val(txtMRP.Text) Then
                        txtSrate5.BackColor = Color.PaleVioletRed
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    Private Sub txtSrate2Per_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSrate2Per.TextChanged
        Try
            If Me.ActiveControl.Name <> txtSrate2Per.Name Then Exit Sub

            If Val(txtSrate2Per.Text) > 0 Then
                ' Rate 2 uses the mode stored in txtSrate1Per.Tag, so one mode setting governs
                ' both rates.
                Select Case Val(txtSrate1Per.Tag)
                    Case 0 'MarkUp
                        txtSrate2.Text = Format(Val(txtrate.Text) + (Val(txtrate.Text) * Val(txtSrate2Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 1 'MArgin
                        Dim strIncludingPrice As Double = calcItemAmount()
                        txtSrate2.Text = Format(Val(strIncludingPrice) + (Val(strIncludingPrice) * Val(txtSrate2Per.Text) / 100), DCSApp.GBizAmtClc)
                    Case 2 'MRP Margin
                        ' MRP 200 at 10% gives 180.
                        txtSrate2.Text = Format(Val(txtMRP.Text) - (Val(txtMRP.Text) * Val(txtSrate2Per.Text) / 100), DCSApp.GBizAmtClc)
                End Select
            End If

            'validate entry
            RestrictRates()

        Catch ex As Exception
        End Try
    End Sub

End Class
