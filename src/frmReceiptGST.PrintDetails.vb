' Fills the shared print object gobjprint with header and line data for a receipt voucher, and
' lets the user delete saved print schemes from the two scheme combo boxes. FillPrintDetails works
' in two separately guarded stages. The first sizes the per-line arrays and copies form fields,
' ledger details, the amount in words and report options. The second reads the voucher's account
' lines from tblAccVoucherItem into those arrays. Both stages write into gobjprint, so the second
' can overwrite party and outstanding fields set by the first.
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    Private Sub FillPrintDetails(Optional ByVal blnPreview As Boolean = False)

        ' Errors in this first stage are shown in a message box and do not stop the second stage,
        ' which still runs against whatever gobjprint holds.
        Try
            Dim blnShowDesc As Boolean
            Dim blnShowSzl As Boolean

            ' ReDim with upper bound N gives elements 0 to N, and the line loop below starts at
            ' index 1. For example, 3 grid rows make each array hold indexes 0 to 103.
            gobjprint.NoOfItems = DGVItem.RowCount + 100

            With gobjprint
                ReDim .SlNo(gobjprint.NoOfItems)
                ReDim .ScheduleNo(gobjprint.NoOfItems)
                ReDim .ItemName(gobjprint.NoOfItems)
                ReDim .ItemNameUnicode(gobjprint.NoOfItems)
                ReDim .ItemCodeunicode(gobjprint.NoOfItems)
                ReDim .ItemCode(gobjprint.NoOfItems)
                ReDim .Mnf(gobjprint.NoOfItems)
                ReDim .BatchCode(gobjprint.NoOfItems)
                ReDim .Expiry(gobjprint.NoOfItems)
                ReDim .SerialNumber(gobjprint.NoOfItems)
                ReDim .Description(gobjprint.NoOfItems)
                ReDim .MRP(gobjprint.NoOfItems)
                ReDim .UNIT(gobjprint.NoOfItems)
                ReDim .TaxPer(gobjprint.NoOfItems)
                ReDim .Rate(gobjprint.NoOfItems)
                ReDim .RateINC(gobjprint.NoOfItems)
                ReDim .Qty(gobjprint.NoOfItems)
                ReDim .FreeQty(gobjprint.NoOfItems)
                ReDim .GrossVal(gobjprint.NoOfItems)
                ReDim .DiscAmt(gobjprint.NoOfItems)
                ReDim .ItemDiscAmt(gobjprint.NoOfItems)
                ReDim .NetVal(gobjprint.NoOfItems)
                ReDim .TaxAmt(gobjprint.NoOfItems)
                ReDim .SGSTPer(gobjprint.NoOfItems)
                ReDim .CGSTPer(gobjprint.NoOfItems)
                ReDim .IGSTPer(gobjprint.NoOfItems)
                ReDim .SGSTAmt(gobjprint.NoOfItems)
                ReDim .CGSTAmt(gobjprint.NoOfItems)
                ReDim .IGSTAmt(gobjprint.NoOfItems)
                .CashBill = UCase(cmbLedger.Text)
                .InvDate = Format(dtpVchDate.Value, "dd/MMM/yyyy")
                ' The same prefix-plus-number string is encoded as a Code128 barcode a few lines
                ' below.
                .invno = txtvchnoPrefix.Text & txtVchNo.Text
                .InvTime = Format(dtpVchTime.Value, "hh:mm tt")
                .emailID = ""
                .PhoneNo = txtMobileNo.Text
                .StateCode = cmbStateCode.Text

                .TaxMode = cmbTaxMode.Text
                .PageHeader = UCase(mytrans.MVchType)
                .RefNO = txtRefNo.Text
                .PartyName = txtpartySearch.Text
                .PartyCode = txtpartySearch.Text
                .TAXTYPE = dgv.GetValue(13).ToString()
                .PlaceOfSale = cmbStateCode.Text
                .PartyGSTIN = txtGSTNo.Text
                .DrLedger = cmbLedger.Text
                .DrLedgerCode = cmbLedger.Text
                .IssuingBank = txtBankName.Text
                .ChequeDate = dtpChequedate.Text
                .ChequeNo = txtChequeno.Text
                Dim bc As New BarcodeFree.Code128
                .InvNoBarcodeH = bc.Encode(txtvchnoPrefix.Text & txtVchNo.Text)
                Dim rsledger As New sqlControl
                ' Only a party tag above 101 loads header details from tblLedger, replacing the
                ' typed values. Otherwise the party fields are blanked, and the mobile number and
                ' typed search text are kept.
                If Val(txtpartySearch.Tag) > 101 Then
                    rsledger.Open("Select LAliasname,address,Phone,Fax,Lname,MobileNo,EmailAddress from tblLedger where LID=" & Val(txtpartySearch.Tag))
                    If Not rsledger.eof() Then
                        If IsDBNull(rsledger.Item("Address")) = False Then
                            .PartyAddress = rsledger.Item("Address")
                        End If
                        ' Phone and MobileNo are joined with a space, and only when Phone is not
                        ' null, so a null Phone leaves the earlier mobile number in place.
                        If IsDBNull(rsledger.Item("Phone")) = False Then .PhoneNo = rsledger.Item("Phone") & " " & rsledger.Item("MobileNo")
                        If IsDBNull(rsledger.Item("fax")) = False Then .TinNo = rsledger.Item("fax")
                        ' Appending "" turns a DBNull column into an empty string instead of
                        ' failing the assignment.
                        .PartyName = rsledger.Item("LName") & ""
                        .PartyCode = rsledger.Item("LAliasName") & ""
                        .emailID = rsledger.Item("EmailAddress") & ""
                    End If
                Else
                    .PartyAddress = ""
                    .PhoneNo = txtMobileNo.Text
                    .TinNo = ""
                    .PartyName = ""
                    .PartyCode = txtpartySearch.Text
                    .emailID = ""
                End If
                ' A stored address of "0" is treated as no address.
                If Trim(.PartyAddress) = "0" Then
                    .PartyAddress = ""
                End If
                ' The three parts are cleared first because splitStrToThree only assigns the parts
                ' it finds and appends to the third.
                .PartyAddress1 = ""
                .PartyAddress2 = ""
                .PartyAddress3 = ""
                Call splitStrToThree(.PartyAddress, .PartyAddress1, .PartyAddress2, .PartyAddress3)
                .CostCentre = cmbCostCentre.Text

                .QtyTotal = 0
                ' TotalAmount is overwritten a few lines below with lblBalance, so the printed
                ' total follows the balance label.
                .TotalAmount = Format(Val(txtNetAmount.Text), DCSApp.GBizAmt)

                Dim NO As New DcsDll.NoConversion
                ' The words come from lblBalance, not txtNetAmount.
                .Inwords = (NO.NoConvertion(Val(lblBalance.Text), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False))
                ' Eight nested passes alternately replace double and triple spaces with one space.
                ' For example, four spaces become two on the first pass and one on the third.
                .Inwords = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(.Inwords, "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " ")
                ' The check is case-insensitive, so text that already contains "only" in any case
                ' is left without a second suffix.
                If InStr(1, UCase(.Inwords), "ONLY") = 0 Then .Inwords = Trim(.Inwords) & " Only"

                .BillAmount = lblBalance.Text
                .TotalAmount = lblBalance.Text
                .SalesMan = cmbStaff.Text
                ' This value can be replaced inside the line loop by each line ledger's
                ' currentBalance, and the last row read wins.
                .OutstandingAmt = GetOutstandingAmount()
                .Narration = txtNarration.Text

                Dim rsReport As New sqlControl
                Dim xWidth As Long
                ' 43 stays in effect when the scheme has no tblReportXML row or a null width.
                xWidth = 43
                ' The scheme's report ID is the ItemData of the selected entry. Each flag becomes
                ' True only when its column value is exactly 1.
                rsReport.Open("Select CharWidthSerialNo,BlnShowSerialNo ,blnShowDescription from tblReportXML where REportID=" & Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)))
                If Not rsReport.eof() Then
                    If IsDBNull(rsReport.Item("BlnShowDescription")) = False Then blnShowDesc = IIf(Val(rsReport.Item("BlnShowDescription")) = 1, True, False)
                    If IsDBNull(rsReport.Item("BlnShowSerialNo")) = False Then blnShowSzl = IIf(Val(rsReport.Item("BlnShowSerialNo")) = 1, True, False)
                    If IsDBNull(rsReport.Item("CharWidthSerialNo")) = False Then xWidth = Val(rsReport.Item("CharWidthSerialNo"))
                End If

                gobjprint.QtyTotal = 0
                gobjprint.GrossAmountInc = 0


            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

        ' The second stage has its own handler, so a failure here keeps the header data already
        ' filled.
        Try
            Dim xLedID As Long

            Dim Sql As String


            ' Lines are matched to this voucher through txtVchNo.Tag and read in SlNo order. The
            ' ledger join supplies each line's name, alias and current balance.
            Sql = "SELECT  tblLEDGER.currentBalance, tblLEDGER.LID,  tblAccVoucherItem.SlNo, tblLEDGER.LAliasName, tblLEDGER.LName as LName, tblAccVoucherItem.Qty,tblAccVoucherItem.Amount,tblAccVoucherItem.TaxPer, tblAccVoucherItem.TaxAmount, tblAccVoucherItem.ITaxableAmount " &
                 " ,tblAccVoucherItem.INetAmount as INetAmount, tblAccVoucherItem.CGSTTaxPer, tblAccVoucherItem.CGSTTaxAmt as CGSTTaxAmt, tblAccVoucherItem.SGSTTaxPer, tblAccVoucherItem.SGSTTaxAmt as SGSTTaxAmt, tblAccVoucherItem.IGSTTaxPer, tblAccVoucherItem.IGSTTaxAmt as IGSTTaxAmt" &
                 " FROM       tblAccVoucherItem AS     tblAccVoucherItem INNER JOIN tblledger ON tblAccVoucherItem.LID = tblLedger.LID  where InvID=" & Val(txtVchNo.Tag) & " Order by SLNo"

            Dim i As Long
            ' Arrays are filled from index 1, and element 0 is left unused.
            i = 1
            Dim rs1 As New sqlControl
            rs1.Open(Sql)
            Do While Not rs1.eof()
                With gobjprint

                    ' Serial numbers are renumbered from the loop counter rather than the stored
                    ' SlNo. For example, stored 2, 5, 9 print as 1, 2, 3.
                    .SlNo(i) = CStr(i)
                    ' After the loop, xLedID holds the LID of the last row read, or 0 when there
                    ' are no rows.
                    xLedID = Val(rs1.Item("LID"))
                    .ItemName(i) = rs1.Item("LName")

                    .ItemCode(i) = rs1.Item("lAliasName")

                    .Qty(i) = rs1.Item("Qty")
                    ' GrossAmountInc is reset on every row, so it stays zero.
                    .GrossAmountInc = 0
                    .NetVal(i) = rs1.Item("INetAmount")
                    .GrossVal(i) = Format(Val(rs1.Item("Amount")), DCSApp.GBizAmt)
                    .SGSTAmt(i) = Format(Val(rs1.Item("SGSTTaxAmt")), DCSApp.GBizAmt)
                    .CGSTAmt(i) = Format(Val(rs1.Item("CGSTTaxAmt")), DCSApp.GBizAmt)
                    .IGSTAmt(i) = Format(Val(rs1.Item("IGSTTaxAmt")), DCSApp.GBizAmt)

                    .CGSTPer(i) = Format(Val(rs1.Item("CGSTTaxPer")), DCSApp.GBizAmt)
                    .SGSTPer(i) = Format(Val(rs1.Item("SGSTTaxPer")), DCSApp.GBizAmt)
                    .IGSTPer(i) = Format(Val(rs1.Item("IGSTTaxPer")), DCSApp.GBizAmt)
                    ' TaxPer takes the IGST percentage column.
                    .TaxPer(i) = Format(Val(rs1.Item("IGSTTaxPer")), DCSApp.GBizAmt)
                    .OutstandingAmt = Format(Val(rs1.Item("currentBalance")), DCSApp.GBizAmt)

                    i = i + 1
                    rs1.MoveNext()
                End With
            Loop
            ' NoOfItems shrinks from the array size to the real line count, which is 0 when the
            ' voucher has no lines.
            gobjprint.NoOfItems = i - 1
            With gobjprint
                Dim rsledger As New sqlControl
                ' When no party was picked (tag 0), the header party comes from the last line's
                ' ledger, provided its ID is above 101. This replaces the blanks set in the first
                ' stage.
                If Val(xLedID) > 101 And Val(txtpartySearch.Tag) = 0 Then
                    rsledger.Open("Select LAliasname,address,Phone,Fax,Lname,MobileNo,EmailAddress from tblLedger where LID=" & Val(xLedID))
                    If Not rsledger.eof() Then
                        If IsDBNull(rsledger.Item("Address")) = False Then
                            .PartyAddress = rsledger.Item("Address")
                        End If

                        If IsDBNull(rsledger.Item("Phone")) = False Then .PhoneNo = rsledger.Item("Phone") & " " & rsledger.Item("MobileNo")
                        If IsDBNull(rsledger.Item("fax")) = False Then .TinNo = rsledger.Item("fax")
                        .PartyName = rsledger.Item("LName") & ""
                        .PartyCode = rsledger.Item("LAliasName") & ""

                        .emailID = rsledger.Item("EmailAddress") & ""
                    End If

                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
    ''' <summary>
    ''' The input is split on carriage returns. The first piece goes to address1 unchanged and the
    ''' second to address2 with line feeds removed. Every later piece is appended to address3 with a
    ''' trailing space. For example, "A", CRLF, "B", CRLF, "C", CRLF, "D" gives "A", "B" and "C D ".
    ''' An empty input sets address1 to "" only.
    ''' </summary>
    Private Function splitStrToThree(ByVal StringVal As String, ByRef address1 As String,
                                 ByRef address2 As String, ByRef address3 As String)
        Dim i As Long
        Dim str() As String
        str = Split(StringVal, vbCr)
        For i = 0 To UBound(str)
            If i = 0 Then
                address1 = str(i)
            ElseIf i = 1 Then
                address2 = Replace(str(i), vbLf, "")
            Else
                ' Because this appends, the caller must clear address3 beforehand or old text
                ' stays at the front.
                address3 = address3 & Replace(str(i), vbLf, "") & " "
            End If
        Next
    End Function

    Private Sub cmbPrintScheme1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPrintScheme1.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Do you want to remove this print scheme", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The row is deleted before the list entry is removed, and both use the same
                    ' SelectedIndex. Any error is shown in a message box.
                    rs.Execute("Delete from tblReportXML where reportID=" & cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex))
                    cmbPrintScheme1.Items.RemoveAt(cmbPrintScheme1.SelectedIndex)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' This works the same way as the first scheme combo. The ItemData of the selected entry is the
    ''' tblReportXML reportID that is deleted, and the same SelectedIndex is then removed from the
    ''' list.
    ''' </summary>
    Private Sub cmbPrintScheme2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPrintScheme2.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Do you want to remove this print scheme", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    rs.Execute("Delete from tblReportXML where reportID=" & cmbPrintScheme2.ItemData(cmbPrintScheme2.SelectedIndex))
                    cmbPrintScheme2.Items.RemoveAt(cmbPrintScheme2.SelectedIndex)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
