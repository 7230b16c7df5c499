''' <summary>
''' Closes the financial year. A company keeps all its years in one database, and every report
''' takes its opening figures from the entries before its From date (ledgers from tblVoucher,
''' stock from the item history), so the balances and stock at the year end are the next
''' year's openings without being copied. Closing moves the year in tblCompanyMaster (and in
''' DCSApp) to the next one: vouchers then take dates from the new year on, and opening entries
''' (type 1005) the day before it. The window shows what is carried: each ledger's closing
''' balance and the closing stock value.
''' </summary>
Public Class frmEndOfYear
    Private dtFyStart As Date, dtFyEnd As Date

    Private Sub frmEndOfYear_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            Dim l As New mylanguage
            Try
                l.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            LoadYear()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>Reads the open year, proposes the next one and lists the balances at the year end.</summary>
    Private Sub LoadYear()
        dtFyStart = DCSApp.FyStartDate : dtFyEnd = DCSApp.FyEndDate
        Using rs As New sqlControl
            rs.Open("Select FystartDate, FyEndDate From tblCompanyMaster")
            If Not rs.eof AndAlso IsDate(rs("FystartDate")) AndAlso IsDate(rs("FyEndDate")) Then
                dtFyStart = CDate(rs("FystartDate")).Date : dtFyEnd = CDate(rs("FyEndDate")).Date
            End If
            btnSave.Enabled = (dtFyEnd.Year >= 1900)
            If Not btnSave.Enabled Then
                lblCurrentYear.Text = "No financial year is set for this company."
                Exit Sub
            End If
            lblCurrentYear.Text = "Current financial year: " & Format(dtFyStart, "dd/MMM/yyyy") & " to " & Format(dtFyEnd, "dd/MMM/yyyy")
            ' The new year starts the day after the old one ends and runs a year, as the old one did.
            dtpNewStart.Value = dtFyEnd.AddDays(1)
            dtpNewEnd.Value = dtFyEnd.AddDays(1).AddYears(1).AddDays(-1)

            ' A ledger's balance is its debits less its credits on its own rows (DrLID), as the
            ' ledger reports count them.
            rs.AddParam("@FyEnd", dtFyEnd)
            rs.bind("Select tblLedger.LName as Ledger, Case When Sum(isnull(AmountD,0)-isnull(AmountC,0))>0 Then Round(Sum(isnull(AmountD,0)-isnull(AmountC,0)),2) Else 0 End as Debit, " &
                    "Case When Sum(isnull(AmountD,0)-isnull(AmountC,0))<0 Then Round(-Sum(isnull(AmountD,0)-isnull(AmountC,0)),2) Else 0 End as Credit " &
                    "From tblVoucher Inner Join tblLedger On tblLedger.LID=tblVoucher.DrLID Where tblVoucher.VchDate<=@FyEnd And isnull(tblVoucher.[Optional],0)=0 " &
                    "Group By tblLedger.LName Having Round(Sum(isnull(AmountD,0)-isnull(AmountC,0)),2)<>0 Order By tblLedger.LName", dgvBalances)
        End Using
        lblStock.Text = "Closing stock value: " & Format(GetStockValue(dtFyEnd, False, ""), "0.00")
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If CheckUserPermission(UserActivity.UpdateEntry, "End Of Year") = False Then Exit Sub
        Try
            Dim dtNewStart As Date = dtpNewStart.Value.Date, dtNewEnd As Date = dtpNewEnd.Value.Date
            If dtNewEnd <= dtNewStart Then
                MessageBox.Show("The new year must end after it starts.")
                dtpNewEnd.Focus()
                Exit Sub
            End If
            If ShowMessage("End of Year", "Close the financial year " & Format(dtFyStart, "dd/MMM/yyyy") & " to " & Format(dtFyEnd, "dd/MMM/yyyy") & "?" & vbCrLf &
                           "The new year runs " & Format(dtNewStart, "dd/MMM/yyyy") & " to " & Format(dtNewEnd, "dd/MMM/yyyy") & ", opening with these balances and stock. Vouchers can no longer be dated in the closed year.",
                           MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            Using cn As New sqlControl
                cn.AddParam("@Start", dtNewStart)
                cn.AddParam("@End", dtNewEnd)
                cn.Execute("Update tblCompanyMaster Set FystartDate=@Start, FyEndDate=@End")
                If cn.RecordCount = 0 Then Throw New Exception("Unable to update to  Database tables" & cn.Exception)
            End Using
            DCSApp.FyStartDate = dtNewStart
            DCSApp.FyEndDate = dtNewEnd
            ' Voucher windows keep their date within the year, so a working date left in the
            ' closed year moves to the first day of the new one.
            If DCSApp.AppDate < dtNewStart Then DCSApp.AppDate = dtNewStart
            writeuserlog(UserActivity.UpdateEntry, Format(dtNewStart, "dd/MMM/yyyy") & " - " & Format(dtNewEnd, "dd/MMM/yyyy"), "End of Year " & Format(dtFyStart, "dd/MMM/yyyy") & " - " & Format(dtFyEnd, "dd/MMM/yyyy"), 0, 0, DCSApp.CompanyCode, 0, "ENDOFYEAR")
            MsgBox("The financial year is closed. The new year starts on " & Format(dtNewStart, "dd/MMM/yyyy") & ".", MsgBoxStyle.Information)
            LoadYear()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmEndOfYear_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F5 Then btnSave_Click(Me, e)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
