' Lets a cashier pick the day's pending counter sales and returns, collect them into a
' selected-bills grid, total them, and split the net amount across discount, cash, card, wallet
' and other payment. Ticking column 0 in dgvSales or dgvreturn, by clicking or by typing a bill
' number, leads to getAllSalesAndRetrun. That method rebuilds dvgSelectedBill from the database
' and calls CalculateTotalSales, and the payment boxes then recompute through CreditCal. GSales,
' set from the tab clicks, decides which grid a typed bill number is searched in. FillPrintDetails
' copies the totals and the saved voucher's bills into gobjprint, and btnDelete_Click removes a
' saved voucher and marks its sales unpaid again.
Partial Public Class frmCashCounter
    Inherits System.Windows.Forms.Form

    Friend WithEvents dtpVchDate As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents txtVchNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents cboSalesMan As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cboCostCentre As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents txtBillNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtDiscountAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCardAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtWalletAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOtherPayment As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtCashAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents dgvSales As DataGridView
    Friend WithEvents dgvreturn As DataGridView
    Friend WithEvents dvgSelectedBill As DataGridView
    Friend WithEvents txtrefNo As DCSCustomControls.TextBoxDCS
    Friend WithEvents panelPrintSettings As Panel
    Friend WithEvents cmbPrintScheme1 As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblTotalAmount As DCSCustomControls.LabelDCS

    ''' <summary>
    ''' Shared result set. getAllSalesAndRetrun and ShowWindowsPrint both open queries on it, and
    ''' each Open replaces whatever it held before.
    ''' </summary>
    Dim rs As New sqlControl
    Dim MVchType As String
    Dim MVchTypeID As Long
    ''' <summary>
    ''' 1 while the sales tab is selected and 0 for the returns tab. txtBillNo_KeyDown reads it to
    ''' choose which grid to search.
    ''' </summary>
    Dim GSales As Integer
    Dim mytrans As transSettings

    Private Sub cboCostCentre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCostCentre.SelectedIndexChanged
        Dim strCostcenterId As String
        Try
            ' The fragment begins with "and" so it can be appended to an existing WHERE clause.
            ' The cost centre ID comes from the ItemData entry at the selected index.
            strCostcenterId = " and Tblsales.CCID = " & cboCostCentre.ItemData(cboCostCentre.SelectedIndex) & " "


            GetPendingBills(strCostcenterId)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub dgvreturn_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvreturn.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim MID As String = ""
        MID = dgvreturn.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        With dgvreturn
            If e.ColumnIndex = 0 Then
                ' Moving the current cell away from column 0 and back commits the pending checkbox
                ' edit. Without this, Cells(0).Value would still hold the value from before the
                ' click while the selected grid is rebuilt.
                dgvreturn.CurrentCell = dgvreturn.Rows(e.RowIndex).Cells(e.ColumnIndex + 3)
                dgvreturn.CurrentCell = dgvreturn.Rows(e.RowIndex).Cells(e.ColumnIndex)
                ' Only bills whose blnCashPaid is null or 0 are brought into the selected grid.
                getAllSalesAndRetrun(" And Isnull(blnCashPaid,0) = 0 ")
            End If
        End With
    End Sub

    Private Sub dgvSales_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSales.CellContentClick
        ' Any error in this handler is skipped and execution goes on with the next statement.
        On Error Resume Next

        If Not Me.ActiveControl.Name = dgvSales.Name Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim MID As String = ""
        MID = dgvSales.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        With dgvSales
            If e.ColumnIndex = 0 Then
                dgvSales.CurrentCell = dgvSales.Rows(e.RowIndex).Cells(e.ColumnIndex + 3)
                dgvSales.CurrentCell = dgvSales.Rows(e.RowIndex).Cells(e.ColumnIndex)
                getAllSalesAndRetrun(" And Isnull(blnCashPaid,0) = 0 ")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds dvgSelectedBill from scratch on every call. Each ticked row of either grid is
    ''' looked up by its InvId in cell 2, limited to the date in dtpVchDate, MOP 'Counter',
    ''' uncancelled bills and the caller's filter. Sales are read under ParentId 1 and returns under
    ''' ParentId 3.
    ''' </summary>
    Private Sub getAllSalesAndRetrun(ByVal StrblnCashpaid As String)
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer

            ' The last grid row is the empty new-row placeholder, so real rows run from 0 to
            ' Count-2. Removing them from the top index down keeps the remaining indexes valid.
            ' For example, with 4 rows, rows 2, 1 and 0 are removed.
            If dvgSelectedBill.Rows.Count - 1 > 0 Then
                For j = dvgSelectedBill.Rows.Count - 2 To 0 Step -1
                    dvgSelectedBill.Rows.RemoveAt(j)
                    dvgSelectedBill.Refresh()
                Next
            End If

            For j = 0 To dgvSales.Rows.Count - 2
                If dgvSales.Rows(j).Cells(0).Value = True Then
                    dvgSelectedBill.Rows.Add()
                    ' The placeholder stays last after Add, so the row just added sits at Count-2.
                    i = dvgSelectedBill.Rows.Count - 2
                    rs.Open("Select  invid , InvNo , InvDate ,Party , MOP , UserNarration,tblsales.SystemName,CashDiscount,Discount,ItemDiscounttotal,OtherExpense,BillAmt,LedgerId, tblsales.VchType  from tblsales,Tblvchtype  " _
               & " where tblsales.vchtypeId =Tblvchtype.vchtypeId and  Tblvchtype.ParentId = 1 and  MOP ='Counter' " & StrblnCashpaid & "  and InvId = " & dgvSales.Rows(j).Cells(2).Value & " " _
               & " and invdate = '" & Format(dtpVchDate.Value, "dd-MMM-yyyy") & "' and isnull(Cancelled,0) = 0   order  by tblsales.VchType")
                    ' When the query finds nothing, the row just added is left with empty cells.
                    If Not rs.eof Then
                        ' Copies the 14 columns in query order into cells 0-13, so BillAmt lands
                        ' in cell 11, which CalculateTotalSales reads.
                        For k = 0 To 13
                            dvgSelectedBill.Rows(i).Cells(k).Value = rs.fields(k)
                        Next
                    End If
                End If

            Next j
            For j = 0 To dgvreturn.Rows.Count - 2
                If dgvreturn.Rows(j).Cells(0).Value = True Then
                    dvgSelectedBill.Rows.Add()
                    i = dvgSelectedBill.Rows.Count - 2
                    ' BillAmt is negated here so that returns enter the grid as negative amounts,
                    ' and CalculateTotalSales separates sales from returns by sign.
                    rs.Open("Select  invid , InvNo , InvDate ,Party , MOP , UserNarration,tblsales.SystemName,CashDiscount,Discount,ItemDiscounttotal,OtherExpense,(BillAmt*-1) as BillAmt,LedgerId, tblsales.VchType  from tblsales,Tblvchtype  " _
                         & " where tblsales.vchtypeId =Tblvchtype.vchtypeId and  Tblvchtype.ParentId = 3 and  MOP ='Counter' " & StrblnCashpaid & "  and InvId = " & dgvreturn.Rows(j).Cells(2).Value & " " _
                         & " and invdate = '" & Format(dtpVchDate.Value, "dd-MMM-yyyy") & "' and isnull(Cancelled,0) = 0   order  by tblsales.VchType")
                    If Not rs.eof Then
                        For k = 0 To 13
                            dvgSelectedBill.Rows(i).Cells(k).Value = rs.fields(k)
                        Next
                    End If
                End If
            Next j

            ' Recomputed after every rebuild, so the totals always follow the current selection.
            Call CalculateTotalSales()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Tab jumps straight to the cash box. Enter looks for the typed bill number in cell 3 of the
    ''' active tab's grid, comparing without case. It ticks the first match, rebuilds the selection
    ''' and clears the box.
    ''' </summary>
    Private Sub txtBillNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBillNo.KeyDown
        Try
            If e.KeyCode = Keys.Tab Then
                txtCashAmount.Focus()
                e.SuppressKeyPress = True
            End If


            If e.KeyCode = Keys.Enter Then
                If txtBillNo.Text.ToString() <> "" And dgvSales.Rows.Count > 0 And GSales = 1 Then
                    For i = 0 To dgvSales.Rows.Count - 2
                        If dgvSales.Rows(i).Cells(3).Value.ToString().ToUpper() = txtBillNo.Text.ToString().ToUpper() Then
                            dgvSales.Rows(i).Cells(0).Value = True
                            getAllSalesAndRetrun(" And Isnull(blnCashPaid,0) = 0 ")
                            txtBillNo.Text = ""
                            LabelDCS5.Focus()
                            Exit For
                        End If
                    Next i
                End If

                ' txtBillNo is cleared after a match in the sales grid, so at most one grid is
                ' ticked per Enter.
                If txtBillNo.Text.ToString() <> "" And dgvreturn.Rows.Count > 0 And GSales = 0 Then
                    For i = 0 To dgvreturn.Rows.Count - 2
                        If dgvreturn.Rows(i).Cells(3).Value.ToString().ToUpper() = txtBillNo.Text.ToString().ToUpper() Then
                            dgvreturn.Rows(i).Cells(0).Value = True
                            getAllSalesAndRetrun(" And Isnull(blnCashPaid,0) = 0 ")
                            txtBillNo.Text = ""
                            LabelDCS5.Focus()
                            Exit For
                        End If
                    Next i
                End If

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' Splits cell 11 by sign: positive amounts add to the sales total and the rest add to the
    ''' return total. For example, bills of 500 and 300 with a return of -200 give sales 800,
    ''' returns -200 (stored as 200), and a balance of 600.
    ''' </summary>
    Private Sub CalculateTotalSales()
        Try
            txtSalesTotal.Text = 0
            txtReturnTotal.Text = 0

            For i = 0 To dvgSelectedBill.Rows.Count - 1
                If dvgSelectedBill.Rows(i).Cells(11).Value > 0 Then
                    txtSalesTotal.Text = Val(txtSalesTotal.Text) + Val(dvgSelectedBill.Rows(i).Cells(11).Value)
                Else
                    txtReturnTotal.Text = Val(txtReturnTotal.Text) + Val(dvgSelectedBill.Rows(i).Cells(11).Value)
                End If
            Next i
            ' The return total is stored as a positive number so that the next line can subtract
            ' it.
            txtReturnTotal.Text = Val(txtReturnTotal.Text) * -1
            txtbalance.Text = Val(txtSalesTotal.Text) - Val(txtReturnTotal.Text)

            ' Sets the net amount without the discount. CreditCal applies the discount once a
            ' payment or discount box is edited.
            lblTotalAmount.Text = Val(txtbalance.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub txtBillNo_TextChanged(sender As Object, e As EventArgs) Handles txtBillNo.TextChanged

    End Sub
    ''' <summary>
    ''' The net amount is sales minus returns minus discount, and the balance is the net amount
    ''' minus cash, card, wallet and other payment. For example, 800 - 200 - 50 = 550, and paying
    ''' 300 cash and 100 card leaves 150, which FillPrintDetails prints as the credit amount.
    ''' </summary>
    Private Sub CreditCal()
        Try
            lblTotalAmount.Text = Format(Val(txtSalesTotal.Text) - Val(txtReturnTotal.Text) - Val(txtDiscountAmount.Text), DCSApp.GBizAmt)
            txtbalance.Text = Format(Val(lblTotalAmount.Text) - Val(txtCashAmount.Text) - Val(txtCardAmount.Text) - Val(txtWalletAmount.Text) - Val(txtOtherPayment.Text), DCSApp.GBizAmt)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub txtDiscountAmount_TextChanged(sender As Object, e As EventArgs) Handles txtDiscountAmount.TextChanged
        ' The ActiveControl check means the totals are recomputed only while the user is typing in
        ' this box, not when code sets its text.
        If Not Me.ActiveControl.Name = txtDiscountAmount.Name Then Exit Sub
        Call CreditCal()
    End Sub
    Private Sub txtCardAmount_TextChanged(sender As Object, e As EventArgs) Handles txtCardAmount.TextChanged
        If Not Me.ActiveControl.Name = txtCardAmount.Name Then Exit Sub
        Call CreditCal()

    End Sub
    Private Sub txtWalletAmount_TextChanged(sender As Object, e As EventArgs) Handles txtWalletAmount.TextChanged
        If Not Me.ActiveControl.Name = txtWalletAmount.Name Then Exit Sub
        Call CreditCal()
    End Sub
    Private Sub txtOtherPayment_TextChanged(sender As Object, e As EventArgs) Handles txtOtherPayment.TextChanged
        If Not Me.ActiveControl.Name = txtOtherPayment.Name Then Exit Sub
        Call CreditCal()
    End Sub


    Private Sub txtCashAmount_GotFocus(sender As Object, e As EventArgs) Handles txtCashAmount.GotFocus
        txtCashAmount.Font = New Font("Tahoma", 17, FontStyle.Bold)
        txtCashAmount.MyFont = New Font("Tahoma", 17, FontStyle.Bold)
    End Sub

    Private Sub txtCashAmount_LostFocus(sender As Object, e As EventArgs) Handles txtCashAmount.LostFocus
        txtCashAmount.Font = New Font("Tahoma", 17, FontStyle.Bold)
        txtCashAmount.MyFont = New Font("Tahoma", 17, FontStyle.Bold)
    End Sub
    Private Sub txtCashAmount_TextChanged(sender As Object, e As EventArgs) Handles txtCashAmount.TextChanged
        If Not Me.ActiveControl.Name = txtCashAmount.Name Then Exit Sub
        Call CreditCal()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Lists saved cash-counter vouchers, newest first.
        ShowSearch(Me, "SELECT  InvId, InVNo, InVDate FROM  tblCashPaymentCounter Order  by InVId desc ", MVchType, MVchTypeID, "", "", Date.MinValue, Date.MinValue)
    End Sub
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        LoadForm("EDIT WINDOW", True, 0, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub
    Private Sub btnsettings_Click(sender As Object, e As EventArgs) Handles btnsettings.Click
        LoadForm("VCHTYPE", True, MVchTypeID, False, 0, 0, False, False, Nothing, False, Nothing, "")
    End Sub
    Private Sub btnVersion_Click(sender As Object, e As EventArgs) Handles btnVersion.Click
        panelPrintSettings.Visible = Not panelPrintSettings.Visible

        ' Centres the panel within the form.
        panelPrintSettings.Left = (Me.Width - panelPrintSettings.Width) / 2
        panelPrintSettings.Top = (Me.Height - panelPrintSettings.Height) / 2
        panelPrintSettings.BringToFront()
    End Sub
    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click
        GSales = 1
    End Sub
    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click
        GSales = 0
    End Sub
    ''' <summary>
    ''' Index 0 is the sales tab, and any other index counts as returns.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedIndex = 0 Then
            GSales = 1
        Else
            GSales = 0
        End If
    End Sub
    Private Sub btnCloseprintSettings_Click(sender As Object, e As EventArgs) Handles btnCloseprintSettings.Click
        Me.panelPrintSettings.Visible = False
    End Sub
    ''' <summary>
    ''' Runs in two stages. The first sizes the gobjprint arrays and copies the header and formatted
    ''' totals. The second loads the bills of the saved voucher identified by txtVchNo.Tag into
    ''' those arrays, starting at index 1.
    ''' </summary>
    Private Sub FillPrintDetails(Optional ByVal blnPreview As Boolean = False)
        Try
            Dim rs As sqlControl
            Dim blnbothaccountandgstdetails, blnShowSerialNo As Boolean
            Dim CharWidthSerialNo As Long
            ' The arrays get 200 spare slots beyond the grid's row count. The second stage resets
            ' NoOfItems to the number of bills actually written.
            gobjprint.NoOfItems = dvgSelectedBill.RowCount + 200
            With gobjprint


                ReDim .NetVal(gobjprint.NoOfItems)
                ReDim .BillNos(gobjprint.NoOfItems)
                ReDim .SlNo(gobjprint.NoOfItems)
                .InvDate = Format(dtpVchDate.Value, "dd/MMM/yyyy")
                .invno = txtVchNo.Text
                .InvTime = Format(DCSApp.AppDate, "hh:mm tt")
                .PageHeader = UCase(mytrans.MVchType)
                .CostCentre = cboCostCentre.Text
                .SalesMan = cboSalesMan.Text
                .GrossAmount = Format(Val(txtSalesTotal.Text), DCSApp.GBizAmt)
                .ReturnAmt = Format(Val(txtReturnTotal.Text), DCSApp.GBizAmt)
                .Cash = Format(Val(txtCashAmount.Text), DCSApp.GBizAmt)
                .RefNO = txtrefNo.Text
                .CreditAmount = Format(Val(txtbalance.Text), DCSApp.GBizAmt)
                .CardAmount = Format(Val(txtCardAmount.Text), DCSApp.GBizAmt)
                .WalletsAmount = Format(Val(txtWalletAmount.Text), DCSApp.GBizAmt)
                .Discount = Format(Val(txtDiscountAmount.Text), DCSApp.GBizAmt)
                .NetValAmt = Format(Val(lblTotalAmount.Text), DCSApp.GBizAmt)
                .OtherExpense = Format(Val(txtOtherPayment.Text), DCSApp.GBizAmt)
                .BillAmount = Format(Val(lblTotalAmount.Text), DCSApp.GBizAmt)
                rs = New sqlControl
                ' 43 is kept when the scheme has no 'DOS' row or its column is null.
                CharWidthSerialNo = 43
                rs.Open("Select CharWidthSerialNo,BlnShowSerialNo ,blnShowDescription from tblReportXML where REportID=" & Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)) & " and ReportName = 'DOS'")

                If Not rs.eof Then
                    If Not IsDBNull(rs("BlnShowDescription")) Then blnbothaccountandgstdetails = IIf(Val(rs("BlnShowDescription")) = 1, True, False)
                    If Not IsDBNull(rs("BlnShowSerialNo")) Then blnShowSerialNo = IIf(Val(rs("BlnShowSerialNo")) = 1, True, False)
                    If Not IsDBNull(rs("CharWidthSerialNo")) Then CharWidthSerialNo = Val(rs("CharWidthSerialNo"))
                End If


                gobjprint.RateTotal = 0
                gobjprint.GrossAmountInc = 0
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        ' Runs even when the first stage failed, since each stage has its own Try.
        Try
            Dim rs As sqlControl
            Dim SQL As String
            Dim CntRow As Long

            rs = New sqlControl
            ' Val of an empty Tag gives 0, so an unsaved voucher finds no row here and the message
            ' is shown.
            rs.Open("Select InvIds from tblCashPaymentCounter Where Invid = " & Val(txtVchNo.Tag) & "")
            If rs.eof Then MsgBox("Please choose sales to take print", MsgBoxStyle.Critical) : Exit Sub

            ' Bills whose voucher type has ParentID 1 keep their amount and all others are
            ' negated. This matches the query PrintBill uses.
            SQL = "SELECT     InvNo , (case when ParentID = 1 then  BillAmt  else billamt * -1 end ) as BillAmount, ParentID  FROM tblsales , tblVchType  Where tblsales.VchTypeID =tblVchType.VchTypeID    and InvID in ('" & rs("InvIds") & "')"



            ' The slots are filled from index 1, so index 0 stays unused.
            CntRow = 1


            rs = New sqlControl
            rs.Open(SQL)
            Do Until rs.eof
                With gobjprint
                    .SlNo(CntRow) = CntRow
                    .BillNos(CntRow) = rs("InvNo")
                    .NetVal(CntRow) = Format(Val(rs("BillAmount")), DCSApp.GBizAmt)
                End With
                CntRow = CntRow + 1
                rs.MoveNext()
            Loop
            ' After the loop CntRow is one past the last slot written. For example, three bills
            ' leave CntRow at 4, which gives NoOfItems 3.
            gobjprint.NoOfItems = CntRow - 1
            gobjprint.SlNoTot = CntRow - 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub cmbPrintScheme1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPrintScheme1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' On confirmation, removes the ledger vouchers that refer to this counter voucher's ID and
    ''' type, clears blnCashpaid on its invoices, then deletes the counter record and reloads the
    ''' window. An exception ends the handler without any message.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim LngID As Long
        Dim rs As sqlControl
        Dim strInvoiceIDs As String
        Dim strInvoice As String

        Try
            If MsgBox("Are you sure you want to delete this voucher", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                LngID = Val(txtVchNo.Tag)
                rs = New sqlControl
                ' Called before the deletes so the invoice IDs are gathered while the counter
                ' record still exists.
                Call GetInvidsandInvNos(strInvoiceIDs, strInvoice)
                rs.Execute("Delete from tblvoucher where refid=" & LngID & " and vchtypeID=" & mytrans.MVchTypeID)
                ' Resetting blnCashpaid to 0 lets these bills match the "Isnull(blnCashPaid,0) =
                ' 0" filter again, so they show up as pending.
                rs.Execute("Update tblsales set blnCashpaid = 0 where cast(Invid as Varchar(100)) in (" & strInvoiceIDs & ")")
                rs.AddParam("@InvID", LngID)
                rs.Execute("Delete from tblCashPaymentCounter where InvID=@InvID")
                LoadWindow(False, 0, MVchTypeID, MParentVchTypeID)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

    End Sub

    Private Sub txtSalesTotal_TextChanged(sender As Object, e As EventArgs) Handles txtSalesTotal.TextChanged

    End Sub

    Private Sub txtrefNo_TextChanged(sender As Object, e As EventArgs) Handles txtrefNo.TextChanged

    End Sub
End Class
