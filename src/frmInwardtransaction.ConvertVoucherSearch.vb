Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    Private Const cStrOfferDetails As Integer = 48

#Region "Bill Search Features"


    ''' <summary>
    ''' Rebuilds the grid columns, then fills the grid from a query chosen by the checked mode
    ''' button. When Vchids holds a comma list of InvIds, the date range and the not-converted
    ''' filter are dropped, so only those vouchers are listed, converted or not.
    ''' </summary>
    Private Sub LOADCONVERTVOUCHERS(ByVal searchfield As String, Optional ByVal Vchids As String = "")
        Try
            Dim Strsqlstring As String = ""
            Dim strdefaultdatefield As String = ""
            Dim sqlcon As New sqlControl
            Dim strsearchfield As String
            If searchfield <> "" Then
                ' Joins InvNo, InvDate, MOP, Party and BillAmt into one string and matches the
                ' typed text anywhere in it. Single quotes are doubled so that a quote in the text
                ' does not end the SQL literal.
                strsearchfield = " and (InvNo + CAST(InvDate AS varchar(50)) + MOP + Party + CAST(BillAmt AS varchar(50)))  like '%" & Replace(Trim(searchfield), "'", "''") & "%'"
            End If


            ' Every query reads the type from ItemData at SelectedIndex, so nothing can load
            ' without a selection.
            If cmbVchtype.SelectedIndex < 0 Then
                Exit Sub
            End If
            ' While a set of selected voucher ids is shown, a call without Vchids leaves the grid
            ' unchanged. A plain search therefore does not replace that list.
            If lblSelectedVChIDS.Text <> "" And Vchids = "" Then
                Exit Sub
            End If

            If StrMastertableName = "" Then
                Exit Sub
            End If
            Try

                Dim Strinvnocsl3 As String


                ' Columns are recreated on every load. Later code finds cells by these column
                ' names, so renaming one breaks the lookups here and in the click handler.
                DGVBillSearch.Columns.Clear()
                Dim InvIDcol As New DataGridViewTextBoxColumn
                InvIDcol.HeaderText = "InvID"
                InvIDcol.Width = 48
                InvIDcol.Name = "InvID"
                InvIDcol.Visible = False
                DGVBillSearch.Columns.Add(InvIDcol)

                Dim invnoCol As New DataGridViewTextBoxColumn
                invnoCol.HeaderText = "InvNo"
                invnoCol.Width = 48
                invnoCol.Name = "InvNo"
                DGVBillSearch.Columns.Add(invnoCol)

                Dim InvDateCol As New DataGridViewTextBoxColumn
                InvDateCol.HeaderText = "InvDate"
                InvDateCol.Width = 48
                InvDateCol.Name = "InvDate"
                DGVBillSearch.Columns.Add(InvDateCol)

                Dim partyCol As New DataGridViewTextBoxColumn
                partyCol.HeaderText = "Party"
                partyCol.Width = 48
                partyCol.Name = "Party"
                DGVBillSearch.Columns.Add(partyCol)

                Dim BillAmountCol As New DataGridViewTextBoxColumn
                BillAmountCol.HeaderText = "BillAmount"
                BillAmountCol.Width = 48
                BillAmountCol.Name = "BillAmount"
                DGVBillSearch.Columns.Add(BillAmountCol)


                Dim cancelled As New DataGridViewTextBoxColumn
                cancelled.HeaderText = "Cancelled"
                cancelled.Width = 48
                cancelled.Name = "cancelled"
                DGVBillSearch.Columns.Add(cancelled)


                Dim blnhold As New DataGridViewTextBoxColumn
                blnhold.HeaderText = "HOLD"
                blnhold.Width = 48
                blnhold.Name = "Hold"
                DGVBillSearch.Columns.Add(blnhold)

                Dim ProcessedCheck As New DataGridViewCheckBoxColumn
                ProcessedCheck.HeaderText = "Process"
                ProcessedCheck.Width = 48
                ProcessedCheck.Name = "Processed"
                ProcessedCheck.ReadOnly = False
                DGVBillSearch.Columns.Add(ProcessedCheck)

                Dim Showcol As New DataGridViewButtonColumn
                Showcol.HeaderText = "Show"
                Showcol.Width = 48
                Showcol.Name = "Show"
                DGVBillSearch.Columns.Add(Showcol)
                Dim strContactledger As String = ""
                If txtpartySearch.Text.Trim() <> "" Then
                    ' The party filter is used only when the party box has text and its Tag holds
                    ' a ledger id above 101. Otherwise the typed party text does not filter the
                    ' list.
                    If Val(txtpartySearch.Tag) > 101 Then
                        strContactledger = " and ledgerID=" & Val(txtpartySearch.Tag)
                    End If
                End If
                If btnNotesProcessing.Checked = True Then
                    ' Lists stock notes not yet converted and not cancelled or held, within the
                    ' picked dates. The join adds the type name of the voucher each note was
                    ' converted into.
                    If Vchids = "" Then
                        Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, Party, BillAmt, Cancelled, blnHold,blnconverted,tblVchType.VchType, ConvertedParentVchTypeID, ConvertedVchTypeID, ConvertedVchNo, ConvertedVchID  FROM     tblStockJournal AS        tblSales LEFT OUTER JOIN dbo.tblVchType ON tblSales.ConvertedVchTypeID = dbo.tblVchType.VchTypeID   where " &
                       "isnull(blnconverted,0)=0 " &
                        " and Cancelled=0 and blnHold =0 and  invdate between '" & dtpFromDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtptodate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and " & strdefaultdatefield & " tblsales.VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strContactledger & strsearchfield & "  Order by Sortnumber Desc "
                    Else
                        ' Restricts the list to the given ids and does not check dates or the
                        ' converted flag.
                        Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, Party, BillAmt, Cancelled, blnHold,blnconverted,tblVchType.VchType, ConvertedParentVchTypeID, ConvertedVchTypeID, ConvertedVchNo, ConvertedVchID  FROM     tblStockJournal AS        tblSales LEFT OUTER JOIN dbo.tblVchType ON tblSales.ConvertedVchTypeID = dbo.tblVchType.VchTypeID   where  " &
                    " Cancelled=0 and blnHold =0 and  invid in(" & Vchids & ") and " & strdefaultdatefield & " tblsales.VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strContactledger & strsearchfield & "  Order by Sortnumber Desc "
                    End If
                    ' Notes and orders show both detail boxes. Quotation mode leaves their
                    ' visibility as the previous load set it.
                    cancelled.Visible = False
                    blnhold.Visible = False
                    txtDeliveryNoteDetails.Visible = True
                    txtOrderDetails.Visible = True
                ElseIf btnOrder.Checked Then
                    If Vchids = "" Then
                        Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblOrder AS        tblorder  where " &
                       "isnull(blnconverted,0)=0 " &
                        " and Cancelled=0 and blnHold =0 and invdate between '" & dtpFromDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtptodate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and " & strdefaultdatefield & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strContactledger & strsearchfield & "  Order by Sortnumber Desc "
                    Else
                        Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblOrder AS        tblorder  where " &
                        " Cancelled=0 and blnHold =0  and invid in(" & Vchids & ") and " & strdefaultdatefield & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strContactledger & strsearchfield & "  Order by Sortnumber Desc "
                    End If
                    cancelled.Visible = False
                    blnhold.Visible = False
                    txtDeliveryNoteDetails.Visible = True
                    txtOrderDetails.Visible = True
                ElseIf btnQuotation.Checked Then
                    ' With parent type 15, quotations are read from tblOrder. Otherwise they are
                    ' read from tblsales.
                    If mytrans.MParentVchTypeID = 15 Then
                        If Vchids = "" Then
                            Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblOrder AS        tblorder  where " &
                       "isnull(blnconverted,0)=0 " &
                        " and Cancelled=0 and blnHold =0 and invdate between '" & dtpFromDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtptodate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and " & strdefaultdatefield & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strContactledger & strsearchfield & "  Order by Sortnumber Desc "
                        Else
                            Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblOrder AS        tblorder  where " &
                              " Cancelled=0 and blnHold =0  and invid in(" & Vchids & ") and " & strdefaultdatefield & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strContactledger & strsearchfield & "  Order by Sortnumber Desc "
                        End If

                    Else
                        If Vchids = "" Then
                            Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblsales AS        tblSales  where " &
                       "isnull(blnconverted,0)=0 " &
                        " and Cancelled=0 and blnHold =0 and invdate between '" & dtpFromDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtptodate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and " & strdefaultdatefield & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strContactledger & strsearchfield & "  Order by Sortnumber Desc "
                        Else
                            Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblsales AS        tblSales  where " &
                              " Cancelled=0 and blnHold =0 and invid in(" & Vchids & ") and " & strdefaultdatefield & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strContactledger & strsearchfield & "  Order by Sortnumber Desc "
                        End If
                    End If

                    cancelled.Visible = False
                    blnhold.Visible = False
                ElseIf btntransform.Checked Then

                    ' The source table depends on the numeric ItemDataString of the chosen type:
                    ' 1, 3, 0 and 18 read sales, 2 and 4 read purchases, and 5, 6 and 16 read
                    ' stock journals. The party filter is not applied in this mode.
                    Select Case Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex))
                        Case 1, 3, 0, 18
                            Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblsales AS        tblSales  where isnull(blnconverted,0)" &
                                            "=0 " &
                                            " and Cancelled=0 and blnHold =0 and invdate between '" & dtpFromDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtptodate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and " & strdefaultdatefield & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strsearchfield & "  Order by Sortnumber Desc "
                        Case 2, 4
                            Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblPurchase AS        tblPurchase  where isnull(blnconverted,0" &
                            ")=0 " &
                            " and Cancelled=0 and blnHold =0 and invdate between '" & dtpFromDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtptodate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and " & strdefaultdatefield & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strsearchfield & "  Order by Sortnumber Desc "

                        Case 5, 6, 16
                            Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblStockJournal AS        tblStockJournal  where isnull(blnconverted,0)=0 " &
                        " and Cancelled=0 and blnHold =0 and invdate between '" & dtpFromDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtptodate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and " & strdefaultdatefield & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strsearchfield & "  Order by Sortnumber Desc "
                    End Select
                    cancelled.Visible = False
                    blnhold.Visible = False
                    txtDeliveryNoteDetails.Visible = False
                    txtOrderDetails.Visible = False
                ElseIf btnholdshow.Checked = True Then

                    ' The held and cancelled lists use the form's own master table and voucher
                    ' type, not the combo selection. The column order differs from the other
                    ' queries, but fields are read by name below.
                    Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Party,Cancelled, blnHold,blnconverted FROM     " & StrMastertableName & " AS        tblSales  where " &
                     "isnull(blnconverted,0)=0 " &
                        " and Cancelled=0 and blnHold =1 and invdate between '" & dtpFromDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtptodate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and  " & strdefaultdatefield & "  VchtypeID=" & mytrans.MVchTypeID & strsearchfield & " and BlnHold=1  Order by Sortnumber Desc "
                    cancelled.Visible = False
                    blnhold.Visible = True
                    txtDeliveryNoteDetails.Visible = False
                    txtOrderDetails.Visible = False
                ElseIf btnCancelledShow.Checked Then
                    Strinvnocsl3 = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Party,Cancelled, blnHold,blnconverted FROM    " & StrMastertableName & " AS        tblSales  where " &
                     "isnull(blnconverted,0)=0 " &
                        " and Cancelled=1 and blnHold =0 and invdate between '" & dtpFromDate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & dtptodate.Value.ToString("dd/MMM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' and " & strdefaultdatefield & "  VchtypeID=" & mytrans.MVchTypeID & strsearchfield & " and cancelled=1  Order by Sortnumber Desc "
                    cancelled.Visible = True
                    blnhold.Visible = False
                    txtDeliveryNoteDetails.Visible = False
                    txtOrderDetails.Visible = False
                End If
                ' Dates are sent as dd/MMM/yyyy text. The month is written as a name, so day and
                ' month cannot swap, and that name always uses the invariant culture.
                sqlcon.Open(Strinvnocsl3)
                Dim movetolast As Boolean = False
                ' A blank row is added first and another after each record. Each record is written
                ' into the last row, and the grid always ends with one empty row. For example, 3
                ' records give 4 rows, and an empty result leaves a single blank row.
                AddRow(DGVBillSearch)
                While Not sqlcon.eof
                    DGVBillSearch.Item(DGVBillSearch.Columns("InvID").Index, DGVBillSearch.Rows.Count - 1).Value = sqlcon("INvID").ToString()
                    DGVBillSearch.Item(DGVBillSearch.Columns("InvNo").Index, DGVBillSearch.Rows.Count - 1).Value = sqlcon("InvNo").ToString()
                    ' The date is stored as the raw value, not as text, so the grid formats and
                    ' sorts it as a date.
                    DGVBillSearch.Item(DGVBillSearch.Columns("InvDate").Index, DGVBillSearch.Rows.Count - 1).Value = sqlcon("INvDate")
                    DGVBillSearch.Item(DGVBillSearch.Columns("Party").Index, DGVBillSearch.Rows.Count - 1).Value = sqlcon("Party").ToString()
                    DGVBillSearch.Item(DGVBillSearch.Columns("BillAmount").Index, DGVBillSearch.Rows.Count - 1).Value = sqlcon("BillAmt").ToString()
                    DGVBillSearch.Item(DGVBillSearch.Columns("cancelled").Index, DGVBillSearch.Rows.Count - 1).Value = sqlcon("Cancelled").ToString()
                    DGVBillSearch.Item(DGVBillSearch.Columns("Hold").Index, DGVBillSearch.Rows.Count - 1).Value = sqlcon("BlnHold").ToString()
                    ' Val turns a null blnconverted, which becomes an empty string, into 0, so the
                    ' tick box starts unticked.
                    DGVBillSearch.Item(DGVBillSearch.Columns("Processed").Index, DGVBillSearch.Rows.Count - 1).Value = Val(sqlcon("blnconverted").ToString())
                    DGVBillSearch.Item(DGVBillSearch.Columns("Show").Index, DGVBillSearch.Rows.Count - 1).Value = "Show"
                    AddRow(DGVBillSearch)
                    sqlcon.MoveNext()
                    movetolast = True
                End While
                ' Errors raised while building or running the query stop at the inner handler
                ' without a message. Only errors raised before that point reach the outer message
                ' box.
                If movetolast = False Then

                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub txtSearchVchNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchVchNo.KeyDown
        Try
            ' Only Enter reloads the list. No Vchids is passed, so nothing reloads while a
            ' selected-id list is shown.
            If e.KeyCode = Keys.Enter Then
                LOADCONVERTVOUCHERS(txtSearchVchNo.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtSearchVchNo_TextChanged(sender As Object, e As EventArgs) Handles txtSearchVchNo.TextChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Hides every side panel, so the caller can then show just the one it needs.
    ''' </summary>
    Private Sub hideallpanels()
        Try
            panelsearch.Visible = False
            panelProfit.Visible = False
            panelHold.Visible = False
            panelPrintSettings.Visible = False
            PanelExtraDetails.Visible = False
            PanelRateCalc.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub DGVBillSearch_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBillSearch.CellClick
        Try

            Dim rowindex As Integer
            Dim cellindex As Integer
            Try
                ' In the held, quotation, order and cancelled modes, any click first clears the
                ' Process ticks left by earlier clicks, so ticks do not build up across rows. In
                ' the notes and transform modes they are kept.
                If btnholdshow.Checked = True Or btnQuotation.Checked = True Or btnOrder.Checked = True Or btnCancelledShow.Checked Then
                    For Each r In DGVBillSearch.Rows
                        If r.Cells(DGVBillSearch.Columns("Processed").Index).Value = True Then
                            r.Cells(DGVBillSearch.Columns("Processed").Index).Value = False
                        End If
                    Next
                End If
                rowindex = Convert.ToInt64(DGVBillSearch.CurrentCell.RowIndex)
                ' Cell 3 is Party. It is empty only on the trailing blank row, so clicks there do
                ' nothing.
                If IsNothing(DGVBillSearch.Rows(rowindex).Cells(3).Value) = True Then Exit Sub
                ' Cell 0 is the hidden InvID. That id is what opens the voucher below.
                cellindex = Convert.ToInt64(Val(DGVBillSearch.Rows(rowindex).Cells(0).Value & ""))
                If DGVBillSearch.CurrentCell.ColumnIndex = DGVBillSearch.Columns("Show").Index Then

                    Dim strVoucherName As String = cmbVchtype.Text

                    ' Opens the clicked voucher, using the combo text as the voucher name and the
                    ' combo's type values, or the form's own type in the held and cancelled modes.
                    If btnholdshow.Checked = True Or btnCancelledShow.Checked Then
                        LoadForm(strVoucherName, True, cellindex, False, Val(mytrans.MVchTypeID), Val(mytrans.MParentVchTypeID), False, False, Nothing, False, Nothing, "")
                    Else
                        LoadForm(strVoucherName, True, cellindex, False, Val(cmbVchtype.ItemData(cmbVchtype.SelectedIndex)), Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex)), False, False, Nothing, False, Nothing, "")
                    End If
                End If
                If DGVBillSearch.CurrentCell.ColumnIndex = DGVBillSearch.Columns("Processed").Index Then
                    Dim PROCESSED As Long = IIf(IsDBNull(DGVBillSearch.Rows(rowindex).Cells(DGVBillSearch.Columns("Processed").Index).Value), 0, DGVBillSearch.Rows(rowindex).Cells(DGVBillSearch.Columns("Processed").Index).Value)
                    ' Shows a tray notice for 5000 ms reminding the user that ticked rows are
                    ' converted with the Convert button.
                    NotifyIcon("Convert Assitant", "Click Convert Button to convert these vouchers processed. ", 5000)
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

#End Region

End Class
