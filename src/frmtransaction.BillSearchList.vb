' Reprices the item grid when the price list changes, recalculates totals after state-code or
' GST-number edits, toggles and centres the print-settings panel, and fills the voucher search
' grid. The price-list and state-code handlers act only when their own combo holds focus, so a
' value set in code does not trigger them. LOADCONVERTVOUCHERS builds one SQL query from several
' inputs: which toolbar toggle is checked, the date pickers, the party search box and the
' voucher-type combo. It rebuilds DGVBillSearch from the results, and pressing Enter in the
' voucher-number box runs it as a free-text search. Shared form state such as mytrans,
' MParentVchTypeID and StrMastertableName decides which tables and rates are read.
Imports System.ComponentModel
Imports System.IO.Path
Imports Microsoft

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    Private Sub cmbPriceList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPriceList.SelectedIndexChanged
        ' With On Error Resume Next in force, a failing statement is skipped and execution goes on
        ' with the next one, so one bad row does not stop the other rows from being repriced.
        On Error Resume Next
        If mytrans.BLNAUTOCHANGERATEONPRICELIST = False Then Exit Sub
        ' Reacts only to a change the user made in the combo itself. A selection set in code while
        ' another control has focus leaves the rates untouched.
        If Me.ActiveControl.Name <> cmbPriceList.Name Then Exit Sub
        ' A non-zero net amount means an item is still being entered outside the grid. The price
        ' list change is then refused so the half-entered line keeps its old rate.
        If Val(txtNetAmount.Text) > 0 Then
            NotifyasBaloon("Price list change", "You are in the middle of a transaction. Please add the item to grid and try again ")
            Exit Sub
        End If

        Dim cn As New sqlControl
        Dim ItemStockID As Integer
        For i = 0 To DGVItem.RowCount - 1
            ' The stock ID of each grid row is held in the Tag of its item-code cell. Rows whose
            ' Tag is empty or zero, such as the blank entry row, give 0 and are skipped.
            ItemStockID = Val(DGVItem(CItemCode, i).Tag)
            If ItemStockID > 0 Then
                ' Reads the five selling rates and the batch mode of this one stock row. Each grid
                ' row sends its own query.
                cn.Open("Select Srate1,Srate2,Srate3,Srate4,Srate5,pRATE,batchmode,ItemStockID from tblItemstock,TBLitemmaster where tblItemstock.itemID=TBLitemmaster.itemID and ItemStockID=" & Val(ItemStockID))
                Do While cn.eof = False
                    ' Only these parent voucher types are repriced. Types 2, 4, 6 and 15, and
                    ' types 7 to 13, fall through with no change.
                    Select Case MParentVchTypeID
                        Case 1, 3, 5, 14, 18

                            ' For this batch mode the rates come from the newest vwboardratenew
                            ' row for the batch in CCId 1, ordered by invdate then invid, both
                            ' descending. A batch with no such row takes the stock row's own rates.
                            If cn.Item("batchmode") = "BoardRate Product Single Barcode" Then
                                Dim cn2 As New sqlControl
                                ' The query also requires the item to be active and its batch mode
                                ' to start with the BoardRate prefix. If it returns no row, the
                                ' grid rate is left as it was rather than falling back to the
                                ' stock row.
                                cn2.Open(" Select tblitemmaster.ItemID,ItemCode,ItemName,
tblItemStock.BATCHUNIQUE,PluNo as UPAC ,
isnull((Select top 1 mrp from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate
desc, pit.invid
desc
 ),0) as MRP,
isnull( (Select top 1 Srate1 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate
desc, pit.invid
desc
 ),tblItemStock.Srate1) as SRATE1,
 isnull((Select top 1 Srate2 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate
desc, pit.invid
desc
 ),tblItemStock.Srate2) as SRATE2,
  isnull((Select top 1 Srate3 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE   and pit.CCId = 1 order by pit.invdate
desc, pit.invid
desc
 ),tblItemStock.Srate3) as SRATE3,
 isnull((Select top 1 SRATE4 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate
desc, pit.invid
desc
 ),tblItemStock.Srate4) as SRATE4,
 isnull((Select top 1 SRATE5 from vwboardratenew as pit where tblItemStock.BATCHUNIQUE=pit.BATCHUNIQUE  and pit.CCId = 1 order by pit.invdate
desc, pit.invid
desc
),tblItemStock.Srate5) as SRATE5
from tblitemmaster inner join tblitemstock on
tblitemstock.ItemId =tblitemmaster.ItemId
 where tblitemmaster.ActiveStatus = 1  and tblItemMaster.BatchMode like 'BoardRate Product%' AND tblItemStock.ItemStockID = " & ItemStockID)



                                If cn2.eof = False Then

                                    ' The selected price list's ItemData, as text, picks which of
                                    ' the five rates to use. For example, ItemData 3 writes SRATE3
                                    ' formatted with gBizAmt. A value outside 1 to 5 leaves the
                                    ' rate unchanged.
                                    Select Case DirectCast(cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString, String)
                                        Case 1
                                            DGVItem(cRate, i).Value = Format(Val(cn2.Item("Srate1")), DCSApp.gBizAmt)
                                        Case 2
                                            DGVItem(cRate, i).Value = Format(Val(cn2.Item("Srate2")), DCSApp.gBizAmt)
                                        Case 3
                                            DGVItem(cRate, i).Value = Format(Val(cn2.Item("Srate3")), DCSApp.gBizAmt)
                                        Case 4
                                            DGVItem(cRate, i).Value = Format(Val(cn2.Item("Srate4")), DCSApp.gBizAmt)
                                        Case 5
                                            DGVItem(cRate, i).Value = Format(Val(cn2.Item("Srate5")), DCSApp.gBizAmt)

                                    End Select
                                End If
                            Else
                                ' Same mapping as above, but the rates come from the plain stock
                                ' row read by the outer query.
                                Select Case DirectCast(cmbPriceList.ItemData(cmbPriceList.SelectedIndex).ToString, String)
                                    Case 1
                                        DGVItem(cRate, i).Value = Format(Val(cn.Item("Srate1")), DCSApp.gBizAmt)
                                    Case 2
                                        DGVItem(cRate, i).Value = Format(Val(cn.Item("Srate2")), DCSApp.gBizAmt)
                                    Case 3
                                        DGVItem(cRate, i).Value = Format(Val(cn.Item("Srate3")), DCSApp.gBizAmt)
                                    Case 4
                                        DGVItem(cRate, i).Value = Format(Val(cn.Item("Srate4")), DCSApp.gBizAmt)
                                    Case 5
                                        DGVItem(cRate, i).Value = Format(Val(cn.Item("Srate5")), DCSApp.gBizAmt)

                                End Select
                            End If
                        Case 2, 4, 6, 15

                        Case 7, 8, 9, 10, 11, 12, 13
                    End Select
                    ' Advances the outer reader. The stock ID is unique per row, so normally one
                    ' record is processed per grid row.
                    cn.MoveNext()
                Loop
            End If
        Next
        ' Totals are recomputed once, after every row has its new rate, not once per row.
        CALCTOTAL(False)
    End Sub

    ''' <summary>
    ''' Shows or hides the print-settings panel, even though the method name suggests otherwise. The
    ''' wait cursor is reset in both the success path and the error path.
    ''' </summary>
    Private Sub btnVersion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintSettings.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            panelPrintSettings.Visible = Not panelPrintSettings.Visible
            ' Centres the panel in the form. For example, a 1000-wide form and a 400-wide panel
            ' give Left = (1000 - 400) / 2 = 300. An odd difference gives a fractional result,
            ' which is rounded when assigned to the Integer property.
            panelPrintSettings.Left = (Me.Width - panelPrintSettings.Width) / 2
            panelPrintSettings.Top = (Me.Height - panelPrintSettings.Height) / 2
            ' Keeps the panel above the other controls that overlap it.
            panelPrintSettings.BringToFront()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub TableLayoutPanelDCS1_MouseClick(sender As Object, e As MouseEventArgs) Handles TableLayoutPanelDCS1.MouseClick
        ' Any click on the layout panel closes the hold panel.
        panelHold.Visible = False
    End Sub

    Private Sub cmbStateCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStateCode.SelectedIndexChanged
        On Error Resume Next
        ' The same focus guard as the price list combo, so only a user change of state code
        ' recomputes totals.
        If Me.ActiveControl.Name <> cmbStateCode.Name Then Exit Sub
        CALCTOTAL(False)
    End Sub

    Private Sub txtGSTNo_LostFocus(sender As Object, e As EventArgs) Handles txtGSTNo.LostFocus
        ' Clearing the GST number does not recompute totals. Only a non-empty value does, when the
        ' box loses focus.
        If txtGSTNo.Text <> "" Then CALCTOTAL(False)
    End Sub

    ''' <summary>
    ''' Fills DGVBillSearch with vouchers for the checked toggle. When Vchids holds a
    ''' comma-separated list of InvIds, the date range and converted-flag filters are replaced by an
    ''' IN list.
    ''' </summary>
    Private Sub LOADCONVERTVOUCHERS(searchfield As String, Optional Vchids As String = "")
        Dim strsql As String = ""
        Dim tblFilter As String = ""
        Dim cn As New sqlControl
        Dim strwcSEARCH As String
        If searchfield <> "" Then
            ' The search text is matched anywhere inside one string that joins invoice number,
            ' date, MOP, party and amount. Single quotes are doubled so the text stays inside the
            ' SQL literal. With empty search text, strwcSEARCH stays Nothing, which the & operator
            ' joins as an empty string.
            strwcSEARCH = " and (InvNo + CAST(InvDate AS varchar(50)) + MOP + Party + CAST(BillAmt AS varchar(50)))  like '%" & Replace(Trim(searchfield), "'", "''") & "%'"
        End If
        If cmbVchtype.SelectedIndex < 0 Then Exit Sub
        ' While some vouchers are already selected, as shown in lblSelectedVChIDS, a plain search
        ' without an explicit ID list does not reload the grid.
        If lblSelectedVChIDS.Text <> "" And Vchids = "" Then Exit Sub
        If StrMastertableName = "" Then Exit Sub
        Try

            ' Columns are removed and recreated on every call, so any earlier rows and column
            ' settings are discarded.
            DGVBillSearch.Columns.Clear()
            Dim column0 As New DataGridViewTextBoxColumn()
            column0.HeaderText = "InvID"
            column0.Width = 48
            column0.Name = "InvID"
            column0.Visible = False
            DGVBillSearch.Columns.Add(column0)

            Dim column1 As New DataGridViewTextBoxColumn()
            column1.Name = "InvNo"
            column1.HeaderText = "InvNo"
            column1.Width = 48

            DGVBillSearch.Columns.Add(column1)

            Dim column2 As New DataGridViewTextBoxColumn()
            column2.Name = "InvDate"
            column2.HeaderText = "InvDate"
            column2.Width = 48

            DGVBillSearch.Columns.Add(column2)

            Dim column3 As New DataGridViewTextBoxColumn()
            column3.Name = "Party"
            column3.HeaderText = "Party"
            column3.Width = 48

            DGVBillSearch.Columns.Add(column3)

            Dim column4 As New DataGridViewTextBoxColumn()
            column4.Name = "BillAmount"
            column4.HeaderText = "BillAmount"
            column4.Width = 48

            DGVBillSearch.Columns.Add(column4)

            Dim column5 As New DataGridViewTextBoxColumn()
            column5.Name = "cancelled"
            column5.HeaderText = "Cancelled"
            column5.Width = 48

            DGVBillSearch.Columns.Add(column5)

            Dim column6 As New DataGridViewTextBoxColumn()
            column6.Name = "Hold"
            column6.HeaderText = "HOLD"
            column6.Width = 48

            DGVBillSearch.Columns.Add(column6)

            ' The Processed column is a checkbox that stays editable. The other columns only
            ' display values.
            Dim column7 As New DataGridViewCheckBoxColumn()
            column7.Name = "Processed"
            column7.HeaderText = "Process"
            column7.Width = 48
            column7.ReadOnly = False

            DGVBillSearch.Columns.Add(column7)
            ' The button column shows the text "Show" on each filled row.
            Dim column9 As New DataGridViewButtonColumn()
            column9.Name = "Show"
            column9.HeaderText = "Show"
            column9.Width = 48

            DGVBillSearch.Columns.Add(column9)

            Dim strLedgerfilter As String = ""
            If txtpartySearch.Text.Trim <> "" Then
                ' The ledger filter applies only when the party box has text and its Tag is above
                ' 101. A lower Tag searches across all parties.
                If Val(txtpartySearch.Tag) > 101 Then strLedgerfilter = " and ledgerID=" & Val(txtpartySearch.Tag)
            End If
            ' Only the first checked toggle in this chain builds the query. If none is checked,
            ' strsql stays empty.
            If btnNotesProcessing.Checked Then
                If Vchids = "" Then
                    ' Delivery notes are read from tblStockJournal, joined to tblVchType to get
                    ' the type name of the voucher they were converted to. tblFilter is empty
                    ' here, so it adds nothing between "and" and the VchtypeID test.
                    strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, Party, BillAmt, Cancelled, blnHold,blnconverted,tblVchType.VchType, ConvertedParentVchTypeID, ConvertedVchTypeID, ConvertedVchNo, ConvertedVchID  FROM     tblStockJournal AS        tblSales LEFT OUTER JOIN dbo.tblVchType ON tblSales.ConvertedVchTypeID = dbo.tblVchType.VchTypeID   where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and  invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & tblFilter & " tblsales.VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strLedgerfilter & strwcSEARCH & "  Order by Sortnumber Desc "
                Else
                    ' In the ID-list form there is no converted or date filter. Already converted
                    ' vouchers in the list still appear, as long as they are neither cancelled nor
                    ' held.
                    strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, Party, BillAmt, Cancelled, blnHold,blnconverted,tblVchType.VchType, ConvertedParentVchTypeID, ConvertedVchTypeID, ConvertedVchNo, ConvertedVchID  FROM     tblStockJournal AS        tblSales LEFT OUTER JOIN dbo.tblVchType ON tblSales.ConvertedVchTypeID = dbo.tblVchType.VchTypeID   where   Cancelled=0 and blnHold =0 and  invid in(" & Vchids & ") and " & tblFilter & " tblsales.VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strLedgerfilter & strwcSEARCH & "  Order by Sortnumber Desc "
                End If
                ' The Cancelled and Hold columns are hidden because this query only returns rows
                ' where both flags are zero.
                column5.Visible = False
                column6.Visible = False

                txtDeliveryNoteDetails.Visible = True
                txtOrderDetails.Visible = True
            ElseIf btnOrder.Checked Then
                If Vchids = "" Then
                    strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblOrder AS        tblorder  where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & tblFilter & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strLedgerfilter & strwcSEARCH & "  Order by Sortnumber Desc "
                Else
                    strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblOrder AS        tblorder  where  Cancelled=0 and blnHold =0  and invid in(" & Vchids & ") and " & tblFilter & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strLedgerfilter & strwcSEARCH & "  Order by Sortnumber Desc "
                End If

                column5.Visible = False
                column6.Visible = False

                txtDeliveryNoteDetails.Visible = True
                txtOrderDetails.Visible = True
            ElseIf btnQuotation.Checked Then

                ' For parent voucher type 15 quotations come from tblOrder; for any other type
                ' they come from tblsales.
                If mytrans.MParentVchTypeID = 15 Then
                    If Vchids = "" Then
                        strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblOrder AS        tblorder  where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & tblFilter & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strLedgerfilter & strwcSEARCH & "  Order by Sortnumber Desc "
                    Else
                        strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblOrder AS        tblorder  where  Cancelled=0 and blnHold =0  and invid in(" & Vchids & ") and " & tblFilter & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strLedgerfilter & strwcSEARCH & "  Order by Sortnumber Desc "
                    End If
                Else
                    If Vchids = "" Then
                        strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblsales AS        tblSales  where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & tblFilter & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strLedgerfilter & strwcSEARCH & "  Order by Sortnumber Desc "
                    Else
                        strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblsales AS        tblSales  where  Cancelled=0 and blnHold =0 and invid in(" & Vchids & ") and " & tblFilter & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strLedgerfilter & strwcSEARCH & "  Order by Sortnumber Desc "
                    End If

                End If

                column5.Visible = False
                column6.Visible = False
            ElseIf btntransform.Checked Then
                ' The source table follows the parent type stored in the combo's ItemDataString.
                ' For example, 2 or 4 reads tblPurchase, and 5, 6, 16 or 90 reads tblStockJournal.
                ' The party filter is not applied in this mode.
                Select Case Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex))
                    Case 1, 3, 0, 18
                        strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblsales AS        tblSales  where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & tblFilter & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strwcSEARCH & "  Order by Sortnumber Desc "
                    Case 2, 4
                        strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblPurchase AS        tblPurchase  where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & tblFilter & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strwcSEARCH & "  Order by Sortnumber Desc "
                    Case 5, 6, 16, 90
                        strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblStockJournal AS        tblStockJournal  where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & tblFilter & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strwcSEARCH & "  Order by Sortnumber Desc "
                End Select

                column5.Visible = False
                column6.Visible = False
                txtDeliveryNoteDetails.Visible = False
                txtOrderDetails.Visible = False
            ElseIf btnholdshow.Checked Then
                ' Held vouchers come from the current form's own master table and voucher type,
                ' not from the combo. Here the HOLD column is made visible.
                strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Party,Cancelled, blnHold,blnconverted FROM     " & StrMastertableName & " AS        tblSales  where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =1 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and  " & tblFilter & "  VchtypeID=" & mytrans.MVchTypeID & strwcSEARCH & " and BlnHold=1  Order by Sortnumber Desc "
                column5.Visible = False
                column6.Visible = True
                txtDeliveryNoteDetails.Visible = False
                txtOrderDetails.Visible = False
            ElseIf btnCancelledShow.Checked Then
                ' Cancelled vouchers are listed the same way. Only the Cancelled column is shown.
                strsql = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Party,Cancelled, blnHold,blnconverted FROM    " & StrMastertableName & " AS        tblSales  where isnull(blnconverted,0)=0  and Cancelled=1 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & tblFilter & "  VchtypeID=" & mytrans.MVchTypeID & strwcSEARCH & " and cancelled=1  Order by Sortnumber Desc "
                column5.Visible = True
                column6.Visible = False
                txtDeliveryNoteDetails.Visible = False
                txtOrderDetails.Visible = False
            End If
            ' Dates were written as dd/MMM/yyyy text for the BETWEEN range, so the server reads
            ' the month from its name and not from position.
            cn.Open(strsql)
            Dim i As Boolean = 0
            ' Values are always written to the last grid row (Rows.Count - 1), so a row is added
            ' before the loop and again after each record. The grid therefore ends with one empty
            ' row after the last voucher, or holds only that row when nothing matched.
            AddRow(DGVBillSearch)
            Do While Not cn.eof

                ' Fields are read by column name, so the hold and cancelled queries can list Party
                ' after BillAmt without shifting any values.
                DGVBillSearch.Item(DGVBillSearch.Columns("InvID").Index, DGVBillSearch.Rows.Count - 1).Value = cn("INvID").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("InvNo").Index, DGVBillSearch.Rows.Count - 1).Value = cn("InvNo").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("InvDate").Index, DGVBillSearch.Rows.Count - 1).Value = cn("INvDate")
                DGVBillSearch.Item(DGVBillSearch.Columns("Party").Index, DGVBillSearch.Rows.Count - 1).Value = cn("Party").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("BillAmount").Index, DGVBillSearch.Rows.Count - 1).Value = cn("BillAmt").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("cancelled").Index, DGVBillSearch.Rows.Count - 1).Value = cn("Cancelled").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("Hold").Index, DGVBillSearch.Rows.Count - 1).Value = cn("BlnHold").ToString
                ' Val turns the converted flag into 0 or 1 for the checkbox. A NULL flag gives ""
                ' through ToString, and Val("") is 0, so it shows unchecked.
                DGVBillSearch.Item(DGVBillSearch.Columns("Processed").Index, DGVBillSearch.Rows.Count - 1).Value = Val(cn("blnconverted").ToString)
                DGVBillSearch.Item(DGVBillSearch.Columns("Show").Index, DGVBillSearch.Rows.Count - 1).Value = "Show"
                AddRow(DGVBillSearch)
                cn.MoveNext()
                i = 1
            Loop
        Catch ex As Exception
            ' Any failure while building or reading is shown as a message. Rows filled before the
            ' error stay in the grid.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub txtSearchVchNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchVchNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the search with no ID list, so it is ignored while vouchers are already
            ' selected in lblSelectedVChIDS.
            LOADCONVERTVOUCHERS(txtSearchVchNo.Text, "")
        End If
    End Sub


End Class
