' Rounds amounts for the repacking form and lets the user search earlier vouchers and load one
' into the form. RoundOffAmount turns a number into formatted text, using a rounding mode and a
' minimum step. Typing in the voucher search box builds a query based on which of the transform,
' hold or cancelled buttons is checked. It binds the rows to DGVBillSearch with the first column
' (InvId) hidden. Clicking a row reads that hidden InvId and passes it either to LoadWindow or to
' ProcessConversion. ProcessConversion copies the source voucher's header into the form controls
' and its item lines into DGVItem.
Imports Tulpep.NotificationWindow

Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

#Region "VARIABLE DECLARATIONS"

#End Region
    ''' <summary>
    ''' Returns the rounded amount as text. The mode codes follow the Case labels: 0 formats only, 1
    ''' rounds normally, 2 rounds up, 3 rounds down. MinRndLimit is the rounding step and DecPlc
    ''' sets the decimals both in the format and in the scaled fraction D.
    ''' </summary>
    Function RoundOffAmount(ByVal Amount As Double, _
         Optional ByVal NoneNormalUpDown0123 As Integer = 4, _
         Optional ByVal MinRndLimit As Double = 0, _
         Optional ByVal DecPlc As Integer = 2) As String
        'Formating String #0, 00, 000, 0000, 00000 are examples of 0 / Integer Values
        Dim Frmt As String, AR As Integer, AD As Double

Tryagain:
        ' From here on, a runtime error skips to the next statement, so the function returns
        ' whatever was last assigned to RoundOffAmount.
        On Error Resume Next
        ' A step of zero is treated as half a unit.
        If MinRndLimit = 0 Then MinRndLimit = 0.5
        ' For example, DecPlc 2 gives "#0.00" and DecPlc 0 gives "#0".
        Frmt = "#0" & IIf(DecPlc > 0, ".", "") & Replace(Space(DecPlc), " ", "0")
        ' The default mode 4 becomes normal rounding with two decimals and a 0.50 step, which
        ' overrides the caller's MinRndLimit and DecPlc.
        If NoneNormalUpDown0123 = 4 Then NoneNormalUpDown0123 = 1 : Frmt = "#0.00" : MinRndLimit = "0.50"
        ' A zero amount goes to the shared exit, where AD is still 0 and is formatted, giving
        ' "0.00" in the default mode.
        If Amount = 0 Then
            GoTo EndRoundOfProcess
        End If
        Dim lngDecimal As Long, D As String, L As Double
        Dim NB As Integer, R As Long
        ' D is the fractional part scaled by 10^DecPlc; for example, 12.75 with DecPlc 2 gives 75.
        ' D is a String, so later numeric comparisons convert it back.
        D = ((Val(Amount) - Int(Val(Amount))) * (10 ^ DecPlc))
        ' Whole amounts with a step below 5 are returned formatted and unchanged.
        If MinRndLimit < 5 And D = 0 Then
            AD = Amount
            GoTo EndRoundOfProcess
        End If
        Select Case NoneNormalUpDown0123
            Case 0 'None
                RoundOffAmount = Format(Amount, Frmt)

            Case 1 'Normal
                D = ((Val(Amount) - Int(Val(Amount))) * (10 ^ DecPlc))


                ' L is the integer part, taken as the text before the decimal point; for example,
                ' 12.75 gives 12.
                L = Strings.Left(Amount, InStr(1, CStr(Amount), ".") - 1)

                If D = 0 Then
                    AD = Amount
                    GoTo EndRoundOfProcess
                End If
                ' Outside the middle-east setting, amounts round to whole units according to the
                ' step.
                If Not mdlMain.DCSApp.BlnMiddleEastCurrency Then
                    If MinRndLimit < 1 Then
                        ' A step below 1 sends exact halves down: 12.51 becomes 13.00 and 12.50
                        ' becomes 12.00.
                        If D > 50 Then
                            lngDecimal = 1
                        ElseIf D <= 50 Then
                            lngDecimal = 0
                        ElseIf D = 50 Then
                            lngDecimal = 0
                        End If
                        RoundOffAmount = Format((L) + lngDecimal, Frmt)
                    ElseIf MinRndLimit = 1 Then
                        If D > 50 Then
                            lngDecimal = 1
                        ElseIf D <= 50 Then
                            lngDecimal = 0
                        End If
                        RoundOffAmount = Format((L) + lngDecimal, Frmt)
                    ElseIf MinRndLimit = 2 Then
                        ' A step of 2 sends exact halves up: 12.50 becomes 13.00.
                        If D >= 50 Then
                            lngDecimal = 1
                        ElseIf D < 50 Then
                            lngDecimal = 0
                        End If
                        RoundOffAmount = Format((L) + lngDecimal, Frmt)
                    Else
                        ' Any other step only formats the amount.
                        RoundOffAmount = Format(Amount, Frmt)
                    End If
                Else
                    ' In the middle-east setting, fractions that are already multiples of 25 are
                    ' returned as is. Otherwise NB is D Mod 100 and R is the hundreds part of D.
                    If D Mod 25 > 0 Then
                        NB = D Mod 100
                        R = D - NB

                        ' For example, 12.30 gives D = 30 and NB = 30, so AR = 50 and the result
                        ' is "12.50". For 12.10, NB is below 25, so AR = 0.
                        If NB > 25 And NB < 50 Then
                            AR = 50
                        ElseIf NB < 25 Then
                            AR = 0
                        ElseIf NB > 50 Then
                            AR = 0
                        ElseIf NB < 75 Then
                            AR = 75
                        ElseIf NB > 75 Then
                            AR = 0
                        End If

                        RoundOffAmount = Format(0 + AR, "0#")
                        If NB > 75 Then
                            R = R + 100
                        End If
                        ' The result is built by joining text rather than by Format, so the digits
                        ' after the point come from R + AR.
                        RoundOffAmount = CStr(L) & "." & R + Val(RoundOffAmount)
                    Else
                        RoundOffAmount = Amount
                    End If
                End If

            Case 2 'Decimal Up Down the nearest Integer
                ' CInt makes D a whole number of hundredths, so D / 10 ^ DecPlc below is the
                ' fraction.
                D = CInt(((Val(Amount) - Int(Val(Amount))) * (10 ^ DecPlc))) ' You can also use VAL() function instead of CInt.
                ' A whole amount gets a tiny fraction appended so that its text contains "." for
                ' the L extraction below. D stays 0.
                If D = 0 Then
                    Amount = CStr(Amount) & ".0000000001"
                End If
                L = Strings.Left(Amount, InStr(1, CStr(Amount), ".") - 1)

                ' With a step above 1, the amount rounds up to the next multiple of the step. For
                ' example, 123.40 with step 5 gives W "24.68" and a remainder of 123.40 - 120 =
                ' 3.40.
                If MinRndLimit > 1 Then
                    Dim W As String
                    W = Format(Amount / MinRndLimit, Frmt)
                    ' AR is 1 when the remainder over the last multiple is at least one unit.
                    AR = IIf(Format(Amount - (Int(W) * MinRndLimit), Frmt) >= 1, 1, 0)
                    ' When AR = 1 then Round of values are less than 1 then there should be no change 
                    If AR <> 0 Then
                        ' This one is used to take care of the cases when the min round of value is greater then 1
                        RoundOffAmount = Format((Amount) + (MinRndLimit - (Amount - (Int(W) * MinRndLimit))), Frmt)
                    Else
                        ' For example, 120.40 with step 5 gives W "24.08" and a remainder of 0.40,
                        ' so the result is 5 * (24 + 1) = 125.00.
                        If InStr(1, W, ".", CompareMethod.Text) > 0 Then
                            RoundOffAmount = Format((MinRndLimit * (Int(W) + IIf((W - Int(W)) > 0, 1, 0))), Frmt)
                        Else
                            RoundOffAmount = Format((L), Frmt)
                        End If
                    End If
                Else
                    Dim W As String
                    W = Format(Amount / MinRndLimit, Frmt)
                    AR = Mid(Val(W), InStr(Val(W), ".") + 1, Len(W) - InStr(Val(W), ".")) <> 0
                    If InStr(1, W, ".", CompareMethod.Text) > 0 Then
                        ' The fraction is compared with the step. With step 0.5, 12.30 becomes 12
                        ' + 0.5 = 12.50, and 12.70 becomes 12 + 1.0 = 13.00.
                        RoundOffAmount = Format(L + IIf(D / 10 ^ DecPlc < MinRndLimit, MinRndLimit, MinRndLimit * 2), Frmt)
                    End If
                End If

            Case 3
GoToDecimalDown:
                ' Rounding down; unlike mode 2, D is not passed through CInt here.
                D = ((Val(Amount) - Int(Val(Amount))) * (10 ^ DecPlc))

                If D = 0 Then
                    Amount = CStr(Amount) & ".0000000001"
                End If
                L = Strings.Left(Amount, InStr(1, CStr(Amount), ".") - 1)
                ' The tiny fraction is removed again once L has been taken.
                If D = 0 Then
                    Amount = Amount - 0.0000000001
                End If
                If MinRndLimit > 1 Then
                    Dim W As String
                    ' Whole amounts are divided using the fixed "00.00" format.
                    W = Format(Amount / MinRndLimit, IIf(D = 0, "00.00", Frmt))

                    AR = IIf(Format(Amount - (Int(W) * MinRndLimit), Frmt) >= 1, 1, 0)
                    ' When AR = 1 then Round of values are less than 1 then there should be no change 
                    If AR = 0 Then
                        ' When the remainder is under one unit, it is subtracted, leaving a
                        ' multiple of the step with no decimals.
                        RoundOffAmount = Format(Amount - (Amount Mod MinRndLimit), "0")
                    ElseIf InStr(1, W, ".", CompareMethod.Text) > 0 Then
                        ' For example, 123.40 with step 5 gives W "24.68" and AR = 1, so the
                        ' result is 5 * 24 = 120.00.
                        RoundOffAmount = Format((MinRndLimit * (Int(W) + IIf((W - Int(W)) > 0, 0, 1))), Frmt)
                    Else
                        RoundOffAmount = Format((L), Frmt)
                    End If
                    ' When the remainder formats to zero, the amount is already a multiple, and
                    ' the integer part L is returned.
                    If Format(Amount - (Int(W) * MinRndLimit), Frmt) = 0 Then RoundOffAmount = Format((L), Frmt)
                Else

                    Dim W As String
                    W = Format(Amount / MinRndLimit, Frmt)
                    AR = Mid(Val(W), InStr(Val(W), ".") + 1, Len(W) - InStr(Val(W), ".")) <> 0
                    If InStr(1, W, ".", CompareMethod.Text) > 0 Then
                        ' With step 0.5, 12.30 becomes 12.00, because the fraction does not exceed
                        ' the step. 12.70 becomes 12 + 0.5 = 12.50.
                        RoundOffAmount = Format((L) - IIf(D / 10 ^ DecPlc <= MinRndLimit, 0, -MinRndLimit), Frmt)
                    End If

                End If


            Case 4

        End Select
        ' Leaves here so that the case results are not overwritten by the AD formatting under the
        ' label below.
        Exit Function
EndRoundOfProcess:
        RoundOffAmount = Format(AD, Frmt)
        Exit Function
    End Function

    Private Sub txtSearchVchNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchVchNo.TextChanged
        Dim strsql As String = "", strVno As String = ""
        ' The voucher-number filter ends with "and" so that it can sit in front of the VchtypeID
        ' condition. Single quotes are doubled to keep the LIKE literal intact.
        If txtSearchVchNo.Text.Trim <> "" Then strVno = "invNo like '%" & txtSearchVchNo.Text.Replace("'", "''") & "%' and"

        Try
            ' In transform mode, the source table depends on the conversion type stored in the
            ' selected combo item: sales, purchase or stock journal.
            If btntransform.Checked Then
                Dim vchTypeConversion = Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex))
                If vchTypeConversion = ConversionVchTypes.Quotation Or vchTypeConversion = ConversionVchTypes.SalesOrder Or vchTypeConversion = ConversionVchTypes.DeliveryNote Or vchTypeConversion = ConversionVchTypes.Debit_Note Then
                    strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Cancelled, blnHold" & _
                    " FROM     tblsales AS        tblSales  where  " & strVno & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & "  Order by Sortnumber Desc "
                ElseIf vchTypeConversion = ConversionVchTypes.Purchase_Order Or vchTypeConversion = ConversionVchTypes.Receipt_Note Then

                    strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Cancelled, blnHold" & _
                      " FROM     tblPurchase AS        tblPurchase  where  " & strVno & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & "  Order by Sortnumber Desc "
                ElseIf vchTypeConversion = ConversionVchTypes.Receipt Or vchTypeConversion = ConversionVchTypes.Payment Or vchTypeConversion = ConversionVchTypes.ContraVoucher Then
                    strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Cancelled, blnHold" & _
                                        " FROM     tblStockJournal AS        tblStockJournal  where  " & strVno & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & "  Order by Sortnumber Desc "
                End If

            ElseIf btnholdshow.Checked Then
                ' The hold and cancelled views read this form's own master table, filtered by the
                ' current voucher type and the matching flag.
                strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Cancelled, blnHold" & _
                        " FROM     " & StrMastertableName & " AS        tblSales  where  " & strVno & "  VchtypeID=" & mytrans.MVchTypeID & " and BlnHold=1  Order by Sortnumber Desc "

            ElseIf btnCancelledShow.Checked Then
                strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Cancelled, blnHold" & _
                  " FROM    " & StrMastertableName & " AS        tblSales  where  " & strVno & "  VchtypeID=" & mytrans.MVchTypeID & " and cancelled=1  Order by Sortnumber Desc "

            End If

            ' Each keystroke runs the query again and rebinds the grid. Column 0 (InvId) is hidden
            ' but is still read by the cell-click handler.
            rsHold.Open(strsql)
            DGVBillSearch.DataSource = rsHold.bsData
            DGVBillSearch.Columns(0).Visible = False
            txtSearchVchNo.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the search, hold and print-settings panels together.
    ''' </summary>
    Private Sub hideallpanels()
        Try
            panelsearch.Visible = False
            panelHold.Visible = False
            panelPrintSettings.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub DGVBillSearch_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBillSearch.CellClick
        Try

            Dim intRow As Integer, invId As Integer

            intRow = Convert.ToInt64(DGVBillSearch.CurrentCell.RowIndex)

            ' A click on the last grid row does nothing.
            If intRow >= DGVBillSearch.Rows.Count - 1 Then Exit Sub

            ' The InvId comes from the hidden first column filled by the search query.
            invId = Val(DGVBillSearch.Rows(intRow).Cells(0).Value)


            ' Held or cancelled vouchers are reopened through LoadWindow using their InvId.
            If btnCancelledShow.Checked Or btnholdshow.Checked Then

                LoadWindow(mytrans.MVchType, True, invId, "", False, mytrans.MParentVchTypeID, 1, -1, False)
            ElseIf btntransform.Checked Then
                Dim vchTypeConversion = Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex))
                ' The conversion type is mapped to a label in the same grouping as the search
                ' query. ProcessConversion reads tblStockJournal for any label other than
                ' "REPACKING".
                If vchTypeConversion = ConversionVchTypes.Quotation Or vchTypeConversion = ConversionVchTypes.SalesOrder Or vchTypeConversion = ConversionVchTypes.DeliveryNote Or vchTypeConversion = ConversionVchTypes.Debit_Note Then
                    ProcessConversion("QUOTATION", invId)
                ElseIf vchTypeConversion = ConversionVchTypes.Purchase_Order Or vchTypeConversion = ConversionVchTypes.Receipt_Note Then
                    ProcessConversion("PURCHASE", invId)
                ElseIf vchTypeConversion = ConversionVchTypes.Receipt Or vchTypeConversion = ConversionVchTypes.Payment Or vchTypeConversion = ConversionVchTypes.ContraVoucher Then
                    ProcessConversion("NOTES", invId)
                End If
            End If

            ' The hold panel is hidden after the row has been handled.
            panelHold.Visible = False

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Information)

        End Try
    End Sub

    ''' <summary>
    ''' Loads an existing voucher into this form. The header goes into the form controls and summary
    ''' grid, and the lines go into DGVItem. Both queries use the same InvID.
    ''' </summary>
    Private Sub ProcessConversion(ByVal SourceVchTYpe As String, ByVal InvID As Long)
        Try
            Dim rsSource As New sqlControl
            Dim StrSourceMastertableName As String = "", StrSourceDetails As String = ""

            ' Only "REPACKING" selects the repacking tables; every other label falls to the
            ' stock-journal tables.
            Select Case SourceVchTYpe
                Case "REPACKING"
                    StrSourceMastertableName = "tblRepacking"
                    StrSourceDetails = "tblRepackingItem"
                Case Else
                    StrSourceMastertableName = "tblStockJournal"
                    StrSourceDetails = "tblStockJournalItem"
            End Select
            'check source table

            rsSource.Open("SELECT    BlnHold,    ISNULL(S.Cancelled, 0) AS Cancelled, S.AutoNum, S.InvId, S.Prefix, S.PriceListID, S.CCID, " & _
                     " S.InvNo, S.InvDate, S.BillTime, S.MOP, S.TaxModeID, S.SalesManID, S.GrossAmt, S.TaxAmt, S.Taxable," & _
                     " S.NonTaxable, S.GSTTotal, S.RefNo, S.EffectiveDate, S.NetAmount, S.UserNarration " & _
                     " FROM   " & StrSourceMastertableName & " AS S " & _
                       "  INNER JOIN dbo.tblLedger ON S.LedgerId = dbo.tblLedger.LID " & _
                       "                WHERE(S.InvId = " & InvID & ") ")

            'get the records for the master table
            If Not rsSource.eof Then
                ' Header fields are filled only when the master query, which needs a matching
                ' tblLedger row, returns a record.
                cmbCostCentre.SelectItem(Val(rsSource("CCID")))


                'check tax mode
                cmbTaxMode.SelectItem(CInt(rsSource("taxmodeID").ToString))
                cmbStaff.SelectItem(CInt(rsSource("SalesmanID").ToString))


                ' The reference number combines the source voucher number and date, separated by
                ' "/".
                txtRefNo.Text = rsSource("invno") & "/" & rsSource("invDate")
                ' Summary values go into fixed column positions of dgv, and a null source value
                ' becomes "0.00".
                dgv.SetValue(7, IIf(IsDBNull(rsSource("GrossAmt")), "0.00", rsSource("GrossAmt")))
                dgv.SetValue(10, IIf(IsDBNull(rsSource("Taxable")), "0.00", rsSource("Taxable")))
                dgv.SetValue(13, IIf(IsDBNull(rsSource("NonTaxable")), "0.00", rsSource("NonTaxable")))
                dgv.SetValue(19, IIf(IsDBNull(rsSource("GSTTotal")), "0.00", rsSource("GSTTotal")))

                dgv.SetValue(31, IIf(IsDBNull(rsSource("NetAmount")), "0.00", rsSource("NetAmount")))
                txtNarration.Text = IIf(IsDBNull(rsSource("UserNarration")), "", rsSource("UserNarration"))
                ' The balance label shows the source net amount.
                lblBalance.Text = rsSource("NetAmount")
            End If

            rsSource = Nothing

            ' A new sqlControl is created for the line query, separate from the one used for the
            ' header.
            rsSource = New sqlControl


            ' Lines are read in serial-number order, joined to tblItemMaster to get the item name
            ' and code.
            rsSource.Open("Select InvID,i.ItemName,i.ItemCode,SlNo,BatchUnique,Expiry,s.BaseCRate" & _
                          ",s.ItemStockID,s.UnitId,S.Unit,SerialNos,S.Qty,Free,Rate,s.MRP" & _
                          ",ITaxableAmount,TaxPer,TaxAmount,GSTTaxPer,GSTTaxAmt,INetAmount,s.ItemId,RateInclusive,CRate,s.Prate,s.IcessPercent, s.IcessAmt, s.IQtyCompCessPer, s.IQtyCompCessAmt" & _
                          " from " & StrSourceDetails & " as  s inner join tblItemMaster i on s.ItemID=i.ItemID" & _
                          " where InvID=" & InvID & " order by slno")

            With DGVItem
                ' Existing lines are cleared first, so the loaded voucher replaces what was in the
                ' grid.
                DGVItem.Rows.Clear()
                'retrieve and write all rows of details
                Do While Not rsSource.eof

                    .Rows.Add()
                    ' Each new row is addressed as RowCount - 1, the row just added.
                    .Item(CSlNo, .RowCount - 1).Value = rsSource("SlNo")
                    .Item(CItemCode, .RowCount - 1).Value = rsSource("ItemCode")
                    .Item(CItemCode, .RowCount - 1).Tag = rsSource("ItemStockID")
                    .Item(CItemName, .RowCount - 1).Value = rsSource("ItemName")
                    .Item(CItemName, .RowCount - 1).Tag = rsSource("ItemStockID")
                    .Item(cBarCode, .RowCount - 1).Tag = rsSource("BatchUnique")
                    .Item(cBarCode, .RowCount - 1).Value = rsSource("BatchUnique")
                    .Item(CExpiry, .RowCount - 1).Value = rsSource("Expiry")
                    .Item(CUnit, .RowCount - 1).Tag = rsSource("UnitId")
                    .Item(CUnit, .RowCount - 1).Value = rsSource("Unit")
                    .Item(CSerialNo, .RowCount - 1).Value = rsSource("SerialNos")
                    ' Quantity is stored, formatted to the global decimals, both as the value and
                    ' in the Tag.
                    .Item(cQty, .RowCount - 1).Value = FormatAmt(Val(rsSource("Qty")), DCSApp.Gdecimal)
                    .Item(cQty, .RowCount - 1).Tag = FormatAmt(Val(rsSource("Qty")), DCSApp.Gdecimal)
                    .Item(cRate, .RowCount - 1).Value = FormatAmt(Val(rsSource("Rate")), DCSApp.Gdecimal)
                    .Item(cMRP, .RowCount - 1).Value = FormatAmt(Val(rsSource("MRP")), DCSApp.Gdecimal)
                    .Item(cStockMRP, .RowCount - 1).Value = FormatAmt(Val(rsSource("MRP")), DCSApp.Gdecimal)
                    .Item(ctaxable, .RowCount - 1).Value = FormatAmt(Val(rsSource("ITaxableAmount")), DCSApp.Gdecimal)
                    .Item(ctaxPer, .RowCount - 1).Value = FormatAmt(Val(rsSource("TaxPer")), DCSApp.Gdecimal)
                    .Item(ctax, .RowCount - 1).Value = FormatAmt(Val(rsSource("TaxAmount")), DCSApp.Gdecimal)
                    ' This column's value receives the GST amount, while its Tag receives the GST
                    ' percentage.
                    .Item(cGSTTaxPer, .RowCount - 1).Value = FormatAmt(Val(rsSource("GSTTaxAmt")), DCSApp.Gdecimal)
                    .Item(cGSTTaxPer, .RowCount - 1).Tag = FormatAmt(Val(rsSource("GSTTaxper")), DCSApp.Gdecimal)

                    .Item(cNetAmount, .RowCount - 1).Value = FormatAmt(Val(rsSource("INetAmount")), DCSApp.Gdecimal)
                    .Item(cItemID, .RowCount - 1).Value = rsSource("ItemID")
                    .Item(cRateinclusive, .RowCount - 1).Value = rsSource("RateInclusive")
                    .Item(cCrate, .RowCount - 1).Value = rsSource("BaseCRate")
                    .Item(cPrate, .RowCount - 1).Value = rsSource("Prate")

                    .Item(cCCessPer, .RowCount - 1).Value = rsSource("IcessPercent")
                    .Item(cCCessPer, .RowCount - 1).Tag = rsSource("IcessAmt")

                    .Item(cCCompCessQty, .RowCount - 1).Value = rsSource("IQtyCompCessPer")
                    .Item(cCCompCessQty, .RowCount - 1).Tag = rsSource("IQtyCompCessAmt")

                    ' Each loaded line gets a group item Tag of 0.
                    .Item(cGroupItemID, .RowCount - 1).Tag = 0

                    'End of tagging
                    rsSource.MoveNext()

                Loop
                ' A blank row is added after the loaded lines.
                .Rows.Add()
            End With

            Select Case mytrans.MParentVchTypeID
                Case 20
                    StrSourceMastertableName = "tblRepacking"
                    StrSourceDetails = "tblRepackingItem"
                Case 41
                    StrSourceMastertableName = "tblStockJournal"
                    StrSourceDetails = "tblStockJournalItem"

            End Select

        Catch ex As Exception
            ' Any error during loading is shown in a message box, and the rows already filled
            ' remain in the grid.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
