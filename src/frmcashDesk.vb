''' <summary>
''' The cash desk: splits a sales bill's payment into cash, card, wallet, cheque and credit. Save
''' leaves the tblCashDeskDetails insert (with the &lt;CASHDESKMAXID&gt; placeholder for the ID) and
''' update statements on the clsCashDesk passed to Loadwindow, and the caller runs them inside its
''' own transaction. Every other way out of the window returns Abort.
''' </summary>
Public Class frmcashDesk
    ''' <summary>
    ''' Set only by Loadwindow. Balance and CalcBalance read the bill amount from it, and Save
    ''' writes the two SQL strings back onto this same object for the caller to run.
    ''' </summary>
    Private MyCashDesk As clsCashDesk

    ''' <summary>
    ''' Loads the bank and wallet ledgers and starts with the whole bill in cash. In edit mode the
    ''' split saved for the bill is shown instead.
    ''' </summary>
    Public Sub Loadwindow(ByVal CashDesk As clsCashDesk)
        MyCashDesk = CashDesk
        ' The window is shown again for every bill; the last bill's result must not carry over.
        DialogResult = DialogResult.None
        ' Card and cheque draw on the same bank ledgers, while the wallet list takes only wallet
        ' ledgers; all three lists are reloaded each time the window is shown.
        loadcontrol(cboCardLedger, "select LID,LAliasName from tblLedger where Blnbank=1 and ActiveStatus=1 order by LAliasName", False, False, False, False)
        loadcontrol(cboChequeLedger, "select LID,LAliasName from tblLedger where Blnbank=1 and ActiveStatus=1 order by LAliasName", False, False, False, False)
        loadcontrol(cboWalletLedger, "select LID,LAliasName from tblLedger where BlnWallet=1 and ActiveStatus=1 order by LAliasName", False, False, False, False)
        lblParty.Text = CashDesk.StrPartyName
        lblBillAmount.Text = Format(CashDesk.dBLbILLaMOUNT, DCSApp.GBizAmt)
        ' Only a mixed payment may leave part of the bill on the party's account.
        txtCreditAmount.Enabled = (UCase(CashDesk.StrMOP) = "MIXED")
        ' Clearing every box first means a plain bill never shows the notes or amounts typed for
        ' the bill before it.
        For Each t As TextBox In {txtCash, txtCardAmount, txtWalletAmount, txtChequeAmount, txtCreditAmount, txtCardNotes, txtWalletNotes, txtChequeNo}
            t.Text = ""
        Next
        ' Date.MinValue means no application date is set, so today is used instead.
        dtpChequeDate.Value = If(DCSApp.AppDate = Date.MinValue, Today, DCSApp.AppDate)
        ' The default split is the whole bill in cash, giving a balance of 0; edit mode overwrites
        ' it below when a saved row exists.
        txtCash.Text = CashDesk.dBLbILLaMOUNT
        If CashDesk.blnEditMode Then
            Dim rs As New sqlControl
            rs.AddParam("@VchTypeID", CashDesk.VchTypeid)
            rs.AddParam("@InvID", CashDesk.RefId)
            ' Only the first matching row is read; with no row the whole-bill-in-cash default
            ' stays.
            rs.Open("select * from tblCashDeskDetails where VchTypeID=@VchTypeID and InvID=@InvID")
            If Not rs.eof Then
                ' Appending "" turns a DBNull into "", and Val turns that into 0, so empty columns
                ' load as 0 amounts or blank notes.
                txtCash.Text = Val(rs("Cash") & "")
                txtCardAmount.Text = Val(rs("CardAmount") & "")
                txtCardNotes.Text = rs("CardNotes") & ""
                cboCardLedger.SelectItem(CLng(Val(rs("CardLID") & "")))
                txtWalletAmount.Text = Val(rs("WalletsAmount") & "")
                txtWalletNotes.Text = rs("WalletsNotes") & ""
                cboWalletLedger.SelectItem(CLng(Val(rs("WalletsLID") & "")))
                txtChequeAmount.Text = Val(rs("ChequeAmount") & "")
                txtChequeNo.Text = rs("ChequeNotes") & ""
                cboChequeLedger.SelectItem(CLng(Val(rs("ChequeLID") & "")))
                ' Save stores the cheque date as "dd/MMM/yyyy" text, or "" without a cheque;
                ' anything IsDate rejects keeps the default date set above.
                If IsDate(rs("ChequeDate") & "") Then dtpChequeDate.Value = CDate(rs("ChequeDate"))
                txtCreditAmount.Text = Val(rs("CreditAmount") & "")
            End If
        End If
        ' The labels are recalculated once all fields hold their final values; the TextChanged
        ' calls along the way saw partly filled input.
        CalcBalance()
        Me.ActiveControl = txtCash
        txtCash.SelectAll()
    End Sub

    ''' <summary>Bill amount less everything tendered: above 0 is still due, below 0 is change to give.</summary>
    Private Function Balance() As Double
        ' Val reads an empty or non-numeric box as 0. Rounding to 2 places keeps floating-point
        ' residue from showing as a tiny amount due. Example: bill 100, cash 50, card 30 gives 20
        ' due; cash 120 alone gives -20, that is, 20 change.
        Return Math.Round(MyCashDesk.dBLbILLaMOUNT - Val(txtCash.Text) - Val(txtCardAmount.Text) - Val(txtWalletAmount.Text) - Val(txtChequeAmount.Text) - Val(txtCreditAmount.Text), 2)
    End Function

    Private Sub CalcBalance()
        ' TextChanged can fire before Loadwindow has set MyCashDesk.
        If MyCashDesk Is Nothing Then Exit Sub
        Dim bal As Double = Balance()
        ' The bill less the balance is the sum of the five amounts; a balance of exactly 0 is
        ' shown as Change 0 in green.
        lblTendered.Text = Format(MyCashDesk.dBLbILLaMOUNT - bal, DCSApp.GBizAmt)
        lblBalanceCaption.Text = If(bal > 0, "Balance Due", "Change")
        lblBalance.Text = Format(Math.Abs(bal), DCSApp.GBizAmt)
        lblBalance.ForeColor = If(bal > 0, Color.Red, Color.DarkGreen)
    End Sub

    Private Sub Amount_TextChanged(sender As Object, e As EventArgs) Handles txtCash.TextChanged, txtCardAmount.TextChanged, txtWalletAmount.TextChanged, txtChequeAmount.TextChanged, txtCreditAmount.TextChanged
        CalcBalance()
    End Sub

    ''' <summary>
    ''' The invariant culture always writes "." as the decimal point, so the number stays valid in
    ''' the SQL text whatever the regional settings.
    ''' </summary>
    Private Shared Function N(ByVal value As Double) As String
        Return value.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Wraps text in single quotes and doubles any quote inside, so "O'Neil" becomes 'O''Neil';
    ''' Nothing becomes ''.
    ''' </summary>
    Private Shared Function Q(ByVal value As String) As String
        Return "'" & Replace(value & "", "'", "''") & "'"
    End Function

    ''' <summary>
    ''' 0 stands for no ledger selected, and Save rejects it for any payment that has an amount.
    ''' </summary>
    Private Shared Function LedgerOf(ByVal cbo As DCSCustomControls.ComboBoxDCS) As Long
        If cbo.SelectedIndex < 0 Then Return 0
        Return cbo.ItemData(cbo.SelectedIndex)
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim cash As Double = Val(txtCash.Text), card As Double = Val(txtCardAmount.Text), wallet As Double = Val(txtWalletAmount.Text)
        Dim cheque As Double = Val(txtChequeAmount.Text), credit As Double = Val(txtCreditAmount.Text)
        Dim bal As Double = Balance()
        If bal > 0 Then
            MsgBox("The amount tendered is short of the bill by " & Format(bal, DCSApp.GBizAmt), MsgBoxStyle.Exclamation)
            txtCash.Focus()
            Exit Sub
        End If
        ' Change can only be given back out of cash.
        If -bal > cash Then
            ' Example: bill 100, card 90, credit 20, cash 5 gives a balance of -15; the 15 of
            ' change exceeds the 5 in cash, so the save is refused.
            MsgBox("Card, wallet, cheque and credit together exceed the bill amount", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If (card > 0 And LedgerOf(cboCardLedger) = 0) Or (wallet > 0 And LedgerOf(cboWalletLedger) = 0) Or (cheque > 0 And LedgerOf(cboChequeLedger) = 0) Then
            MsgBox("Select the ledger for each card, wallet and cheque amount", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Credit is booked against the party's own ledger, and only when a credit amount is given.
        Dim creditLID As Long = If(credit > 0, MyCashDesk.IntPartyID, 0)
        ' fields and values are parallel arrays of 27 entries each; entry i of values is written
        ' into column i of fields, so both must change together.
        Dim fields() As String = {"BillAmount", "Cash", "BalanceAmount", "CardAmount", "CardLID", "CardNotes", "CardCommision",
            "WalletsAmount", "WalletsLID", "WalletsNotes", "WalletsCommision", "CouponsAmount", "CouponsLID", "CouponsNotes",
            "ChequeAmount", "ChequeLID", "ChequeNotes", "ChequeDate", "BankTransferAmount", "BankTransferLID", "BankTransfernotes",
            "BanktransferCommision", "CreditAmount", "CreditLID", "CreditNotes", "MObileNo", "ExchangeShort"}
        ' BalanceAmount is the change given, 0 or negative. A ledger ID is stored only when its
        ' amount is positive, so a ledger picked with no amount saves 0.
        Dim values() As String = {N(MyCashDesk.dBLbILLaMOUNT), N(cash), N(bal), N(card), If(card > 0, LedgerOf(cboCardLedger), 0), Q(txtCardNotes.Text), "0",
            N(wallet), If(wallet > 0, LedgerOf(cboWalletLedger), 0), Q(txtWalletNotes.Text), "0", "0", "0", "''",
            N(cheque), If(cheque > 0, LedgerOf(cboChequeLedger), 0), Q(txtChequeNo.Text), Q(If(cheque > 0, Format(dtpChequeDate.Value, "dd/MMM/yyyy"), "")), "0", "0", "''",
            "0", N(credit), creditLID, "''", Q(MyCashDesk.MobileNo), "0"}
        Dim sets As New List(Of String)
        For i As Integer = 0 To fields.Length - 1
            sets.Add(fields(i) & "=" & values(i))
        Next
        ' The ID is left as the placeholder for the caller to fill; both statements are built
        ' every time and the caller runs the one it needs.
        MyCashDesk.strInsertSql = "insert into tblCashDeskDetails (ID,InvID,VchTypeID," & String.Join(",", fields) & ") values (<CASHDESKMAXID>," &
            MyCashDesk.RefId & "," & MyCashDesk.VchTypeid & "," & String.Join(",", values) & ")"
        MyCashDesk.strUpdateSql = "update tblCashDeskDetails set " & String.Join(",", sets) & " where VchTypeID=" & MyCashDesk.VchTypeid & " and InvID=" & MyCashDesk.RefId
        ' DialogResult is set before Close so that FormClosing keeps OK instead of turning it into
        ' Abort.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>Closing the window any other way than Save cancels the bill's saving.</summary>
    Private Sub frmcashDesk_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This also covers Escape, the title-bar close button and closing from code.
        If DialogResult <> DialogResult.OK Then DialogResult = DialogResult.Abort
    End Sub

    Private Sub frmcashDesk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)
        lblBillAmount.Font = New Font(My.Settings.FontName, 20, FontStyle.Bold)
        lblBalance.Font = New Font(My.Settings.FontName, 20, FontStyle.Bold)
        txtCash.MyFont = New Font(My.Settings.FontName, 16, FontStyle.Bold)
    End Sub
End Class
