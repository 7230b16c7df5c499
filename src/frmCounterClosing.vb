''' <summary>
''' Closes the counter session this user has open on this computer (DCSApp.CounterID): lists what the
''' session billed, takes the cash counted in the drawer (optionally by denomination) and closes the
''' tblCounterMaster row with the software cash balance and the excess or shortage, as the counter
''' management window does. The caller sets MVchTypeID (its voucher type, for the user log) and
''' mvchdate (the closing date) before ShowDialog.
''' </summary>
Public Class frmCounterClosing
    Public MVchTypeID As Long
    Public mvchdate As Date = Now
    ''' <summary>
    ''' Denomination string from the last OK of frmDenomination. It is reset on each load and saved
    ''' to ReceiptDenominations at closing, so it stays "" if no denominations were entered.
    ''' </summary>
    Private mStrDenomination As String = ""
    ''' <summary>
    ''' Software cash balance for the open session, fetched at load. CalcExcess compares the counted
    ''' cash against it.
    ''' </summary>
    Private mDblSWCash As Double

    ''' <summary>The default instance is shown again for every closing, so it reloads each time it appears.</summary>
    Private Sub frmCounterClosing_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ' The reused instance still holds OK or Cancel from the previous closing, so it is cleared
        ' before the next ShowDialog result is set.
        DialogResult = DialogResult.None
        LoadCounter()
    End Sub

    Private Sub LoadCounter()
        mStrDenomination = ""
        mDblSWCash = 0
        txtActualCash.Text = ""
        dgvSummary.Rows.Clear()
        Dim rs As New sqlControl
        rs.AddParam("@CounterID", DCSApp.CounterID)
        ' Only a row still open (BLNOpen=1) is read. The left join keeps the session even when its
        ' user row is missing; UserName is then empty.
        rs.Open("select c.CounterID, c.SystemName, u.UserName, c.IssueDate, c.IssueTime, c.IssueAmount from tblCounterMaster c left outer join tblUserMaster u on u.UserID=c.UserID where c.CounterID=@CounterID and c.BLNOpen=1")
        btnCloseCounter.Enabled = Not rs.eof
        ' With no open session, the labels still refresh against the zeroed balance, and closing
        ' stays disabled.
        If rs.eof Then
            lblCounter.Text = "No counter session is open"
            CalcExcess()
            Exit Sub
        End If
        lblCounter.Text = "Counter #" & rs("CounterID") & "   " & rs("UserName") & " [" & rs("SystemName") & "]   opened " &
            If(IsDate(rs("IssueDate") & ""), Format(CDate(rs("IssueDate")), "dd/MMM/yyyy"), "") & " " & If(IsDate(rs("IssueTime") & ""), Format(CDate(rs("IssueTime")), "HH:mm"), "")
        dgvSummary.Rows.Add("Opening Cash", "", Format(Val(rs("IssueAmount") & ""), DCSApp.GBizAmt))
        rs.AddParam("@CounterID", DCSApp.CounterID)
        ' Cancelled and held bills are left out. Sales (ParentId 1) sort before returns (ParentId
        ' 3), one grid row per mode of payment.
        rs.Open("select ParentId, MOP, count(*) as Bills, sum(BillAmt) as Amount from sales where CounterId=@CounterID and Cancelled=0 and blnhold=0 and ParentId in (1,3) group by ParentId, MOP order by ParentId, MOP")
        Do While Not rs.eof
            dgvSummary.Rows.Add(If(Val(rs("ParentId") & "") = 3, "Returns ", "Sales ") & rs("MOP"), rs("Bills"), Format(Val(rs("Amount") & ""), DCSApp.GBizAmt))
            rs.MoveNext()
        Loop
        Dim dummy As Double
        ' Counted cash is passed as 0 because only the balance is wanted here. The excess/shortage
        ' output goes to an unused variable.
        GetSoftwareBalanceAndExcessShortage(DCSApp.CounterID, 0, mDblSWCash, dummy)
        lblSwCash.Text = Format(mDblSWCash, DCSApp.GBizAmt)
        CalcExcess()
        Me.ActiveControl = txtActualCash
    End Sub

    ''' <summary>Counted cash less the software balance: positive is excess, negative is shortage.</summary>
    Private Sub CalcExcess()
        ' Val gives 0 for blank or non-numeric text. For example, counted 5000 against 4700 shows
        ' Excess 300, while a blank box shows Shortage 4700.
        Dim diff As Double = Val(txtActualCash.Text) - mDblSWCash
        lblExcessCaption.Text = If(diff < 0, "Shortage", "Excess")
        lblExcess.Text = Format(Math.Abs(diff), DCSApp.GBizAmt)
    End Sub

    Private Sub txtActualCash_TextChanged(sender As Object, e As EventArgs) Handles txtActualCash.TextChanged
        CalcExcess()
    End Sub

    Private Sub btnDenomination_Click(sender As Object, e As EventArgs) Handles btnDenomination.Click
        frmDenomination.ctlpassed = txtActualCash
        frmDenomination.LoadDenomimation(mStrDenomination)
        ' Cancelling the dialog keeps the earlier denomination string.
        If frmDenomination.ShowDialog(Me) = DialogResult.OK Then mStrDenomination = Denomination.DenominationString
    End Sub

    Private Sub btnCloseCounter_Click(sender As Object, e As EventArgs) Handles btnCloseCounter.Click
        If MsgBox("Close counter session #" & DCSApp.CounterID & " with cash " & Format(Val(txtActualCash.Text), DCSApp.GBizAmt) & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim swCash As Double, excessShort As Double
        ' The balance and excess/shortage are computed again at closing from the counted cash,
        ' rather than taken from the labels.
        GetSoftwareBalanceAndExcessShortage(DCSApp.CounterID, Val(txtActualCash.Text), swCash, excessShort)
        Dim cn As New sqlControl
        cn.AddParam("@ReceiptDate", mvchdate.Date)
        ' Only the time of day is stored, on a 1900-01-01 base. The date comes from mvchdate.
        cn.AddParam("@ReceiptTime", New Date(1900, 1, 1).Add(Now.TimeOfDay))
        cn.AddParam("@ReceiptAmount", Val(txtActualCash.Text))
        cn.AddParam("@ReceiptDenominations", mStrDenomination)
        cn.AddParam("@SwCash", swCash)
        cn.AddParam("@ExcessShort", excessShort)
        cn.AddParam("@CounterID", DCSApp.CounterID)
        ' The BLNOpen=1 condition makes this update touch no row if the session is already closed.
        ' That case lands in the error branch below.
        cn.Execute("update tblCounterMaster set ReceiptDate=@ReceiptDate, ReceiptTime=@ReceiptTime, ReceiptAmount=@ReceiptAmount, ReceiptDenominations=@ReceiptDenominations, SwCash=@SwCash, ExcessShort=@ExcessShort, BLNOpen=0 where CounterID=@CounterID and BLNOpen=1")
        If cn.RecordCount <= 0 Then
            MsgBox("Unable to close the counter. " & cn.Exception, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        writeuserlog(UserActivity.UpdateEntry, "Counter Closing", "Counter session " & DCSApp.CounterID & " closed, cash " & Val(txtActualCash.Text), MVchTypeID, 0, DCSApp.CounterID, DCSApp.CounterID, "Counter Closing")
        ' The message uses the labels as CalcExcess last set them from the text box.
        NotifyIcon("Counter Closed", "Counter session " & DCSApp.CounterID & " closed. " & lblExcessCaption.Text & " : " & lblExcess.Text, 5000)
        ' These are cleared only after a successful update, so this user then has no open counter
        ' session.
        DCSApp.CounterID = 0
        DCSApp.counterDet = ""
        ' OK tells the caller the session closed, while Cancel means it is still open.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmCounterClosing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ws As New WindowStyles
        ws.changewindowColor(Me)
        lblExcess.Font = New Font(My.Settings.FontName, 16, FontStyle.Bold)
        lblSwCash.Font = New Font(My.Settings.FontName, 16, FontStyle.Bold)
    End Sub
End Class
