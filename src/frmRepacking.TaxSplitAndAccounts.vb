' Builds a printable tax summary from the item grid, posts voucher rows for an invoice, reads
' weighing-machine barcodes and fills message templates, and handles several grid and button
' events on the repacking form. GetTaxSplitString groups DGVItem rows by tax percent in an array,
' then renders aligned text columns. AccountsPosting reads grouped sums, fills dgvAccounts,
' deletes earlier voucher rows for the invoice and inserts one row per non-zero amount. The
' voucher-type handlers load cmbVchtype from ID lists held in mytrans, then rerun the voucher
' search. Most amounts pass through Val, so blank or non-numeric text counts as zero.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

#Region "Class level definations"

#End Region

    ''' <summary>
    ''' Returns the tax summary as one string: a rule line, a header, one line per distinct tax
    ''' percent, and a closing rule. On any exception it shows the message and returns Nothing.
    ''' </summary>
    Private Function GetTaxSplitString() As String
        Try
            ' Column slots of TaxSplitArr: 0 holds the formatted tax percent, 1 the summed taxable
            ' amount, 4 the summed GST-mode value and 5 the summed VAT-mode tax.
            Dim PriceIndex As Single = 0
            Dim lblTxblAmountIndex As Single = 1
            Dim taxIndex As Single = 4
            Dim GSTtaxAmountindex As Single = 5

            ' Sized with one slot per grid row, so even when every row has its own percent there
            ' is room.
            Dim TaxSplitArr(DGVItem.RowCount, 5) As Object
            Dim isVATRegister As Boolean = False
            Dim isGSTRegister As Boolean = False
            Dim newSrno As Long = 0
            ' Stops one row short of RowCount, so the grid's final row is never summed.
            For index = 0 To DGVItem.RowCount - 2 Step 1
                Dim blGSTRegister As Boolean = False
                Dim newPrice As Double = 0
                ' The grouping key is the row's ctaxPer value, not a price, despite the variable
                ' name.
                newPrice = Val(DGVItem.Item(ctaxPer, index).Value.ToString)

                ' Looks for an existing slot with the same percent. Unused slots hold Nothing,
                ' which VB compares equal to "", so they are skipped by the first test.
                For splitIndex = 0 To UBound(TaxSplitArr) - 1
                    ' The VAT or GST column is only shown if at least one counted row has a
                    ' non-zero amount for the current mode.
                    If (cmbTAXMode.Text = "VAT") Then
                        If Val(DGVItem.Item(ctax, index).Value.ToString) > 0 Then
                            isVATRegister = True
                        End If
                    Else
                        If Val(DGVItem.Item(cGSTTaxPer, index).Tag.ToString) > 0 Then
                            isGSTRegister = True
                        End If
                    End If
                    ' Example: rows at 5%, 5% and 12% give slot 0 for 5% (second row added to it
                    ' here) and slot 1 for 12%, so newSrno ends at 2.
                    If TaxSplitArr(splitIndex, PriceIndex) <> "" And (Val(TaxSplitArr(splitIndex, PriceIndex)) = newPrice) Then
                        TaxSplitArr(splitIndex, lblTxblAmountIndex) = Val(TaxSplitArr(splitIndex, lblTxblAmountIndex)) + Val(DGVItem.Item(ctaxable, index).Value.ToString)
                        If cmbTAXMode.Text = "VAT" Then
                            TaxSplitArr(splitIndex, GSTtaxAmountindex) = Val(TaxSplitArr(splitIndex, GSTtaxAmountindex)) + Val(DGVItem.Item(ctax, index).Value.ToString)
                        Else
                            TaxSplitArr(splitIndex, taxIndex) = Val(TaxSplitArr(splitIndex, taxIndex)) + Val(DGVItem.Item(cGSTTaxPer, index).Value.ToString)
                        End If
                        blGSTRegister = True
                    End If
                Next
                ' No slot matched, so the row opens a new slot at newSrno. Rows with an empty item
                ' name are not given a slot.
                If blGSTRegister = False Then
                    If DGVItem.Item(CItemName, index).Value.ToString <> "" Then

                        TaxSplitArr(newSrno, PriceIndex) = FormatAmt(newPrice, "")
                        TaxSplitArr(newSrno, lblTxblAmountIndex) = FormatAmt(Val(TaxSplitArr(newSrno, lblTxblAmountIndex)) + Val(DGVItem.Item(ctaxable, index).Value.ToString), "")
                        If cmbTAXMode.Text = "VAT" Then
                            TaxSplitArr(newSrno, GSTtaxAmountindex) = FormatAmt(Val(TaxSplitArr(newSrno, GSTtaxAmountindex)) + Val(DGVItem.Item(ctax, index).Value.ToString), "")
                        Else
                            TaxSplitArr(newSrno, taxIndex) = FormatAmt(Val(TaxSplitArr(newSrno, taxIndex)) + Val(DGVItem.Item(cGSTTaxPer, index).Value.ToString), "")
                        End If
                        newSrno += 1
                    End If
                End If
            Next
            Dim lineLength As Integer = 0
            ' The rule is 35 characters; Mid cuts it to the header width, or keeps all 35 if the
            ' header is wider.
            Dim linestring As String = "   " & "________________________________"
            Dim data As String

            ' Header widths match the data lines below: 8 for the percent, 12 for taxable, then 12
            ' for VAT or 10 for GST.
            data = Aligntext("Tax%", 8, 1, False) & Aligntext("Taxable", 12, 2, False)
            If cmbTAXMode.Text = "VAT" Then
                If isVATRegister Then data = data & Aligntext("VAT", 12, 2, False)

                lineLength = data.Length
                data = data & vbNewLine & Mid(linestring, 1, lineLength) & vbNewLine
            Else
                If isGSTRegister Then data = data & Aligntext("GST", 10, 2, False)
                lineLength = data.Length
                data = data & vbNewLine & Mid(linestring, 1, lineLength) & vbNewLine
            End If
            ' Only the slots filled so far (0 to newSrno - 1) are written; the rest of the array
            ' stays empty.
            If newSrno > 0 Then
                For splitIndex = 0 To newSrno - 1
                    data = data & Aligntext(TaxSplitArr(splitIndex, PriceIndex), 8, 1, False) & Aligntext(FormatAmt(TaxSplitArr(splitIndex, lblTxblAmountIndex), ""), 12, 2, False)
                    If cmbTAXMode.Text = "VAT" Then
                        If isVATRegister Then data = data & Aligntext(FormatAmt(TaxSplitArr(splitIndex, GSTtaxAmountindex), ""), 12, 2, False)
                    Else
                        If isGSTRegister Then data = data & Aligntext(FormatAmt(TaxSplitArr(splitIndex, taxIndex), ""), 10, 2, False)
                    End If
                    data = data & vbNewLine
                Next

            End If
            ' The rule line is placed above the header here; the header itself already carries one
            ' below it.
            data = Mid(linestring, 1, lineLength) & vbNewLine & data & Mid(linestring, 1, lineLength)
            Return data
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

    Private Sub btnTestPrint2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestPrint2.Click

        Dim mForm As frmBarCode
        Dim retForm As Form

    End Sub

#Region "Processing of Notes"
    ''' <summary>
    ''' Has no Handles clause, so it only runs if wired up elsewhere. The ID list is pasted straight
    ''' into the IN clause, so it must be a comma-separated list of numeric IDs.
    ''' </summary>
    Private Sub btnNotesProcessing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If mytrans.strNoteVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned delivery note/receipt Note Voucher types ro proceed")
        Else
            loadcontrol(cmbVchtype, "Select vchtypeID,vchtype from tblvchtype where vchtypeID in(" & mytrans.strNoteVchTypeIDS & ")", False, False, True, False)
            ' Reruns the voucher search so results match the newly loaded voucher types.
            txtSearchVchNo_TextChanged(sender, e)
        End If

    End Sub
#End Region

    Private Sub txtItemName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItemName.Click
        ' Opens the item master for the ID in the textbox Tag; an empty or non-numeric Tag gives
        ' 0.
        LoadForm("ITEMMASTER", True, Val(txtItemName.Tag), False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub

    Private Sub BTNrEFRESHsUBWINDOW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNrEFRESHsUBWINDOW.Click
        BindSubwindow()
        Dim c As New notifier
        c.shownotification("ItemSubwindow", "Please enter username. Admin is default user name admin is default password")
    End Sub

    Private Sub btnPrintbarCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintbarCode.Click
        ' Needs a current cell; SelectedRows(0) below still throws if no row is selected, which
        ' the Catch reports as a message.
        If Not dgvSubMenu.CurrentCell Is Nothing Then
            frmBarCode.Show()

            Try
                Dim ItemStockID As Integer
                ' The first cell of the selected row holds the tblItemStock ID used to look up the
                ' batch code.
                ItemStockID = Val(dgvSubMenu.SelectedRows(0).Cells(0).Value.ToString)
                frmBarCode.loadwindow(2, 0, 0, "")


                Dim batchCode As String
                batchCode = GetTableValue("tblItemStock", "BatchCode", "where ItemStockID=" & ItemStockID)
                Dim CurrectRowIndex As Integer = Convert.ToInt64(dgvSubMenu.CurrentCell.RowIndex)
                ' The barcode search is only run when the current row is not the last grid row.
                If CurrectRowIndex < dgvSubMenu.Rows.Count - 1 Then

                    frmBarCode.rdbSearchBarcode.Checked = True

                    frmBarCode.txtSearchBarcode.Text = batchCode
                    frmBarCode.Focus()

                    ' Calls the search button handler on the barcode form directly, as if its
                    ' button had been clicked.
                    frmBarCode.txtSearchBarcode_TButtonClick(sender, e)
                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
        End If
    End Sub

    Private Sub DGVItem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVItem.DataError
        ' Errors in Double columns are dropped silently, because handling DataError stops the grid
        ' from showing its own error dialog.
        If DGVItem.Columns(e.ColumnIndex).ValueType.ToString() <> "System.Double" Then
            Dim anotifier As notifier = New notifier
            anotifier.shownotification("Transaction", "Enter Correct Data")
        End If
    End Sub

#Region "Procedures for Barcodes and batch Codes"

    Private Sub DGVBatch_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBatch.CellContentClick
    End Sub

    ''' <summary>
    ''' Splits a weighing-machine barcode into fields, using a pattern such as "21/22,W=5,R=5,P=3".
    ''' The function returns the field after the prefix, retWeight gets the next field (scaled) and
    ''' retrate the last one. A barcode whose prefix matches neither pattern prefix comes back
    ''' unchanged.
    ''' </summary>
    Public Function getBatchCodeFromWeighingMachine(ByVal batchcode As String, ByRef retWeight As Double, ByRef retrate As Double, ByVal mStrbarCodePattern As String, ByVal MDBlFactor As Double) As String
        Dim batchlen As String
        Dim weightLen As Long
        Dim rateLen As Long
        Dim partialcodeLen As Long
        On Error GoTo ErrorHandler

        Dim StrArr() As String
        StrArr = Split(mStrbarCodePattern, ",")
        ' Fewer than four comma-separated parts returns 0, which becomes the string "0".
        If UBound(StrArr) < 3 Then
            getBatchCodeFromWeighingMachine = 0
            Exit Function
        End If
        Dim Arr() As String
        Dim qtyArr() As String
        ' Without a "/", only one prefix exists and the second becomes "", after a warning about
        ' the older format.
        If InStr(1, StrArr(0), "/", CompareMethod.Text) > 0 Then

            qtyArr = Split(StrArr(0), "/")
            ' The barcode prefix length is taken from the first pattern prefix, so both prefixes
            ' should have the same length.
            batchlen = Len(qtyArr(0))
        Else
            MsgBox("Old Weighing machine format detected. please change to new with qty Field also", MsgBoxStyle.Critical)

            batchlen = Len(StrArr(0))
            qtyArr = New String() {StrArr(0), ""}
        End If
        ' Each length is the number after "=" in its part. A part with no "=" makes Arr(1) fail
        ' and goes to ErrorHandler.
        Arr = Split(StrArr(1), "=")
        weightLen = Val(Arr(1))
        If UBound(StrArr) > 1 Then
            Arr = Split(StrArr(2), "=")
            rateLen = Val(Arr(1))
        End If
        If UBound(StrArr) > 2 Then
            Arr = Split(StrArr(3), "=")
            partialcodeLen = Val(Arr(1))
        End If
        ' The comparison ignores case on both sides.
        If Not (UCase(qtyArr(0)) = UCase(myleft(batchcode, batchlen)) Or UCase(qtyArr(1)) = UCase(myleft(batchcode, batchlen))) Then

            getBatchCodeFromWeighingMachine = batchcode
            Exit Function
        End If
        Dim TBPartCode As String = UCase(myleft(batchcode, batchlen))
        Dim TBWeight As String = Mid(batchcode, batchlen + 1, weightLen)
        ' Find out GSt or VAT TR

        Dim VATTr As Boolean = False
        ' Here TBPartCode is upper-cased but qtyArr(1) is not, so a lower-case second prefix never
        ' selects this branch.
        If TBPartCode = qtyArr(1) Then VATTr = True
        If MDBlFactor = 0 Then MDBlFactor = 1000
        ' Example with "21/22,W=5,R=5,P=3" and barcode "211234500500099": the field after the
        ' prefix is "12345", this field is "00500" and the last field is "099".
        Dim TBRate As String = Mid(batchcode, batchlen + weightLen + 1, rateLen)
        If VATTr Then
            TBRate = Val(TBRate)
        Else
            ' With prefix 21 and factor 0 (which defaults to 1000), 500 becomes 0.5; with prefix
            ' 22 it stays 500.
            TBRate = Val(TBRate) / MDBlFactor
        End If
        Dim TBMRP As String = Mid(batchcode, batchlen + weightLen + rateLen + 1, partialcodeLen)
        getBatchCodeFromWeighingMachine = TBWeight
        retWeight = CDbl(TBRate)
        retrate = Val(TBMRP)
        Exit Function
' Any runtime error shows its description and returns Nothing; the ByRef outputs keep whatever
' values they held.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
        Resume
        Exit Function
    End Function

#End Region

    Private Sub DGVBatch_MouseDown(sender As Object, e As MouseEventArgs) Handles DGVBatch.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            batchDisplay.Visible = False
        End If
    End Sub
    Private Sub btnAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccounts.Click
        AccountsPosting()
    End Sub
    ''' <summary>
    ''' Only parent voucher type 20 is posted; every other type leaves the method at once.
    ''' </summary>
    Private Sub AccountsPosting()
        Select Case mytrans.MParentVchTypeID
            Case 20
            Case Else
                Exit Sub
        End Select
        Dim sqlCon As sqlControl
        Dim lngDrLID As Long
        Try
            sqlCon = New sqlControl
            ' Sums the invoice's item lines per combination of tax, GST and cess percents. The
            ' invoice ID comes from the txtVchNo Tag, and the table names come from
            ' StrDetailTableName and StrMastertableName.
            sqlCon.Open("SELECT        TOP (100) PERCENT tblSalesItem.TaxPer, SUM(tblSalesItem.TaxAmount) AS TaxAmount, SUM(tblSalesItem.ITaxableAmount) AS ITaxableAmount, SUM(tblSalesItem.INetAmount) AS INetAmount, tblSalesItem.GSTTaxPer, SUM(tblSalesItem.GSTTaxAmt) AS GSTTaxAmt, tblSalesItem.IcessPercent, SUM(tblSalesItem.IcessAmt) AS IcessAmt, tblSalesItem.IQtyCompCessPer, SUM(tblSalesItem.IQtyCompCessAmt) AS IQtyCompCessAmt FROM  " & StrDetailTableName & " as  tblSalesItem INNER JOIN  " & StrMastertableName & " as tblSales ON tblSalesItem.InvID = TBLSALES.InvId  WHERE(tblSalesItem.InvID = " & Val(txtVchNo.Tag) & ") GROUP BY tblSalesItem.TaxPer, tblSalesItem.GSTTaxPer, tblSalesItem.IcessPercent, tblSalesItem.IQtyCompCessPer ORDER BY GSTTaxAmt ")
            dgvAccounts.Rows.Clear()
            Dim strRow() As String
            Dim lngTemp As Long
            Dim strTemp As String
            Dim intCrLID As Integer
            Dim dblAmountD, dblAmountC As Double
            Dim lngVchID As Long
            Select Case mytrans.MParentVchTypeID
                Case 20
                    lngDrLID = -1
            End Select
            ' The RoundOff row is added with a zero amount.
            strRow = New String() {"RoundOff", 0, Math.Abs(Val(0)), 20, "RoundOff", lngDrLID, "DrLID"}
            dgvAccounts.Rows.Add(strRow)
            Select Case mytrans.MParentVchTypeID
                Case 20
                    ' OtherExpense and CashDiscount are read through sqlCon by column name. The
                    ' discount is negated, so after the sign test below it posts on the debit
                    ' side.
                    strRow = New String() {"OtherExpense", 0, sqlCon("OtherExpense"), 23, "OtherExpense", lngDrLID, "DRLID"}
                    dgvAccounts.Rows.Add(strRow)
                    strRow = New String() {"CashDiscount", 0, sqlCon("CashDiscount") * -1, lngDrLID, "dRLID", 39, "cashDiscount Paid"}
                    dgvAccounts.Rows.Add(strRow)
            End Select
            lngTemp = 0
            strTemp = ""
            intCrLID = 0
            dblAmountD = 0
            dblAmountC = 0
            ' One VchID is taken before the loop and shared by every row inserted for this
            ' posting.
            lngVchID = GetMaxID("tblVoucherMaster", "VChID", "")
            ' Clears earlier postings for this invoice and voucher type, so posting again replaces
            ' rows instead of doubling them.
            sqlCon.Execute(" delete from tblVoucherMaster where refID=" & Val(txtVchNo.Tag) & " and vchtypeID =" & mytrans.MVchTypeID)
            For rowIndex As Integer = 0 To dgvAccounts.RowCount - 1
                ' Only rows with a non-zero Amount are posted, so the zero RoundOff row is
                ' skipped.
                If Not Val(dgvAccounts("Amount", rowIndex).Value) = 0 Then
                    Select Case mytrans.MParentVchTypeID
                        Case 20
                            intCrLID = Val(dgvAccounts("CrLID", rowIndex).Value)
                            lngDrLID = Val(dgvAccounts("DRLID", rowIndex).Value)
                            ' Positive amounts post as credit; negative ones post their absolute
                            ' value as debit. For example, -25 gives AmountD 25 and AmountC 0.
                            If Val(Val(dgvAccounts("Amount", rowIndex).Value)) > 0 Then
                                dblAmountC = Val(dgvAccounts("Amount", rowIndex).Value)
                                dblAmountD = 0
                            Else
                                dblAmountD = Math.Abs(Val(dgvAccounts("Amount", rowIndex).Value))
                                dblAmountC = 0
                            End If
                    End Select
                    If Not dblAmountD = 0 Or Not dblAmountC = 0 Then
                        ' Text fields have single quotes doubled so they fit inside SQL string
                        ' literals. Staff and cost centre come from the ItemData of the selected
                        ' combo entries.
                        sqlCon.Execute(" INSERT INTO [dbo].[tblVoucherMaster] ([VchID],[VchDate], [vchTime],[DrLID] ,[CrLID] ,[RefID],VCHNO,[userNarration] ,[AmountD] ,[AmountC] ,[AgentID] ,[SalesManID] ,[Optional],[Reconciled],[ReconcileDate] ,[CurrencyID] ,[Conversion] ,[VchTypeID] ,[CCID]) VALUES(" & lngVchID & ",'" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "','" & Format(dtpVchTime.Value, "HH:mm:ss") & "'," & lngDrLID.ToString & "," & intCrLID.ToString & "," & Val(txtVchNo.Tag) & ",'" & txtvchnoPrefix.Text.Replace("'", "''") & txtVchNo.Text.Replace("'", "''") & "','" & txtNarration.Text.Replace("'", "''") & "'," & dblAmountD & "," & dblAmountC & "," & 0 & "," & cmbStaff.ItemData(cmbStaff.SelectedIndex) & ",0,0,'',0,0," & mytrans.MVchTypeID & "," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & ")")
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the notes handler, but uses the order voucher-type list.
    ''' </summary>
    Private Sub btnOrder_CheckedChanged(sender As Object, e As EventArgs)
        If mytrans.strOrderVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned Order Voucher types ro proceed")
        Else
            loadcontrol(cmbVchtype, "Select vchtypeID,vchtype from tblvchtype where vchtypeID in(" & mytrans.strOrderVchTypeIDS & ")", False, False, True, False)
            txtSearchVchNo_TextChanged(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Any change of voucher type reruns the search with the new type.
    ''' </summary>
    Private Sub cmbVchtype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVchtype.SelectedIndexChanged
        txtSearchVchNo_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Same flow for the quotation voucher-type list. It shares the order message text.
    ''' </summary>
    Private Sub btnQuotation_CheckedChanged(sender As Object, e As EventArgs)
        If mytrans.strQuotationVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned Order Voucher types ro proceed")
        Else
            loadcontrol(cmbVchtype, "Select vchtypeID,vchtype from tblvchtype where vchtypeID in(" & mytrans.strQuotationVchTypeIDS & ")", False, False, True, False)
            txtSearchVchNo_TextChanged(sender, e)
        End If

    End Sub
    ''' <summary>
    ''' Checks the note list but loads every voucher type whose ParentID is in the fixed set, and
    ''' does not rerun the search.
    ''' </summary>
    Private Sub btntransform_CheckedChanged(sender As Object, e As EventArgs) Handles btntransform.CheckedChanged
        Me.lblSearchVchtype.Text = "Source Voucher Type"
        If mytrans.strNoteVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned Order Voucher types ro proceed")
        Else
            loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,ParentID from tblvchtype where ParentID in (1,2,3,4,5,6,7,16 ) ", False, False, True, False)
        End If
    End Sub


    ''' <summary>
    ''' Reuses the transform handler, so clicking this button relabels and reloads the voucher-type
    ''' combo.
    ''' </summary>
    Private Sub btnholdshow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnholdshow.Click
        btntransform_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Copies the template into the ByRef output, then replaces placeholder tags with values from
    ''' the form. Replace is case-sensitive, so only tags written exactly as below are filled.
    ''' </summary>
    Sub createOrginalMessagingBody(ByVal StrMessageBody As String, ByRef strOrginalMessage As String)

        Try
            strOrginalMessage = StrMessageBody
            If InStr(strOrginalMessage, "<INVOICEDOWNLOADLINK>") > 0 Then
            End If
            'INVNO,INVDATE,AMOUNT,MOBNO,VOUCHERNAME,PARTY,PARTYNAME,PREVBALAMOUNT,CURBALAMT,NARRATION,CHEQNO,CHEQDATE
            strOrginalMessage = strOrginalMessage.Replace("<INVNO>", txtvchnoPrefix.Text & txtVchNo.Text)
            ' The date is turned into text by implicit conversion, so its format follows the
            ' current culture.
            strOrginalMessage = strOrginalMessage.Replace("<INVDATE>", dtpVchDate.Value)
            strOrginalMessage = strOrginalMessage.Replace("<AMOUNT>", lblBalance.Text)
            ' Tags with no value on this form are replaced with empty text rather than left in
            ' place.
            strOrginalMessage = strOrginalMessage.Replace("<MOBNO>", "")
            strOrginalMessage = strOrginalMessage.Replace("<VOUCHERNAME>", mytrans.MVchType)
            strOrginalMessage = strOrginalMessage.Replace("<PARTY>", "")
            strOrginalMessage = strOrginalMessage.Replace("<PARTYNAME>", "")
            strOrginalMessage = strOrginalMessage.Replace("<PREVBALAMOUNT>", "")
            strOrginalMessage = strOrginalMessage.Replace("<CURBALAMT>", "")
            strOrginalMessage = strOrginalMessage.Replace("<NARRATION>", txtNarration.Text)
            strOrginalMessage = strOrginalMessage.Replace("<CHEQNO>", "")
            strOrginalMessage = strOrginalMessage.Replace("<CHEQDATE>", "")
            strOrginalMessage = strOrginalMessage.Replace("<INVOICEDOWNLOADLINK>", "")
        Catch ex As Exception
            ' After an exception the output keeps the replacements made up to that point.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

End Class
