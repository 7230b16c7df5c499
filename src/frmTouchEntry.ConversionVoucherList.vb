' Lists vouchers of a chosen type in a grid so they can be converted, viewed while on hold or
' viewed after cancellation, reapplies item offers on the entry grid, and shows hover hints on the
' toolbar buttons. The notes, quotation and order toggles fill cmbVchtype from configured voucher
' type ID lists and then call LOADCONVERTVOUCHERS. That method rebuilds DGVBillSearch and chooses
' its SQL by which toggle is checked. It also reads shared form state: the selected combo item,
' the date pickers, txtpartySearch, lblSelectedVChIDS, StrMastertableName and MVchTypeID.
' btnConvert opens the hold panel and, when no vouchers are preselected, narrows the combo to the
' current voucher type before switching to the cancelled view. btnOffer strips generated offer
' rows and restored values before calling fillOffersTogrid and calcItemAmount.
Imports System
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports System.Drawing.SystemIcons


Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a readable offer description by matching OfferType without regard to case, since both
    ''' sides are upper-cased. An unmatched type returns empty text, and any exception falls into
    ''' the empty Catch, so the function returns Nothing. Example: "Fixed Rate", FixedRate "50",
    ''' BuyQty "2", SellingItemCode "A1", Rationing 3 and no bill limit gives "Fixed Rate of 50 when
    ''' you buy 2 Quantities of A1. Maximum Qty Limited to 3 Units . ".
    ''' </summary>
    Private Function generateOfferText(ByVal OfferType As String, ByVal BuyQty As String, ByVal FreeQty As String, ByVal RateDisPer As String, ByVal FixedRate As String, ByVal offerItemCode As String, ByVal SellingItemCode As String, ByVal Rationing As Integer, ByVal BoundaryFromTime As DateTime, ByVal BoundaryToTime As DateTime, ByVal blnSetTimeBoundary As Boolean, ByVal WhenBillAmtGreaterThan As Double) As String
        Try
            Dim strOffertext As String = ""
            ' Stays Nothing when Rationing is zero or negative; & treats Nothing as empty text, so
            ' the limit clause simply drops out of the result.
            Dim strRationing As String
            Dim strTimeBoundary As String = ""
            Dim strWhenBillAmtGreaterThan As String
            If Rationing > 0 Then
                strRationing = ". Maximum Qty Limited to " & Rationing & " Units . "
            End If

            If blnSetTimeBoundary Then
                strTimeBoundary = ""
            End If
            ' The bill clause is appended straight after the item code or the rationing text with
            ' no separator. For example, 500 adds "When Bill Amount Greater than 500".
            If WhenBillAmtGreaterThan > 0 Then
                strWhenBillAmtGreaterThan = "When Bill Amount Greater than " & WhenBillAmtGreaterThan.ToString
            End If

            Select Case OfferType.ToUpper
                Case "Free Quantity of Same Item".ToUpper
                    strOffertext = FreeQty & " " & OfferType & " when you buy " & BuyQty & " Quantities of " & SellingItemCode & strRationing & strWhenBillAmtGreaterThan
                Case "RATE DISCOUNT %".ToUpper
                    strOffertext = OfferType & " " & RateDisPer & " when you buy " & BuyQty & " Quantities of " & SellingItemCode & strRationing & strWhenBillAmtGreaterThan
                Case "Fixed Rate".ToUpper
                    strOffertext = OfferType & " of " & FixedRate & " when you buy " & BuyQty & " Quantities of " & SellingItemCode & strRationing & strWhenBillAmtGreaterThan
                Case "Free Quantity of Different Item".ToUpper
                    ' This offer names the free item by offerItemCode; FreeQty is not used in this
                    ' text.
                    strOffertext = "Get " & offerItemCode & " when you buy " & BuyQty & " Quantities  of " & SellingItemCode & strRationing & strWhenBillAmtGreaterThan

            End Select
            Return strOffertext
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking. For the listed parent voucher types
    ''' the handler returns at once, so no note list is loaded for them.
    ''' </summary>
    Private Sub btnNotesProcessing_CheckedChanged(sender As Object, e As EventArgs) Handles btnNotesProcessing.CheckedChanged
        If MParentVchTypeID = 3 Or MParentVchTypeID = 4 Or MParentVchTypeID = 18 Or MParentVchTypeID = 14 Or MParentVchTypeID = 15 Or MParentVchTypeID = 5 Or MParentVchTypeID = 6 Or MParentVchTypeID = 1005 Then
            Exit Sub

        End If
        ' The ID list is placed inside IN(...) as a comma-separated list. When it is empty the
        ' user is sent to settings instead of the query running.
        If mytrans.strNoteVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned delivery note/receipt Note Voucher types ro proceed")
            Exit Sub
        End If
        ' The combo is emptied first so only the note voucher types remain after loadcontrol fills
        ' it.
        cmbVchtype.Items.Clear()
        loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,parentID from tblvchtype where vchtypeID in(" & mytrans.strNoteVchTypeIDS & ")", False, False, True, False)
        ' Reloads with no search text; LOADCONVERTVOUCHERS exits when loadcontrol left nothing
        ' selected.
        LOADCONVERTVOUCHERS("")

    End Sub

    ''' <summary>
    ''' Unlike the notes and order handlers, this one has no parent type guard and does not clear
    ''' the combo before loading.
    ''' </summary>
    Private Sub btnQuotation_CheckedChanged(sender As Object, e As EventArgs) Handles btnQuotation.CheckedChanged
        If mytrans.strQuotationVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned Order Voucher types ro proceed")
            Exit Sub
        End If
        loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,parentID from tblvchtype where vchtypeID in(" & mytrans.strQuotationVchTypeIDS & ")", False, False, True, False)
        LOADCONVERTVOUCHERS("")
    End Sub

    ''' <summary>
    ''' Excludes a smaller set of parent types than the notes handler; 5 and 6 may still load
    ''' orders.
    ''' </summary>
    Private Sub btnOrder_CheckedChanged(sender As Object, e As EventArgs) Handles btnOrder.CheckedChanged
        If MParentVchTypeID = 1005 Or MParentVchTypeID = 3 Or MParentVchTypeID = 4 Or MParentVchTypeID = 18 Or MParentVchTypeID = 14 Or MParentVchTypeID = 15 Then
            Exit Sub

        End If
        If mytrans.strOrderVchTypeIDS = "" Then
            MsgBox("Please goto vchtype Settings and select concerned Order Voucher types to proceed")
            Exit Sub
        End If
        cmbVchtype.Items.Clear()
        loadcontrol(cmbVchtype, "Select vchtypeID,vchtype,ParentID from tblvchtype where vchtypeID in(" & mytrans.strOrderVchTypeIDS & ")", False, False, True, False)
        LOADCONVERTVOUCHERS("")
    End Sub

    ''' <summary>
    ''' Rebuilds the search grid and fills it with the vouchers matched by the checked toggle. When
    ''' Vchids holds a list of InvIDs, the notes, order and quotation queries are limited to those
    ''' IDs, and the unconverted and date filters are dropped.
    ''' </summary>
    Private Sub LOADCONVERTVOUCHERS(ByVal searchfield As String, Optional ByVal Vchids As String = "")

        'This procedure would load The Delivery Note,Receipt Notes and Order Vouchers that needs to be converted
        ' Check tags On TAbcontrols/tabpages/Vouchers load
        ' 1-Orders
        ' 2-Delivery Notes
        ' 3-Reciept notes
        Dim pm As String = ""
        ' Never assigned, so each query's "and ... VchtypeID" text reads as "and VchtypeID".
        Dim StrInvnoCondition As String = ""
        Dim mysql As New sqlControl
        Dim pn As String

        ' Joins InvNo, the date, MOP, Party and BillAmt into one string and matches the search
        ' text anywhere in it. Quotes are doubled, so o'neil becomes like '%o''neil%'. When the
        ' search is empty, pn stays Nothing and adds nothing to the query.
        If searchfield <> "" Then
            pn = " and (InvNo + CAST(InvDate AS varchar(50)) + MOP + Party + CAST(BillAmt AS varchar(50)))  like '%" & Replace(Trim(searchfield), "'", "''") & "%'"
        End If
        If cmbVchtype.SelectedIndex < 0 Then Exit Sub
        ' When vouchers are already chosen for conversion, a plain reload without explicit IDs is
        ' skipped, so the grid keeps showing the chosen vouchers.
        If lblSelectedVChIDS.Text <> "" And Vchids = "" Then Exit Sub ' coming from here for conversion
        ' The hold and cancelled queries read from this table name, and the check applies to every
        ' mode.
        If StrMastertableName = "" Then
            Exit Sub
        End If
        Try
            ' Columns are dropped and recreated on each call. The row fill below finds cells by
            ' these column Names, so renaming one means changing both places.
            DGVBillSearch.Columns.Clear()
            ' Invoice ID i.e vchid
            Dim TdGCol4 As New DataGridViewTextBoxColumn()
            TdGCol4.HeaderText = "InvID"
            TdGCol4.Width = 48
            TdGCol4.Name = "InvID"
            ' Hidden, but it holds the voucher's InvID for later use by the row.
            TdGCol4.Visible = False
            DGVBillSearch.Columns.Add(TdGCol4)

            ' Invoice No
            Dim TdGCol0 As New DataGridViewTextBoxColumn()
            TdGCol0.HeaderText = "InvNo"
            TdGCol0.Width = 48
            TdGCol0.Name = "InvNo"
            TdGCol0.ReadOnly = True
            DGVBillSearch.Columns.Add(TdGCol0)
            'Invoie Date
            Dim tdgcol1 As New DataGridViewTextBoxColumn
            tdgcol1.HeaderText = "InvDate"
            tdgcol1.Width = 48
            tdgcol1.Name = "InvDate"
            tdgcol1.ReadOnly = True
            DGVBillSearch.Columns.Add(tdgcol1)
            ' Party
            Dim tdgcol2 As New DataGridViewTextBoxColumn
            tdgcol2.HeaderText = "Party"
            tdgcol2.Width = 48
            tdgcol2.Name = "Party"
            tdgcol2.ReadOnly = True
            DGVBillSearch.Columns.Add(tdgcol2)
            ' BillAmount
            Dim tdgcol3 As New DataGridViewTextBoxColumn
            tdgcol3.HeaderText = "BillAmount"
            tdgcol3.Width = 48
            tdgcol3.Name = "BillAmount"
            tdgcol3.ReadOnly = True
            DGVBillSearch.Columns.Add(tdgcol3)
            ' Cancelled
            Dim TdGCol12 As New DataGridViewTextBoxColumn()
            TdGCol12.HeaderText = "Cancelled"
            TdGCol12.Width = 48
            TdGCol12.Name = "cancelled"
            TdGCol12.ReadOnly = True
            DGVBillSearch.Columns.Add(TdGCol12)
            ' BHold

            Dim TdGCol13 As New DataGridViewTextBoxColumn()
            TdGCol13.HeaderText = "HOLD"
            TdGCol13.Width = 48
            TdGCol13.Name = "Hold"
            TdGCol13.ReadOnly = True
            DGVBillSearch.Columns.Add(TdGCol13)

            ' Processed
            Dim TdgCol5 As New DataGridViewCheckBoxColumn()
            TdgCol5.HeaderText = "Process"
            TdgCol5.Width = 48
            TdgCol5.Name = "Processed"
            TdgCol5.ReadOnly = False
            DGVBillSearch.Columns.Add(TdgCol5)

            ' Show
            Dim TdgCol6 As New DataGridViewButtonColumn()
            TdgCol6.HeaderText = "Show"
            TdgCol6.Width = 48
            TdgCol6.Name = "Show"
            DGVBillSearch.Columns.Add(TdgCol6)
            Dim strPartyLedgerID As String = ""
            ' A party filter is added only when the ledger ID in the tag is above 101, and only
            ' the notes and order queries, plus the quotation query, use strPartyLedgerID. The
            ' transform, hold and cancelled queries ignore it.
            If Trim(txtpartySearch.Text) <> "" Then
                If Val(txtpartySearch.Tag) > 101 Then
                    strPartyLedgerID = " and ledgerID=" & Val(txtpartySearch.Tag)
                End If
            End If
            ' The toggles are tested in order and only the first checked one builds pm.
            If btnNotesProcessing.Checked Then

                If Vchids = "" Then
                    ' Notes are read from tblStockJournal under the alias tblSales. It is
                    ' left-joined to tblVchType to get the name of the type each voucher was
                    ' converted to. Dates are sent as day, month abbreviation and four-digit year.
                    pm = "  SELECT " &
                                 " InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, Party, BillAmt, Cancelled, blnHold,blnconverted,tblVchType.VchType, ConvertedParentVchTypeID, ConvertedVchTypeID, ConvertedVchNo, ConvertedVchID " &
                                " FROM     tblStockJournal AS        tblSales LEFT OUTER JOIN" &
                                       " dbo.tblVchType ON tblSales.ConvertedVchTypeID = dbo.tblVchType.VchTypeID  " &
                                      " where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and  invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & StrInvnoCondition & " tblsales.VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strPartyLedgerID & pn & "  Order by Sortnumber Desc "
                Else
                    ' With explicit IDs there is no blnconverted or date filter, so already
                    ' converted vouchers in the list still appear.
                    pm = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, Party, BillAmt, Cancelled, blnHold,blnconverted,tblVchType.VchType, ConvertedParentVchTypeID, ConvertedVchTypeID, ConvertedVchNo, ConvertedVchID  FROM     tblStockJournal AS        tblSales LEFT OUTER JOIN dbo.tblVchType ON tblSales.ConvertedVchTypeID = dbo.tblVchType.VchTypeID  " &
                                 " where   Cancelled=0 and blnHold =0 and  invid in(" & Vchids & ") and " & StrInvnoCondition & " tblsales.VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strPartyLedgerID & pn & "  Order by Sortnumber Desc "
                End If

                ' These queries fix Cancelled and blnHold to 0, so both columns are hidden.
                TdGCol12.Visible = False
                TdGCol13.Visible = False
                txtDeliveryNoteDetails.Visible = True
                txtOrderDetails.Visible = True
            ElseIf btnOrder.Checked Then
                ' Orders come from tblOrder with the same filters as notes but without the join.
                If Vchids = "" Then
                    pm = "  SELECT " &
                                " InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted" &
                                " FROM     tblOrder AS        tblorder " &
                                      " where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & StrInvnoCondition & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strPartyLedgerID & pn & "  Order by Sortnumber Desc "
                Else
                    pm = "  SELECT  InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted FROM     tblOrder AS        tblorder " &
                                 " where  Cancelled=0 and blnHold =0  and invid in(" & Vchids & ") and " & StrInvnoCondition & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strPartyLedgerID & pn & "  Order by Sortnumber Desc "
                End If

                TdGCol12.Visible = False
                TdGCol13.Visible = False
                txtDeliveryNoteDetails.Visible = True
                txtOrderDetails.Visible = True

            ElseIf btnQuotation.Checked Then
                ' Quotations are read from tblsales. The detail text boxes are left as they were.
                If Vchids = "" Then
                    pm = "  SELECT " &
                                " InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted" &
                                " FROM     tblsales AS        tblSales " &
                                     " where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & StrInvnoCondition & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strPartyLedgerID & pn & "  Order by Sortnumber Desc "
                Else
                    pm = "  SELECT " &
                                 " InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted" &
                                 " FROM     tblsales AS        tblSales " &
                                  " where  Cancelled=0 and blnHold =0 and invid in(" & Vchids & ") and " & StrInvnoCondition & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & strPartyLedgerID & pn & "  Order by Sortnumber Desc "
                End If
                TdGCol12.Visible = False
                TdGCol13.Visible = False
            ElseIf btntransform.Checked Then

                ' The source table follows the numeric string data of the selected combo item: 1,
                ' 3, 0 or 18 read tblsales (an empty value also gives 0); 2 or 4 read tblPurchase;
                ' 5, 6 or 16 read tblStockJournal. Any other value leaves pm empty.
                Select Case Val(cmbVchtype.ItemDataString(cmbVchtype.SelectedIndex))
                    Case 1, 3, 0, 18
                        pm = "  SELECT " &
                                      " InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted" &
                                      " FROM     tblsales AS        tblSales " &
                                      " where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & StrInvnoCondition & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & pn & "  Order by Sortnumber Desc "
                    Case 2, 4
                        pm = "  SELECT " &
                                      " InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted" &
                                      " FROM     tblPurchase AS        tblPurchase " &
                                      " where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & StrInvnoCondition & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & pn & "  Order by Sortnumber Desc "
                    Case 5, 6, 16
                        pm = "  SELECT " &
                                      " InvId, cast(InvNo as varchar(50)) as InvNo, InvDate,Party, BillAmt, Cancelled, blnHold,blnconverted" &
                                      " FROM     tblStockJournal AS        tblStockJournal " &
                                      " where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & StrInvnoCondition & "  VchtypeID=" & cmbVchtype.ItemData(cmbVchtype.SelectedIndex) & pn & "  Order by Sortnumber Desc "
                End Select
                TdGCol12.Visible = False
                TdGCol13.Visible = False
                txtDeliveryNoteDetails.Visible = False
                txtOrderDetails.Visible = False
            ElseIf btnholdshow.Checked Then
                ' Held vouchers are filtered by the form's own MVchTypeID rather than the combo
                ' selection, and come from StrMastertableName.
                pm = "  SELECT " &
                              " InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Party,Cancelled, blnHold,blnconverted" &
                              " FROM     " & StrMastertableName & " AS        tblSales " &
                              " where isnull(blnconverted,0)=0  and Cancelled=0 and blnHold =1 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and  " & StrInvnoCondition & "  VchtypeID=" & MVchTypeID & pn & " and BlnHold=1  Order by Sortnumber Desc "
                TdGCol12.Visible = False
                ' Only the Hold column is shown, since every row here has blnHold = 1.
                TdGCol13.Visible = True
                txtDeliveryNoteDetails.Visible = False
                txtOrderDetails.Visible = False
            ElseIf btnCancelledShow.Checked Then
                ' Same as the hold view, but with Cancelled = 1 and blnHold = 0 on the current
                ' voucher type.
                pm = "  SELECT " &
                              " InvId, cast(InvNo as varchar(50)) as InvNo, InvDate, BillAmt, Party,Cancelled, blnHold,blnconverted" &
                              " FROM    " & StrMastertableName & " AS        tblSales " &
                              " where isnull(blnconverted,0)=0  and Cancelled=1 and blnHold =0 and invdate between '" & Format(dtpFromDate.Value, "dd/MMM/yyyy") & "' and '" & Format(dtptodate.Value, "dd/MMM/yyyy") & "' and " & StrInvnoCondition & "  VchtypeID=" & MVchTypeID & pn & " and cancelled=1  Order by Sortnumber Desc "
                ' Only the Cancelled column is shown in this view.
                TdGCol12.Visible = True
                TdGCol13.Visible = False
                txtDeliveryNoteDetails.Visible = False
                txtOrderDetails.Visible = False
            End If
            ' Runs the query; the loop below walks the results with eof and MoveNext.
            mysql.Open(pm)
            Dim blnAllProcessed As Boolean = False
            ' A blank row is added first. Each pass fills the last row and then appends another,
            ' so three results leave four rows, the last one empty.
            AddRow(DGVBillSearch)
            Do While Not mysql.eof

                DGVBillSearch.Item(DGVBillSearch.Columns("InvID").Index, DGVBillSearch.Rows.Count - 1).Value() = mysql("INvID").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("InvNo").Index, DGVBillSearch.Rows.Count - 1).Value() = mysql("InvNo").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("InvDate").Index, DGVBillSearch.Rows.Count - 1).Value() = mysql("INvDate")
                DGVBillSearch.Item(DGVBillSearch.Columns("Party").Index, DGVBillSearch.Rows.Count - 1).Value() = mysql("Party").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("BillAmount").Index, DGVBillSearch.Rows.Count - 1).Value() = mysql("BillAmt").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("cancelled").Index, DGVBillSearch.Rows.Count - 1).Value() = mysql("Cancelled").ToString
                DGVBillSearch.Item(DGVBillSearch.Columns("Hold").Index, DGVBillSearch.Rows.Count - 1).Value() = mysql("BlnHold").ToString
                ' Val turns the flag text into 0 or 1 for the checkbox. A null reads as empty
                ' text, and Val of that gives 0.
                DGVBillSearch.Item(DGVBillSearch.Columns("Processed").Index, DGVBillSearch.Rows.Count - 1).Value() = Val(mysql("blnconverted").ToString)
                DGVBillSearch.Item(DGVBillSearch.Columns("Show").Index, DGVBillSearch.Rows.Count - 1).Value() = "Show"
                AddRow(DGVBillSearch)
                mysql.MoveNext()
                ' Set as soon as any row is read, so the notice below appears only when the query
                ' returned nothing.
                blnAllProcessed = True
            Loop
            If blnAllProcessed = False Then
                NotifyIcon("Processing", "Could not find unprocessed vouchers to process/ convert. Please Make Sure the availability of transactions before converting ", 5000)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens the hold panel at the top of the form, at three quarters of the form width and
    ''' centred. When no vouchers are preselected, it narrows the combo to the current voucher type
    ''' and checks the cancelled toggle.
    ''' </summary>
    Private Sub btnConvert_Click(sender As Object, e As EventArgs) Handles btnConvert.Click
        Try
            Cursor = Cursors.WaitCursor
            panelHold.Visible = True
            panelHold.BringToFront()
            panelHold.BackColor = My.Settings.MyContrastColor
            panelHold.Top = 2
            ' Assigning the product to an Integer rounds it. A form 1001 wide gives 750.75, which
            ' rounds to 751, and then Left = (1001 - 751) / 2 = 125.
            panelHold.Width = Me.Width * 0.75
            panelHold.Left = (Me.Width - panelHold.Width) / 2
            If lblSelectedVChIDS.Text = "" Then
                cmbVchtype.Items.Clear()
                ' Adds the current voucher type as the combo's only item, so the type filter
                ' matches this voucher.
                cmbVchtype.AddItem(MVchType, MVchTypeID, "", -1)
                cmbVchtype.SelectItem(MVchTypeID)
                btnCancelledShow.Checked = True

            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Restores the cursor on failure, because the line that resets it on success is
            ' skipped.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds offers from scratch. It collects the item code tags of named rows, keeps each row's
    ''' original rate in the rate Tag, removes previously generated offer rows, and undoes rate and
    ''' quantity changes before new offers are filled and amounts recalculated.
    ''' </summary>
    Private Sub btnOffer_Click(sender As Object, e As EventArgs) Handles btnOffer.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim offerItemID As String = ""

            For i As Integer = 0 To dgvItem.RowCount() - 1 Step 1
                If Trim(dgvItem.Item(CItemName, i).Value) <> "" Then
                    ' The list starts with a comma: rows tagged 12 and 15 give ",12,15". A row
                    ' with a name but no code Tag throws here and ends the click in the Catch.
                    offerItemID = offerItemID & "," & (dgvItem.Item(CItemCode, i).Tag.ToString)
                End If
                ' The rate is saved only while the Tag is zero. The first run stores the entered
                ' rate, and later runs keep it as the original.
                If Val(dgvItem.Item(cRate, i).Tag) = 0 Then
                    dgvItem.Item(cRate, i).Tag = Val(dgvItem.Item(cRate, i).Value)
                End If
                ' Clears the rate discount on every row before offers are reapplied.
                dgvItem.Item(cRateDiscPer, i).Value = 0 'releasing buy quantities
            Next
' Removing a row shifts the later indexes and the For bound was fixed at the start. Each removal
' therefore restarts the scan from row 0, and the scan ends after a full pass that removes
' nothing. Restoring from the Tags again on repeated passes gives the same values.
lklk:
            For i As Integer = 0 To dgvItem.RowCount - 1 Step 1
                If Val(dgvItem.Item(cBlnOfferItem, i).Value) = 1 Then
                    dgvItem.Rows.RemoveAt(i)
                    GoTo lklk
                Else
                    If dgvItem.Item(cStrOfferDetails, i).Value <> "" Then

                        ' Release rateDiscount
                        dgvItem.Item(cRate, i).Value = Val(dgvItem.Item(cRate, i).Tag) ' setting back to original rate. does not involve rate discount
                        ' release freeQty
                        If Val(dgvItem.Item(cFree, i).Tag) > 0 Then
                            ' Sets the quantity back to the value kept in the free column's Tag
                            ' when that value is positive.
                            dgvItem.Item(cQty, i).Value = Val(dgvItem.Item(cFree, i).Tag)
                        End If

                    End If

                End If
            Next
            ' With the offers cleared, the collected code list goes to fillOffersTogrid, and
            ' calcItemAmount then recomputes the row amounts.
            fillOffersTogrid(offerItemID)

            calcItemAmount()
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Hover adds a thin blue border; MouseLeave below sets the border width back to 0.
    ''' </summary>
    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        With btnSave
            .FlatAppearance.BorderColor = Color.Blue
            .FlatAppearance.BorderSize = 1
        End With
    End Sub

    ''' <summary>
    ''' Leaving also sets a transparent background and sets the button image again.
    ''' </summary>
    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        With btnSave
            .BackColor = Color.Transparent
            .Image = My.Resources.save211
            .FlatAppearance.BorderSize = 0
        End With
    End Sub

    Private Sub btnHold_MouseHover(sender As Object, e As EventArgs) Handles btnHold.MouseHover
        ' Each hover handler shows its hint through the shared ToolTip1, anchored to the hovered
        ' button.
        ToolTip1.Show("Hold this voucher without Full Saving. Shift+F5 is the keybord shortcut", btnHold)
    End Sub

    Private Sub btnHold_MouseMove(sender As Object, e As MouseEventArgs) Handles btnHold.MouseMove

    End Sub


    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ToolTip1.Show("Click here to show search window", btnSearch)
    End Sub

    Private Sub btnPrevious_MouseHover(sender As Object, e As EventArgs) Handles btnPrevious.MouseHover
        ToolTip1.Show("Click here to show previous entry", btnPrevious)
    End Sub

    Private Sub btnNext_MouseHover(sender As Object, e As EventArgs) Handles btnNext.MouseHover
        ToolTip1.Show("Click here to show next entry", btnNext)
    End Sub

    Private Sub btnExcel_MouseHover(sender As Object, e As EventArgs) Handles btnExcel.MouseHover
        ToolTip1.Show("Click here to Export this voucher to PDF or Excel", btnExcel)
    End Sub

    ''' <summary>
    ''' The Handles clause binds this to btnPartyCreation; the method name does not decide which
    ''' control it serves.
    ''' </summary>
    Private Sub btnPartyNew_MouseHover(sender As Object, e As EventArgs) Handles btnPartyCreation.MouseHover
        ToolTip1.Show("Click here to create new customer/ supplier", btnPartyCreation)
    End Sub

    Private Sub btnPartyEdit_MouseHover(sender As Object, e As EventArgs) Handles btnPartyEdit.MouseHover
        ToolTip1.Show("Click here to create Edit customer/ supplier", btnPartyEdit)
    End Sub

    Private Sub btnFill_MouseHover(sender As Object, e As EventArgs) Handles btnFill.MouseHover
        ToolTip1.Show("Click here add values to grid", btnFill)
    End Sub

    Private Sub btnItemSearch_MouseHover(sender As Object, e As EventArgs) Handles btnItemSearch.MouseHover
        ToolTip1.Show("Click here to search Item ussing virtua search", btnItemSearch)
    End Sub

    Private Sub btnCustomerProfile_MouseHover(sender As Object, e As EventArgs) Handles btnCustomerProfile.MouseHover
        ToolTip1.Show("Click here to create customer/ supplier profile", btnCustomerProfile)
    End Sub

    Private Sub BtnReset_MouseHover(sender As Object, e As EventArgs) Handles BtnReset.MouseHover
        ToolTip1.Show("Click here to make new voucher", BtnReset)
    End Sub

    ''' <summary>
    ''' No Handles clause is attached to this declaration.
    ''' </summary>
    Private Sub BtnCashDrawer_MouseHover(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.Show("Click here to close this window", btnClose)
    End Sub

    Private Sub btnrate_MouseHover(sender As Object, e As EventArgs) Handles btnrate.MouseHover
        ' Hint for the rate button, which edits the selected item's rate.
        ToolTip1.Show("Click here to edit the rate of the selected item", btnrate)
    End Sub

    Private Sub btnParty_MouseHover(sender As Object, e As EventArgs) Handles btnParty.MouseHover
        ToolTip1.Show("Click here to edit the party", btnParty)
    End Sub

    Private Sub btnMobile_MouseHover(sender As Object, e As EventArgs) Handles btnMobile.MouseHover
        ToolTip1.Show("Click here to edit the mobile number of the selected Customer/Supplier", btnMobile)
    End Sub

    Private Sub btnDiscount_MouseHover(sender As Object, e As EventArgs) Handles btnDiscount.MouseHover
        ' Hint for the discount button, which edits the selected item's discount.
        ToolTip1.Show("Click here to edit the discount of the selected item", btnDiscount)
    End Sub
End Class
