' Prepares the tax report form for the active tax mode. On load it fills the settings grid with
' that mode's report names, builds SQL "in (...)" voucher-type filter strings from tblvchtype,
' sets the date range to the application month, and shows only that mode's tab pages. Tabdisplay
' later swaps the visible tab set by a selection number. GetLedgerBalance and
' FillTrialBalanceLedger total tblVoucher amounts. Both splice in the shared strCCIDsql text, and
' FillTrialBalanceLedger also splices in MstrDatecriteria. The voucher-type filter strings hold
' only their prefix until Load calls InitVchtypes.
Imports System.Data.Common
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds each filter string as " and vchtypeid in (id,id,...,-1)" from the child voucher types
    ''' of the given parent IDs. The closing "-1)" ends the comma list. Rows 3 and 7 give " and
    ''' vchtypeid in (3,7,-1)", and no rows give " and vchtypeid in (-1)". Either way the list is
    ''' valid SQL.
    ''' </summary>
    Private Sub InitVchtypes()
        On Error GoTo L0

        Dim rs As New sqlControl

        ' Every filter string starts from this same prefix. VB strings are immutable, so appending
        ' to one later leaves the others unchanged.
        VchtypeIDSales = " and vchtypeid in ("
        VchtypeIDPurchase = VchtypeIDSales
        VchtypeIDSalesReturn = VchtypeIDSales
        VchtypeIDPurchaseReturn = VchtypeIDSales
        VchtypeIDDeliveryNote = VchtypeIDSales
        VchtypeIDReceiptNote = VchtypeIDSales
        VchtypeIDOthers = VchtypeIDSales
        VchtypeIDOpening = VchtypeIDSales
        TrtypeIDJournal = VchtypeIDSales
        TrtypeIDReceipt = VchtypeIDSales
        TrtypeIDPayment = VchtypeIDSales
        VchtypeIDAll = VchtypeIDSales

        ' One sqlControl serves every query, so it is closed before each new Open.
        rs.Close()
        ' This list covers every parent ID used by the groups below except 1005. It also includes
        ' 9, 12, 13, 65 and 88, which no single group uses.
        rs.Open("Select vchtypeid from tblvchtype where parentid in (1,2,3,4,5,6,7,8,9,10,12,13,16,17,20,41,44,65,88)")
        While Not rs.eof
            VchtypeIDAll = VchtypeIDAll & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        VchtypeIDAll = VchtypeIDAll & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid in (7)")
        While Not rs.eof
            TrtypeIDReceipt = TrtypeIDReceipt & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        TrtypeIDReceipt = TrtypeIDReceipt & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid in (8)")
        While Not rs.eof
            TrtypeIDPayment = TrtypeIDPayment & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        TrtypeIDPayment = TrtypeIDPayment & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid in (10)")
        While Not rs.eof
            TrtypeIDJournal = TrtypeIDJournal & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        TrtypeIDJournal = TrtypeIDJournal & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid in (1,44)")
        While Not rs.eof
            VchtypeIDSales = VchtypeIDSales & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        VchtypeIDSales = VchtypeIDSales & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid in (2)")
        While Not rs.eof
            VchtypeIDPurchase = VchtypeIDPurchase & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        VchtypeIDPurchase = VchtypeIDPurchase & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid=3")
        While Not rs.eof
            VchtypeIDSalesReturn = VchtypeIDSalesReturn & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        VchtypeIDSalesReturn = VchtypeIDSalesReturn & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid=4")
        While Not rs.eof
            VchtypeIDPurchaseReturn = VchtypeIDPurchaseReturn & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        VchtypeIDPurchaseReturn = VchtypeIDPurchaseReturn & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid=5")
        While Not rs.eof
            VchtypeIDDeliveryNote = VchtypeIDDeliveryNote & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        VchtypeIDDeliveryNote = VchtypeIDDeliveryNote & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid=6")
        While Not rs.eof
            VchtypeIDReceiptNote = VchtypeIDReceiptNote & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        VchtypeIDReceiptNote = VchtypeIDReceiptNote & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid in (16,17,20,41)")
        While Not rs.eof
            VchtypeIDOthers = VchtypeIDOthers & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        VchtypeIDOthers = VchtypeIDOthers & "-1)"

        rs.Close()
        rs.Open("Select vchtypeid from tblvchtype where parentid in (1005)")
        While Not rs.eof
            VchtypeIDOpening = VchtypeIDOpening & rs("VchtypeID") & ","
            rs.MoveNext()
        End While
        VchtypeIDOpening = VchtypeIDOpening & "-1)"
        Exit Sub
' An error shows its message and exits. Strings not yet reached keep only the bare prefix, and a
' string interrupted mid-loop lacks its closing "-1)".
L0:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Exit Sub
        Resume

    End Sub
    ''' <summary>
    ''' Returns debits minus credits posted to LedgerID on non-optional vouchers, optionally limited
    ''' to a comma-separated voucher type list and a date range. It returns 0 when the sum is null
    ''' or no row comes back, and also after an error message, because the Double result is never
    ''' assigned in those cases. For example, debits of 500 and credits of 200 give 300.
    ''' </summary>
    Public Function GetLedgerBalance(ByVal LedgerID As Long, ByVal AsOnDate As Date, Optional ByVal StartDate As Date = Nothing, Optional ByVal VchtypeID As String = "") As Double
        On Error GoTo L0

        Dim rs As New sqlControl
        Dim VchtypeStr As String
        Dim DateCriteria As String
        Dim StrCC As String

        ' VchtypeID is a raw comma list placed inside in(). An empty string applies no voucher
        ' type filter.
        If Len(VchtypeID) > 0 Then
            VchtypeStr = " and vchTypeID in(" & VchtypeID & ") "
        End If

        ' An omitted StartDate (the default Date) applies only the AsOnDate upper bound.
        ' Otherwise the range runs from StartDate to AsOnDate, formatted as dd/MMM/yyyy.
        If StartDate = Nothing Then
            DateCriteria = " and vchDate <='" & Format(AsOnDate, "dd/MMM/yyyy") & "'"
        Else
            DateCriteria = " and vchDate between '" & Format(StartDate, "dd/MMM/yyyy") & "' and '" & Format(AsOnDate, "dd/MMM/yyyy") & "'"
        End If
        ' Replace removes every lowercase "and" in strCCIDsql, not only a leading one, then
        ' appends " AND " so the text joins onto "Optional=0". For example, " and ccid in (2)"
        ' becomes "  ccid in (2) AND ".
        If strCCIDsql <> "" Then
            StrCC = Replace(strCCIDsql, "and", "") & " AND "
        End If

        ' The WHERE clause reads: optional cost-centre filter, Optional=0, optional voucher types,
        ' the ledger, then the date bound.
        rs.Open("Select Sum(AmountD)-Sum(AmountC) as Balance" & _
                " from tblVoucher where " & StrCC & " Optional=0 " & _
                " " & VchtypeStr & " and DrLid=" & LedgerID & DateCriteria)

        If Not rs.eof Then
            If Not IsDBNull(rs("Balance")) Then
                GetLedgerBalance = Val(rs("Balance"))
            End If
        End If
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Style 1 gives the cell a 12pt italic font with a blue background, and style 2 a 12pt bold
    ''' font with an orange background. Any other number leaves the cell unchanged.
    ''' </summary>
    Private Sub StyleGridCell(ByRef Dgv As DataGridView, ByVal gridColumn As String, ByVal gridRow As Integer, ByVal StyleNUmbers As Integer)
        Select Case StyleNUmbers
            Case 1
                Dgv(gridColumn, gridRow).Style.Font = New Font(My.Settings.FontName, CType(12, Single), CType((FontStyle.Italic), FontStyle))
                Dgv(gridColumn, gridRow).Style.BackColor = Color.FromArgb(156, 194, 232)
            Case 2
                Dgv(gridColumn, gridRow).Style.Font = New Font(My.Settings.FontName, CType(12, Single), CType((FontStyle.Bold), FontStyle))
                Dgv(gridColumn, gridRow).Style.BackColor = Color.FromArgb(255, 171, 116)
         End Select
    End Sub

    ''' <summary>
    ''' Lists each ledger of one account group whose net balance is nonzero, writing into
    ''' dgvDetails. Each ledger fills the grid's current last row, then a blank row is appended. So
    ''' the grid must end in an empty row on entry, and it ends in one again on exit.
    ''' </summary>
    Private Sub FillTrialBalanceLedger(ByVal AccountgroupID As Integer, ByVal dgv As DataGridView, ByVal StrSpacing As String, Optional ByVal AccountgroupNature As String = "")
        On Error GoTo L0
        Dim rs As New sqlControl
        ' strCCIDsql and MstrDatecriteria are placed as-is between "where" and the join condition.
        ' The having clause rounds to 4 decimals, so a net amount such as 0.00001 counts as zero
        ' and its ledger is omitted.
        rs.Open("Select LID,lAliasName as Name,Sum(AmountD-Amountc) as Amount" & _
                 " from tblVoucher,tblLedger where " & _
                strCCIDsql & " " & _
                MstrDatecriteria & _
                " tblVoucher.Drlid= tblLedger.LID " & _
                " and optional = 0" & _
                " and AccountgroupID=" & AccountgroupID & _
                " group By lAliasName,LID" & _
                " having round(Sum(AmountD-Amountc),4) <>0" & _
                " order by lAliasName  ")

        Dim dgvobj As DataGridView = dgvDetails


        While Not rs.eof

            ' StrSpacing indents the lowercased ledger name under its group row, with a bullet
            ' marker.
            dgvobj.Item("Particulars", dgvobj.Rows.Count - 1).Value = StrSpacing & " ○ " & LCase(rs("Name"))
            dgvobj.Item("Particulars", dgvDetails.Rows.Count - 1).Style.Font = New Font(My.Settings.FontName, Convert.ToSingle(12), (FontStyle.Italic))

            ' Positive net amounts go to DebitSub. Zero or negative amounts go to CreditSub as
            ' their absolute value, so -250.5 shows as 250.5 in the GBizAmt format.
            If Val(rs("Amount")) > 0 Then
                dgvobj.Item("DebitSub", dgvobj.Rows.Count - 1).Value = Format(Val(rs("Amount")), DCSApp.GBizAmt)
            Else
                dgvobj.Item("CreditSub", dgvobj.Rows.Count - 1).Value = Format(Math.Abs(Val(rs("Amount"))), DCSApp.GBizAmt)
            End If
            ' DrillDownID keeps the ledger ID and Nature marks the row as a ledger, so a
            ' drill-down can tell ledger rows from group rows. DrillDownType is set only when a
            ' group nature is passed.
            dgvobj.Item("DrillDownID", dgvobj.Rows.Count - 1).Value = rs("LID")
            dgvobj.Item("Nature", dgvobj.Rows.Count - 1).Value = "LEDGER"

            If Trim(AccountgroupNature) <> "" Then
                dgvobj.Item("DrillDownType", dgvobj.Rows.Count - 1).Value = AccountgroupNature
            End If
            ' Appending the blank row moves Rows.Count - 1 onto it, which is where the next ledger
            ' or the next caller writes.
            dgvDetails.Rows.Add(New Object() {""})

            rs.MoveNext()
        End While
        dgvobj = Nothing
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Exit Sub
        Resume
    End Sub


    Private Sub frmAccountsDisplay_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub frmAccountsDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvSettings.ColumnCount = 1
        lblVchtype.Visible = False
        LstVchtype.Visible = False
        dgvSettings.ColumnHeadersHeight = 4
        ' Fits twelve report rows into the grid height after a 20-pixel margin. A height of 260
        ' gives Int(240 / 12) = 20.
        Dim RowHeight As Integer = Int(Val(dgvSettings.Height - 20) / 12)

        loadcontrol(LstCostCentre, "Select CCID,CCName from tblCostCentre order by CCName", False, False, True, False)

        ' Tax mode 1 lists the VAT reports and mode 2 the GST and tax-split reports. Any other
        ' mode adds no report rows.
        If DCSApp.IntTaxmodeNONEVATGST = 1 Then
            ' While AllowUserToAddRows is still on, the new-row placeholder stays last, so
            ' Rows.Count - 2 is the row just added.
            dgvSettings.Rows(dgvSettings.Rows.Add("VAT Report")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvSettings.Rows(dgvSettings.Rows.Count - 2).MinimumHeight = RowHeight

            ' When CountryID is 5, the VAT summary report is not offered.
            If DCSApp.CountryID <> 5 Then
                dgvSettings.Rows(dgvSettings.Rows.Add("VAT Summary Report")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
                dgvSettings.Rows(dgvSettings.Rows.Count - 2).MinimumHeight = RowHeight
            End If

        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            dgvSettings.Rows(dgvSettings.Rows.Add("GSTR1 Report")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvSettings.Rows(dgvSettings.Rows.Count - 2).MinimumHeight = RowHeight
            dgvSettings.Rows(dgvSettings.Rows.Add("GSTR2 Report")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvSettings.Rows(dgvSettings.Rows.Count - 2).MinimumHeight = RowHeight
            dgvSettings.Rows(dgvSettings.Rows.Add("GSTR3B Report")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvSettings.Rows(dgvSettings.Rows.Count - 2).MinimumHeight = RowHeight
            dgvSettings.Rows(dgvSettings.Rows.Add("TaxSplitHSN")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvSettings.Rows(dgvSettings.Rows.Count - 2).MinimumHeight = RowHeight
            dgvSettings.Rows(dgvSettings.Rows.Add("TaxSplitSummaryHSN")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvSettings.Rows(dgvSettings.Rows.Count - 2).MinimumHeight = RowHeight
            ' Two rows are added back to back here, so Rows.Count - 2 below reaches only
            ' TaxSplitDetail, and TaxSplitSummary keeps the default height.
            dgvSettings.Rows(dgvSettings.Rows.Add("TaxSplitSummary")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvSettings.Rows(dgvSettings.Rows.Add("TaxSplitDetail")).Cells(0).Style.BackColor = My.Settings.MyContrastColor
            dgvSettings.Rows(dgvSettings.Rows.Count - 2).MinimumHeight = RowHeight
            lblVchtype.Visible = True
            LstVchtype.Visible = True
            cboTableName.SelectedIndex = 0
        End If
        dgvSettings.RowHeadersVisible = False
        dgvSettings.Columns(0).Width = dgvSettings.Width - 5
        ' Turning this off after the rows are added removes the placeholder row, so the grid holds
        ' only report names.
        dgvSettings.AllowUserToAddRows = False

        dgvSettings.BackColor = My.Settings.MyContrastColor

        dgvSettings.BackgroundColor = My.Settings.MyContrastColor
        dgvSettings.RowHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor

        tlpMain.BackColor = Me.BackColor
        ' This replaces the background color set just above with the form's own back color.
        dgvSettings.BackgroundColor = tlpMain.BackColor
        dgvSettings.EnableHeadersVisualStyles = False
        dgvSettings.ColumnHeadersDefaultCellStyle.BackColor = My.Settings.MyContrastColor
        With dgvSettings.DefaultCellStyle
            .ForeColor = Color.Black
            .BackColor = My.Settings.MyContrastColor
            .SelectionForeColor = Color.Black
            .SelectionBackColor = Color.WhiteSmoke
        End With
        Dim Style As New WindowStyles
        Style.changewindowColor(Me)
        Style.GridDefaultsStyleAccounts(dgvDetails)

        ' Fills the voucher-type filter strings before any report is run from this form.
        InitVchtypes()

        ' The first and last day of the application date's month. The end date uses DaysInMonth,
        ' so February in a leap year gives 29.
        dtpfrom.Value = DateSerial(DCSApp.AppDate.Year, DCSApp.AppDate.Month, 1)
        dtpto.Value = DateSerial(DCSApp.AppDate.Year, DCSApp.AppDate.Month, DateTime.DaysInMonth(DCSApp.AppDate.Year, DCSApp.AppDate.Month))
        ' The caption text is set further down, once the tax mode is known.
        lblCaption.BackColor = Color.FromArgb(132, 180, 130)
        lblCaption.Font = New Font(My.Settings.FontName, Convert.ToSingle(14), (FontStyle.Italic))

        ' The mTabpage fields keep references to every designer tab page. A page removed from
        ' TabPages still exists and can be added back later by Tabdisplay.
        mTabpage1 = VAT
        mTabpage2 = B2B
        mTabpage3 = B2CL
        mTabpage4 = B2CS
        mTabpage5 = CDNR
        mTabpage6 = CDNUR
        mTabpage7 = EXP
        mTabpage8 = AT
        mTabpage9 = ATADJ
        mTabpage10 = EXEMP
        mTabpage11 = HSN
        mTabpage12 = DOCS
        mTabpage13 = MASTER
        mTabpage14 = B2BUR
        mTabpage15 = IMPS
        mTabpage16 = IMPG
        mTabpage17 = ITCR
        mTabpage18 = HSNSUM
        mTabpage19 = OUTWARDSUPPLY
        mTabpage20 = ELIGIBLEITC
        mTabpage21 = INTERESTandLATEFEE
        mTabpage22 = UNREGISTEREDSUPPLY
        mTabpage23 = TaxSplit


        ' Removes every page, then adds back only the current mode's pages in the order added.
        ' Mode 1 shows VAT only, mode 2 shows the twelve pages from B2B to MASTER, and any other
        ' mode shows none.
        tabMain.TabPages.Remove(VAT)
        tabMain.TabPages.Remove(B2B)
        tabMain.TabPages.Remove(B2CL)
        tabMain.TabPages.Remove(B2CS)
        tabMain.TabPages.Remove(CDNR)
        tabMain.TabPages.Remove(CDNUR)
        tabMain.TabPages.Remove(EXP)
        tabMain.TabPages.Remove(AT)
        tabMain.TabPages.Remove(ATADJ)
        tabMain.TabPages.Remove(EXEMP)
        tabMain.TabPages.Remove(HSN)
        tabMain.TabPages.Remove(DOCS)
        tabMain.TabPages.Remove(MASTER)
        tabMain.TabPages.Remove(B2BUR)
        tabMain.TabPages.Remove(IMPS)
        tabMain.TabPages.Remove(IMPG)
        tabMain.TabPages.Remove(ITCR)
        tabMain.TabPages.Remove(HSNSUM)
        tabMain.TabPages.Remove(OUTWARDSUPPLY)
        tabMain.TabPages.Remove(ELIGIBLEITC)
        tabMain.TabPages.Remove(INTERESTandLATEFEE)
        tabMain.TabPages.Remove(UNREGISTEREDSUPPLY)
        tabMain.TabPages.Remove(TaxSplit)
        If DCSApp.IntTaxmodeNONEVATGST = 1 Then
            lblCaption.Text = "VAT Tax Report"
            tabMain.TabPages.Add(VAT)
        ElseIf DCSApp.IntTaxmodeNONEVATGST = 2 Then
            lblCaption.Text = "GST Tax Report"
            tabMain.TabPages.Add(B2B)
            tabMain.TabPages.Add(B2CL)
            tabMain.TabPages.Add(B2CS)
            tabMain.TabPages.Add(CDNR)
            tabMain.TabPages.Add(CDNUR)
            tabMain.TabPages.Add(EXP)
            tabMain.TabPages.Add(AT)
            tabMain.TabPages.Add(ATADJ)
            tabMain.TabPages.Add(EXEMP)
            tabMain.TabPages.Add(HSN)
            tabMain.TabPages.Add(DOCS)
            tabMain.TabPages.Add(MASTER)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the visible tab set for a report selection number. Cases 1 to 4 add pages only
    ''' under the matching tax mode. Cases 5 and 6 both show the TaxSplit page, whatever the mode,
    ''' and differ only in caption. A number outside 1 to 6 leaves no tabs. The function declares no
    ''' return type and assigns no result, so it returns Nothing.
    ''' </summary>
    Private Function Tabdisplay(Int As Integer)
        Try
            ' The page references are re-read from the designer fields on each call, so the Add
            ' calls below always use the form's own pages.
            mTabpage1 = VAT
            mTabpage2 = B2B
            mTabpage3 = B2CL
            mTabpage4 = B2CS
            mTabpage5 = CDNR
            mTabpage6 = CDNUR
            mTabpage7 = EXP
            mTabpage8 = AT
            mTabpage9 = ATADJ
            mTabpage10 = EXEMP
            mTabpage11 = HSN
            mTabpage12 = DOCS
            mTabpage13 = MASTER
            mTabpage14 = B2BUR
            mTabpage15 = IMPS
            mTabpage16 = IMPG
            mTabpage17 = ITCR
            mTabpage18 = HSNSUM
            mTabpage19 = OUTWARDSUPPLY
            mTabpage20 = ELIGIBLEITC
            mTabpage21 = INTERESTandLATEFEE
            mTabpage22 = UNREGISTEREDSUPPLY
            mTabpage23 = TaxSplit


            ' Clearing every page first keeps pages from a previous selection from lingering or
            ' appearing twice.
            tabMain.TabPages.Remove(VAT)
            tabMain.TabPages.Remove(B2B)
            tabMain.TabPages.Remove(B2CL)
            tabMain.TabPages.Remove(B2CS)
            tabMain.TabPages.Remove(CDNR)
            tabMain.TabPages.Remove(CDNUR)
            tabMain.TabPages.Remove(EXP)
            tabMain.TabPages.Remove(AT)
            tabMain.TabPages.Remove(ATADJ)
            tabMain.TabPages.Remove(EXEMP)
            tabMain.TabPages.Remove(HSN)
            tabMain.TabPages.Remove(DOCS)
            tabMain.TabPages.Remove(MASTER)
            tabMain.TabPages.Remove(B2BUR)
            tabMain.TabPages.Remove(IMPS)
            tabMain.TabPages.Remove(IMPG)
            tabMain.TabPages.Remove(ITCR)
            tabMain.TabPages.Remove(HSNSUM)
            tabMain.TabPages.Remove(OUTWARDSUPPLY)
            tabMain.TabPages.Remove(ELIGIBLEITC)
            tabMain.TabPages.Remove(INTERESTandLATEFEE)
            tabMain.TabPages.Remove(UNREGISTEREDSUPPLY)
            tabMain.TabPages.Remove(TaxSplit)
            Select Case Int
                Case 1

                    If DCSApp.IntTaxmodeNONEVATGST = 1 Then
                        lblCaption.Text = "VAT Tax Report"
                        tabMain.TabPages.Add(mTabpage1)
                    End If

                ' The caption changes even when the tax mode is not 2, though the pages are added
                ' only in mode 2.
                Case 2
                    lblCaption.Text = "GST Tax Report"
                    If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                        tabMain.TabPages.Add(mTabpage2)
                        tabMain.TabPages.Add(mTabpage3)
                        tabMain.TabPages.Add(mTabpage4)
                        tabMain.TabPages.Add(mTabpage5)
                        tabMain.TabPages.Add(mTabpage6)
                        tabMain.TabPages.Add(mTabpage7)
                        tabMain.TabPages.Add(mTabpage8)
                        tabMain.TabPages.Add(mTabpage9)
                        tabMain.TabPages.Add(mTabpage10)
                        tabMain.TabPages.Add(mTabpage11)
                        tabMain.TabPages.Add(mTabpage12)
                        tabMain.TabPages.Add(mTabpage13)
                    End If

                ' Selection 3 starts from the same B2B, CDNR, CDNUR, AT, ATADJ, EXEMP and MASTER
                ' pages as selection 2. It swaps in B2BUR, IMPS, IMPG, ITCR and HSNSUM instead of
                ' the B2CL, B2CS, EXP, HSN and DOCS pages.
                Case 3
                    If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                        lblCaption.Text = "GST Tax Report"
                        tabMain.TabPages.Add(mTabpage2)
                        tabMain.TabPages.Add(mTabpage14)
                        tabMain.TabPages.Add(mTabpage15)
                        tabMain.TabPages.Add(mTabpage16)
                        tabMain.TabPages.Add(mTabpage5)
                        tabMain.TabPages.Add(mTabpage6)
                        tabMain.TabPages.Add(mTabpage8)
                        tabMain.TabPages.Add(mTabpage9)
                        tabMain.TabPages.Add(mTabpage10)
                        tabMain.TabPages.Add(mTabpage17)
                        tabMain.TabPages.Add(mTabpage18)
                        tabMain.TabPages.Add(mTabpage13)

                    End If


                ' Selection 4 shows five pages, reusing the EXEMP page as its third.
                Case 4
                    If DCSApp.IntTaxmodeNONEVATGST = 2 Then
                        lblCaption.Text = "GST Tax Report"
                        tabMain.TabPages.Add(mTabpage19)
                        tabMain.TabPages.Add(mTabpage20)
                        tabMain.TabPages.Add(mTabpage10)
                        tabMain.TabPages.Add(mTabpage21)
                        tabMain.TabPages.Add(mTabpage22)
                    End If

                Case 5
                    lblCaption.Text = "TAX Split Statement"
                    tabMain.TabPages.Add(mTabpage23)
                Case 6
                    lblCaption.Text = "TAX Split Summary Statement"
                    tabMain.TabPages.Add(mTabpage23)
            End Select

        Catch ex As Exception
            ' Any exception is shown as a warning. The tabs are left as far as the rebuild got.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
End Class
