' Lists held or cancelled vouchers of the current voucher type, reopens the one picked, and fills
' the shared print object gobjprint before a voucher is printed. The listing handlers run a query
' into rsHold and bind DGVBillSearch, whose hidden column 0 holds InvId. btnOKHold then passes
' that id to LoadWindow. FillPrintDetails reads the loaded voucher from the form's controls and
' from txtVchNo.Tag, so it needs a voucher already on screen. It then reads scheme settings, cash
' desk payments and item rows from the database. The print scheme combos keep each report ID in
' ItemData, which the Delete key uses to remove that scheme's row.
Imports ZensaNo.mdlMain
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports DcsDll

Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    Private Sub btnOKHold_Click(sender As Object, e As EventArgs) Handles btnOKHold.Click
        Try
            Dim intRow As Integer
            If DGVBillSearch.CurrentCell Is Nothing Then Exit Sub
            intRow = Convert.ToInt64(DGVBillSearch.CurrentCell.RowIndex)
            ' Skips the grid's last row. For example, with Rows.Count 5, index 4 exits and only
            ' rows 0 to 3 can be opened.
            If intRow >= (DGVBillSearch.Rows.Count - 1) Then Exit Sub
            ' Column 0 in both listing queries is the hidden InvId. Val gives 0 for an empty or
            ' non-numeric cell.
            Dim VchID As Integer = Val(DGVBillSearch.Rows(intRow).Cells(0).Value)
            ' The panel is hidden only when LoadWindow returns without an exception; on an error
            ' the message is shown and the list stays open.
            LoadWindow(mytrans.MVchType, True, VchID, "", False, 1, 1, -1, False)
            panelHold.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub BtnCloseHold_Click(sender As Object, e As EventArgs) Handles BtnCloseHold.Click
        panelHold.Visible = False
    End Sub

    ''' <summary>
    ''' Reruns the normal search handler to refill the list, then shows the search box again, which
    ''' the hold and cancelled listings hide.
    ''' </summary>
    Private Sub BtnAllShow_Click(sender As Object, e As EventArgs) Handles BtnAllShow.Click
        Try
            txtSearchVchNo_TextChanged(sender, e)
            txtSearchVchNo.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Bound to both Click and CheckedChanged, so one click can run this twice; each run reopens
    ''' the same query and rebinds the grid. Without a voucher type id there is nothing to filter
    ''' on, so it exits.
    ''' </summary>
    Private Sub btnCancelledShow_Click(sender As Object, e As EventArgs) Handles btnCancelledShow.Click, btnCancelledShow.CheckedChanged
        Try
            Dim strSQL As String
            If mytrans.MVchTypeID = 0 Then Exit Sub

            ' Shows at most the 10 cancelled vouchers with the highest Sortnumber for this voucher
            ' type. The type id is joined into the SQL text.
            strSQL = "  SELECT   top 10     InvId, InvNo, InvDate, BillAmt, Cancelled, blnHold" & _
" FROM   " & StrMastertableName & "  where VchtypeID=" & mytrans.MVchTypeID & " and cancelled=1" & _
" Order by Sortnumber Desc "
            rsHold.Open(strSQL)

            DGVBillSearch.DataSource = rsHold.bsData
            DGVBillSearch.Columns(0).Visible = False
            DGVBillSearch.Focus()
            ' The type combo is cut down to the one current voucher type, matching the filter used
            ' in the query.
            cmbVchtype.Items.Clear()
            cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, mytrans.MVchType, -1)
            cmbVchtype.SelectedIndex = 0
            txtSearchVchNo.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnholdshow_CheckedChanged(sender As Object, e As EventArgs) Handles btnholdshow.CheckedChanged
        Try
            Dim strSQL As String

            ' Same listing as the cancelled view, but filtered on BlnHold=1. No zero-type check is
            ' made before the query runs.
            strSQL = "  SELECT   top 10     InvId, InvNo, InvDate, BillAmt, Cancelled, blnHold" & _
" FROM      " & StrMastertableName & " AS  tblSales" & _
"  where VchtypeID=" & mytrans.MVchTypeID & " and BlnHold=1 Order by Sortnumber Desc "
            rsHold.Open(strSQL)

            DGVBillSearch.DataSource = rsHold.bsData
            DGVBillSearch.Columns(0).Visible = False
            txtSearchVchNo.Visible = False
            DGVBillSearch.Focus()
            cmbVchtype.Items.Clear()
            cmbVchtype.AddItem(mytrans.MVchType, mytrans.MVchTypeID, mytrans.MVchType, -1)
            cmbVchtype.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Only hides the print settings panel; the scheme combos keep their contents.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnCloseprintSettings.Click
        panelPrintSettings.Visible = False
    End Sub
    ''' <summary>
    ''' Fills gobjprint in two separate Try blocks. If the header part fails, a message is shown and
    ''' the item rows are still loaded into arrays sized by whatever NoOfItems then holds.
    ''' </summary>
    Private Sub FillPrintDetails(Optional ByVal blnPreview As Boolean = False)
        Dim mCols As Long
        Dim rsShopDets As sqlControl
        Dim rsItems As sqlControl
        Dim barcodestring As String
        Dim lngRow As Long
        Dim ItemCodeLength As Long
        Dim blnShowDescrip As Boolean
        Dim blnShowNumber As Boolean
        Dim rsTemp As sqlControl
        Dim BlnshowUnicodeTamil As Boolean
        Dim BlnshowUnicodeHindi As Boolean
        Dim BlnshowUnicodeMalayalam As Boolean
        Dim BlnshowUnicodeKannada As Boolean
        Dim BlnshowUnicodeEnglish As Boolean
        Dim BlnShowTax As Boolean
        Dim BlnHSNwise As Boolean
        Dim BlnPerpetualTaxRound As Boolean
        Dim blnShowNarration As Boolean
        Dim blnShowItemCode As Boolean
        Dim MIntUnicodeType As Integer
        Dim BlnShowTime As Boolean
        Dim BlnShowBatch As Boolean
        Dim BlnShowMfg As Boolean

        Dim BlnShowExpiry As Boolean
        Dim BlnShowMRP As Boolean
        Dim BlnShowSchedule As Boolean
        Dim aHSN As String
        Dim bHSN As String
        Dim cHSN As String
        Dim dHSN As String
        Dim aTaxable As String
        Dim bTaxable As String
        Dim cTaxable As String
        Dim dTaxable As String
        Dim aTaxZero As String
        Dim bTaxZero As String
        Dim cTaxZero As String
        Dim dTaxZero As String
        Dim a As String
        Dim b As String
        Dim c As String
        Dim d As String
        Dim strUOM As String
        Dim StrStyleID As String
        Dim lngSlNoDigits As Int64
        Dim lngInwordsCharWidth As Long
        Dim lngNarrationWidth As Long
        Dim blnPrinterSettings As Boolean

        Try
            Dim intStore As Integer
            gobjprint.NoOfItems = DGVItem.RowCount + 200

            With gobjprint
                ReDim .SlNo(gobjprint.NoOfItems)
                ReDim .ScheduleNo(gobjprint.NoOfItems)
                ReDim .ItemName(gobjprint.NoOfItems)
                ReDim .ItemCodeunicode(gobjprint.NoOfItems)
                ReDim .ItemNameUnicode(gobjprint.NoOfItems)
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
                .InvDate = Format(CDate(dtpVchDate.Value), "dd/MMM/yyyy")
                ' The printed invoice number is the prefix text joined directly to the number
                ' text, with no separator.
                .invno = txtvchnoPrefix.Text & txtVchNo.Text
                .InvTime = Format(CDate(dtpVchTime.Value), "hh:mm tt")
                .TaxMode = cmbTaxMode.Text
                .PageHeader = UCase(mytrans.MVchType)
                .RefNO = txtRefNo.Text
                'Shop details
                rsShopDets = New sqlControl
                'Party details
                If Trim(gobjprint.PartyAddress) = "0" Then gobjprint.PartyAddress = ""
                ' The three address lines are cleared first because splitStrToThree appends to the
                ' third line. Without this, text from the previous print would remain. A party
                ' address of "0" was already treated as empty before the split.
                .PartyAddress1 = ""
                .PartyAddress2 = ""
                .PartyAddress3 = ""
                splitStrToThree(.PartyAddress, .PartyAddress1, .PartyAddress2, .PartyAddress3)
                .CostCentre = cmbCostCentre.Text
                ' Totals are read from dgv by fixed column index, and Val turns each text value
                ' into a number before formatting.
                .QtyTotal = FormatAmt(Val(dgv.GetValue(1).ToString), "")
                .taxamount = FormatAmt(Val(dgv.GetValue(16).ToString), "")
                .TaxSplit = GetTaxSplitString()
                .CGSTTotal = FormatAmt(Val(dgv.GetValue(19).ToString), "")
                .TaxableAmount = FormatAmt(Val(dgv.GetValue(10).ToString), "")
                .ItemDiscount = FormatAmt(0, "")
                ' BillAmount comes from the balance label and TotalAmount from the net amount box;
                ' both use the DCSApp.GBizAmt format.
                .BillAmount = Format(Val(lblBalance.Text), DCSApp.GBizAmt)
                .NetValAmt = FormatAmt(Val(dgv.GetValue(31).ToString), "")
                .TotalAmount = Format(Val(txtNetAmount.Text), DCSApp.GBizAmt)
                Dim obj As New NoConversion
                .Inwords = obj.NoConvertion(Val(lblBalance.Text), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)
                ' Eight alternating passes collapse runs of spaces. Five spaces become three after
                ' the first "  " pass, then one after the first "   " pass.
                .Inwords = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(.Inwords, "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " "), "  ", " "), "   ", " ")
                ' " Only" is appended unless the word already appears somewhere in the text,
                ' compared in upper case.
                If InStr(1, UCase(.Inwords), "ONLY") = 0 Then
                    .Inwords = Trim(.Inwords) & " Only"
                End If
                .SalesMan = cmbStaff.Text
                .Narration = txtNarration.Text
                ' Payment split fields are filled only for cash desk vouchers, keyed by voucher
                ' type and the invoice id in txtVchNo.Tag. When no row is found, these fields keep
                ' their previous values.
                If mytrans.BLNCASHDESK Then
                    Dim rs As sqlControl = New sqlControl
                    rs.Open("SELECT     [BillAmount]      ,[CardAmount],[CardNotes],[CreditAmount],[BankTransferAmount],[ChequeAmount],[WalletsAmount]      ,[Cash]      ,[BalanceAmount]  FROM [tblCashDeskdetails]  where  VchTypeID=" & mytrans.MVchTypeID & " and InvID=" & Val(txtVchNo.Tag))
                    If Not rs.eof() Then
                        .CardAmount = Format(Val(rs("CardAmount")), DCSApp.GBizAmt)
                        .CardNotes = Format(Val(rs("CardNotes")), DCSApp.GBizAmt)
                        .CreditAmount = Format(Val(rs("CreditAmount")), DCSApp.GBizAmt)
                        .BankTransferAmount = Format(Val(rs("BankTransferAmount")), DCSApp.GBizAmt)
                        .ChequeAmount = Format(Val(rs("ChequeAmount")), DCSApp.GBizAmt)
                        .WalletsAmount = Format(Val(rs("WalletsAmount")), DCSApp.GBizAmt)
                        .Cash = Format(Val(rs("Cash")), DCSApp.GBizAmt)
                        ' The stored balance is printed with its sign flipped, so a stored 50
                        ' prints as -50.
                        .BalanceAmount = Format(Val(rs("BalanceAmount")) * -1, DCSApp.GBizAmt)
                    End If
                End If
                'Column Settings
                rsTemp = New sqlControl
                blnPrinterSettings = True
                lngInwordsCharWidth = 43
                ' Scheme flags come from the report chosen in cmbPrintScheme1. With no row, or
                ' with NULL columns, they stay False or 0. Only a stored 1 turns a flag on.
                rsTemp.Open("Select CharWidthSerialNo,BlnShowSerialNo ,blnShowDescription from tblReportXML where REportID=" & Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)))
                If Not rsTemp.eof Then
                    If Not IsDBNull(rsTemp("BlnShowDescription")) Then blnShowDescrip = IIf(Val(rsTemp("BlnShowDescription")) = 1, True, False)
                    If Not IsDBNull(rsTemp("BlnShowSerialNo")) Then blnShowNumber = IIf(Val(rsTemp("BlnShowSerialNo")) = 1, True, False)
                    If Not IsDBNull(rsTemp("CharWidthSerialNo")) Then lngSlNoDigits = Val(rsTemp("CharWidthSerialNo"))
                End If
                'End Column Settings
                gobjprint.RateTotal = 0
                gobjprint.GrossAmountInc = 0
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Try
            'Item Rows
            rsItems = New sqlControl
            ' Reads the lines of the invoice in txtVchNo.Tag, ordered by SlNo. The inner joins
            ' drop items that have no matching manufacturer or category. The left join to the HSN
            ' table can give a NULL HSN code. All GST comes through the CGST columns. The SGST,
            ' IGST and rate discount columns are constant zeros.
            rsItems.Open("SELECT    tblSalesItem.SlNo, HSNcode, tblItemMaster.ItemCode, tblItemMaster.ItemName, tblItemMaster.ItemNameUniCode, tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, tblCategories.Category, tblManufacturer.MnfName, tblSalesItem.Qty, tblSalesItem.Free, tblSalesItem.Unit," & FormatSQL("tblSalesItem.Rate") & " as Rate, tblSalesItem.TaxPer," & _
            " " & FormatSQL("tblSalesItem.TaxAmount") & "  as TaxAmount," & FormatSQL("tblSalesItem.Discount") & " as Discount  , " & _
            "tblSalesItem.MRP" & " as MRP, tblSalesItem.ItemDiscountPer," & FormatSQL("tblSalesItem.ItemDiscount") & " as ItemDIscount," & FormatSQL("tblSalesItem.ITaxableAmount") & " as ITaxableAmount," & FormatSQL("tblSalesItem.INetAmount") & " as INetAmount, tblSalesItem.GSTTaxPer as CGSTTaxPer, " & FormatSQL("tblSalesItem.GSTTaxAmt") & " as CGSTTaxAmt, 0 as SGSTTaxPer, " & Format(0, DCSApp.GBizAmt) & " as SGSTTaxAmt, 0 as IGSTTaxPer, " & Format(0, DCSApp.GBizAmt) & " as IGSTTaxAmt, 0 as iRateDiscPer," & Format(0, DCSApp.GBizAmt) & " as iRateDiscount, tblSalesItem.InvID" & _
            " FROM       " & StrDetailTableName & " AS     tblSalesItem" & _
            " INNER JOIN tblItemMaster ON tblSalesItem.ItemId = tblItemMaster.ItemID" & _
            " INNER JOIN tblManufacturer ON tblItemMaster.MNFID = tblManufacturer.MnfID" & _
            " INNER JOIN tblCategories ON tblItemMaster.CategoryID = tblCategories.CategoryID" & _
            " left OUTER JOIN tblHSNCode on tblItemMaster.HSNID = tblHSNCode.HSNID" & _
            " Where InvID=" & Val(txtVchNo.Tag) & " Order by SLNo")
            ' Item arrays are filled from index 1, so slot 0 stays unused.
            lngRow = 1

            Do While Not rsItems.eof
                With gobjprint
                    ' The printed serial number is the running row position, not the stored SlNo.
                    .SlNo(lngRow) = CStr(lngRow)
                    ' Appending "" turns the HSN code into text; the left join can give NULL here.
                    .ScheduleNo(lngRow) = rsItems.Item("HSNCODE") & ""
                    .Mnf(lngRow) = rsItems.Item("MnfName")
                    .ItemName(lngRow) = rsItems.Item("ItemName")
                    .ItemCode(lngRow) = rsItems.Item("ItemCode")
                    .BatchCode(lngRow) = rsItems.Item("BatchCode")
                    .Expiry(lngRow) = rsItems.Item("Expiry")
                    .MRP(lngRow) = rsItems.Item("MRP")
                    .Rate(lngRow) = rsItems.Item("RAte")
                    ' Both Rate and RateINC get the same stored rate value.
                    .RateINC(lngRow) = rsItems.Item("RAte")

                    .Qty(lngRow) = rsItems.Item("qty")
                    .UNIT(lngRow) = rsItems.Item("unit")
                    .SGSTAmt(lngRow) = Format(Val(rsItems.Item("SGSTTaxAmt")), DCSApp.GBizAmt)
                    .CGSTAmt(lngRow) = Format(Val(rsItems.Item("CGSTTaxAmt")), DCSApp.GBizAmt)
                    .IGSTAmt(lngRow) = Format(Val(rsItems.Item("IGSTTaxAmt")), DCSApp.GBizAmt)
                    .CGSTPer(lngRow) = Format(Val(rsItems.Item("CGSTTaxPer")), DCSApp.GBizAmt)
                    .SGSTPer(lngRow) = Format(Val(rsItems.Item("SGSTTaxPer")), DCSApp.GBizAmt)
                    .IGSTPer(lngRow) = Format(Val(rsItems.Item("IGSTTaxPer")), DCSApp.GBizAmt)
                    .ItemCodeunicode(lngRow) = rsItems.Item("ItemcodeUniCode")
                    .ItemNameUnicode(lngRow) = rsItems.Item("ItemNameUniCode")
                    .GrossVal(lngRow) = Format(Val(rsItems.Item("ITaxableAmount")), DCSApp.GBizAmt)
                    .GrossAmountInc = 0
                    ' This blank is overwritten with the formatted item discount a few lines
                    ' below.
                    .ItemDiscAmt(lngRow) = ""
                    .DiscAmt(lngRow) = ""
                    .NetVal(lngRow) = Format(Val(rsItems.Item("INetAmount")), DCSApp.GBizAmt)
                    .TaxAmt(lngRow) = Format(Val(rsItems.Item("TaxAmount")), DCSApp.GBizAmt)
                    .TaxPer(lngRow) = rsItems.Item("TaxPer")
                    .ItemDiscAmt(lngRow) = Format(Val(rsItems.Item("ItemDiscount")), DCSApp.GBizAmt)
                End With
                lngRow = lngRow + 1
                rsItems.MoveNext()
            Loop
            ' The item count is set to the number of rows read; three rows leave lngRow at 4,
            ' giving 3. If the loop throws, this line is skipped and the padded size stays.
            gobjprint.NoOfItems = lngRow - 1
            'End Item Rows
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Splits on CR. The first piece is kept as it is, the second has LF removed, and every later
    ''' piece is appended to address3 with a trailing space. "A", CR LF, "B", CR LF, "C", CR LF, "D"
    ''' gives "A", "B" and "C D ". Text separated by LF only stays in address1.
    ''' </summary>
    Private Sub splitStrToThree(ByVal StringVal As String, ByRef address1 As String, ByRef address2 As String, ByRef address3 As String)
        Dim strAddress() As String
        Dim lngMax As Long, i As Long
        strAddress = Split(StringVal, vbCr)
        lngMax = UBound(strAddress)
        For i = 0 To lngMax
            Select Case i
                Case 0
                    address1 = strAddress(i)
                Case 1
                    address2 = Replace(strAddress(i), vbLf, "")
                Case Else
                    address3 = address3 & Replace(strAddress(i), vbLf, "") & " "
            End Select
        Next i
    End Sub


    ''' <summary>
    ''' On Delete, and after a Yes answer, the scheme's report row is removed before its list entry.
    ''' </summary>
    Private Sub cmbPrintScheme1_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbPrintScheme1.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Do you want to remove this print scheme", vbQuestion + vbYesNo) = vbYes Then
                    ' The database row is deleted before the list entry is removed. Any error,
                    ' including no selection, is shown in a message.
                    rs.Execute("Delete from tblReportXML where reportID=" & cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex))
                    Me.cmbPrintScheme1.Items.RemoveAt(cmbPrintScheme1.SelectedIndex)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmbPrintScheme1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPrintScheme1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Works the same way for the second scheme combo. The selected entry's ItemData report ID
    ''' selects the tblReportXML row to delete, and then the entry is removed from the list. Errors,
    ''' including having no selection, are shown in a message.
    ''' </summary>
    Private Sub cmbPrintScheme2_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbPrintScheme2.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Do you want to remove this print scheme", vbQuestion + vbYesNo) = vbYes Then
                    rs.Execute("Delete from tblReportXML where reportID=" & cmbPrintScheme2.ItemData(cmbPrintScheme2.SelectedIndex))
                    Me.cmbPrintScheme2.Items.RemoveAt(cmbPrintScheme2.SelectedIndex)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
