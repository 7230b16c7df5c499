' Handles issuing cash to a counter and closing it, recording both in tblCounterMaster. Picking a
' system in the tree or a user in the ledger combo sets the system/user pair whose counter state
' is rechecked, and the denomination dialog fills the issue or receipt amount. Saving a receipt
' closes the counter row and then calls FillCounterHistory, which reloads the closed-counter
' history, its totals and the open-counter grid. MCounterID holds the counter being closed; it is
' set when an open counter is clicked and reset to 0 after each receipt save.
Imports DCSCustomControls

Partial Public Class frmCounterMaster
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvCounterHistory As DataGridView
    Friend WithEvents dgvOpenCounters As DataGridView
    Friend WithEvents txtPrintData As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtShortorExcess As DCSCustomControls.LabelDCS
    Friend WithEvents txtActualCash As DCSCustomControls.LabelDCS
    Friend WithEvents txtCollectionasPersoftware As DCSCustomControls.LabelDCS
    Friend WithEvents txtTotalCashIssued As DCSCustomControls.LabelDCS
    Friend WithEvents cmbCostCentre As DCSCustomControls.ComboBoxDCS

    ''' <summary>
    ''' Denomination string given to frmDenomination when the issue amount is entered; ClearData
    ''' empties it.
    ''' </summary>
    Private MstrIssueDeno As String
    ''' <summary>
    ''' Supplies MVchTypeID, which the issue insert stores as VchtypeID.
    ''' </summary>
    Private mytrans As mdlVouchertype.transSettings
    ''' <summary>
    ''' Passed to GetSoftwareBalanceAndExcessShortage just before a close; whatever it holds
    ''' afterwards is written to the ExcessShort column.
    ''' </summary>
    Private mDblExcessShort As Double
    ''' <summary>
    ''' Passed alongside mDblExcessShort; its value after that call is written to the SwCash column.
    ''' </summary>
    Private mDblSWCach As Double
#Region "Database manipulation"
    ''' <summary>
    ''' BlnOpen True inserts a new open counter row from the issue fields, and False updates the
    ''' existing row for this system, user and counter ID with the receipt figures and sets BLNOpen
    ''' to 0. The result is True only when RecordCount is above zero after the statement. On an
    ''' exception the message is shown and the function exits with the Boolean default False.
    ''' </summary>
    Private Function SaveTotblCounterMaster(ByVal BlnOpen As Boolean) As Boolean
        Try
            Dim mEvouchers As New sqlControl
            Dim blnSaveSuccessful As Boolean

            If BlnOpen Then
                mEvouchers.Execute(" INSERT INTO [dbo].[tblCounterMaster]           ([SystemName],[UserID],[IssueDate] ,[IssueTime],[IssueAmount],[IssueDenominations] ,[BLNOpen],CCID,VchtypeID) VALUES('" & lblSystemName.Text.Replace("'", "''") & "'," & cbouserledger.ItemData(cbouserledger.SelectedIndex) & ",'" & Format(DtpIssueDate.Value, "dd/MMM/yyyy") & "','" & Format(dtpIssueTime.Value, "HH:mm:ss") & "'," & Val(txtIssueamount.Text) & ",'" & Denomination.DenominationString & "'," & IIf(BlnOpen, 1, 0) & "," & cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex) & "," & mytrans.MVchTypeID & ")")
            Else
                ' Runs before the update so that the ExcessShort and SwCash values written below
                ' are the ones present after this call for this counter and receipt amount.
                GetSoftwareBalanceAndExcessShortage(CInt(Val(txtCounterID.Text)), Val(txtReceiptAmount.Text), mDblSWCach, mDblExcessShort)
                mEvouchers.Execute(" update [tblCounterMaster]   set   ExcessShort=" & mDblExcessShort & ",SwCash=" & mDblSWCach & ", [ReceiptDate]='" & Format(dtpreceiptdate.Value, "dd/MMM/yyyy") & "',[ReceiptTime]='" & Format(dtpReceiptTime.Value, "HH:mm:ss") & "',ReceiptAmount=" & Val(txtReceiptAmount.Text) & ",[ReceiptDenominations] ='" & Denomination.DenominationString & "',[BLNOpen]=0 where [SystemName]='" & lblSystemName.Text.Replace("'", "''") & "' and UserID=" & cbouserledger.ItemData(cbouserledger.SelectedIndex) & " and CounterID = " & Val(txtCounterID.Text))
            End If
            ' Both branches return the comparison with True, so the result follows
            ' blnSaveSuccessful: True here, False in the Else branch.
            If mEvouchers.RecordCount > 0 Then
                blnSaveSuccessful = True
                Return (blnSaveSuccessful = True)
            Else
                blnSaveSuccessful = False
                Return (blnSaveSuccessful = True)
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Function
        End Try
    End Function

#End Region

    ''' <summary>
    ''' The selected node's text becomes the system name. The counter state is rechecked only when a
    ''' user ledger is already selected, because ItemData needs a valid index.
    ''' </summary>
    Private Sub trvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        Try
            lblSystemName.Text = e.Node.Text


            If cbouserledger.SelectedIndex > -1 Then
                CheckCounterState(cbouserledger.ItemData(cbouserledger.SelectedIndex), lblSystemName.Text)
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Resets the four total labels to "0000" so stale figures do not stay on screen if the totals
    ''' query fails. The history grid and the totals both use the same filter: closed rows
    ''' (blnopen=0), issue date between dtpfrom and dtpTo, and the optional system and user
    ''' conditions.
    ''' </summary>
    Private Sub FillCounterHistory()
        Try
            Dim strwhere As String
            txtTotalCashIssued.Text = "0000"
            txtCollectionasPersoftware.Text = "0000"
            txtActualCash.Text = "0000"
            txtShortorExcess.Text = "0000"
            strwhere = ""
            ' Index 0 adds no system condition, so every system is included. Quotes in the name
            ' are doubled before being placed in the SQL.
            If cboSystem.SelectedIndex > 0 Then
                strwhere = " and tblCounterMaster.SystemName='" & cboSystem.Text.Replace("'", "''") & "'"
            End If
            If cboUser.SelectedIndex > 0 Then
                ' A user condition is added only when the item is past index 0 and its ItemData is
                ' positive.
                If cboUser.ItemData(cboUser.SelectedIndex) > 0 Then strwhere &= " and tblCounterMaster.userid=" & cboUser.ItemData(cboUser.SelectedIndex) & ""
            End If

            Try
                dgvCounterHistory.Columns.Clear()
                ' Shows at most 30 rows, newest issue date first. A load failure is swallowed so
                ' that the totals below still run.
                loadcontrol(dgvCounterHistory, "SELECT        TOP (30) dbo.tblCounterMaster.CounterID, dbo.tblCounterMaster.SystemName, dbo.tblUserMaster.UserName, cast(dbo.tblCounterMaster.IssueDate as varchar(11))  as IssueDate,cast(cast(dbo.tblCounterMaster.IssueTime as time) as varchar(5)) as IssueTime," & FormatSQL(" dbo.tblCounterMaster.IssueAmount") & " as IssueAmount  ,cast(tblCounterMaster.ReceiptDate as varchar(11)) as ReceiptDate, cast(cast(tblCounterMaster.ReceiptTime as time) as varchar(5)) as ReceiptTime , " & FormatSQL(" dbo.tblCounterMaster.ReceiptAmount") & " as ReceiptAmount," & FormatSQL("SwCash") & " as SwCash , " & FormatSQL("ExcessShort") & " as  ExcessShort FROM            dbo.tblCounterMaster LEFT OUTER JOIN dbo.tblUserMaster ON dbo.tblCounterMaster.UserID = dbo.tblUserMaster.UserID  where blnopen=0 and issuedate between '" & Format(Me.dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(Me.dtpTo.Value, "dd/MMM/yyyy") & "' " & strwhere & "  ORDER BY dbo.tblCounterMaster.IssueDate desc ", False, False, True, False)
            Catch ex As Exception
            End Try

            Dim sqlCon As New sqlControl
            sqlCon.Open("SELECT        Sum(dbo.tblCounterMaster.IssueAmount) TotalCashIssued,  Sum(ReceiptAmount) as ActualCash,sum(SwCash) as CollectionasPersoftware,Sum(ExcessShort) as ShortorExcess FROM            dbo.tblCounterMaster LEFT OUTER JOIN dbo.tblUserMaster ON dbo.tblCounterMaster.UserID = dbo.tblUserMaster.UserID  where blnopen=0 and issuedate between '" & Format(Me.dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(Me.dtpTo.Value, "dd/MMM/yyyy") & "' " & strwhere & "")
            If Not sqlCon.eof Then
                ' A NULL sum, as happens when no rows match, becomes "" after the & "", and
                ' Val("") gives 0, so the label shows zero in the DCSApp.GBizAmt format.
                txtTotalCashIssued.Text = Format(Val(sqlCon("TotalCashIssued") & ""), DCSApp.GBizAmt)
                txtCollectionasPersoftware.Text = Format(Val(sqlCon("CollectionasPersoftware") & ""), DCSApp.GBizAmt)
                txtActualCash.Text = Format(Val(sqlCon("ActualCash") & ""), DCSApp.GBizAmt)
                txtShortorExcess.Text = Format(Val(sqlCon("ShortorExcess") & ""), DCSApp.GBizAmt)
            End If

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
        Try
            ' Columns 0 and 1 are hidden in both grids. This block has its own empty Catch, so a
            ' missing column or a failed load leaves the grids as they are without a message.
            dgvCounterHistory.Columns(1).Visible = False
            dgvCounterHistory.Columns(0).Visible = False
            ' Lists open counters (BLNOpen = 1) for every system and user, with no date filter,
            ' limited to 30 rows.
            loadcontrol(Me.dgvOpenCounters, "SELECT TOP (30) dbo.tblCounterMaster.CounterID, dbo.tblCounterMaster.SystemName + ' ' + dbo.tblUserMaster.UserName AS System, cast(dbo.tblCounterMaster.IssueDate as varchar(11))  as IssueDate, cast(cast(dbo.tblCounterMaster.IssueTime as time) as varchar(5)) as IssueTime FROM            dbo.tblCounterMaster LEFT OUTER JOIN                          dbo.tblUserMaster ON dbo.tblCounterMaster.UserID = dbo.tblUserMaster.UserID          WHERE(dbo.tblCounterMaster.BLNOpen = 1) ORDER BY dbo.tblCounterMaster.IssueDate DESC ", False, False, True, False)

            Me.dgvOpenCounters.Columns(1).Visible = False
            Me.dgvOpenCounters.Columns(0).Visible = False
        Catch ex As Exception

        End Try
    End Sub



    ''' <summary>
    ''' Points frmDenomination at the issue amount box and loads the stored issue denominations
    ''' before showing the dialog modally.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            frmDenomination.ctlpassed = txtIssueamount
            frmDenomination.LoadDenomimation(MstrIssueDeno)
            frmDenomination.ShowDialog()
            frmDenomination.Left = 0
            frmDenomination.Top = 0
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same dialog for the receipt side, pointed at the receipt amount box and given
    ''' MstrRecieptDeno.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            frmDenomination.ctlpassed = txtReceiptAmount
            frmDenomination.ShowDialog()
            frmDenomination.LoadDenomimation(MstrRecieptDeno)
            frmDenomination.Left = 0
            frmDenomination.Top = 0
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Rechecks the counter state for the newly selected user on the current system. Any exception,
    ''' including one from the selected index, is shown as a message.
    ''' </summary>
    Private Sub cbouserledger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbouserledger.SelectedIndexChanged
        Try

            CheckCounterState(cbouserledger.ItemData(cbouserledger.SelectedIndex), lblSystemName.Text)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' A zero or non-numeric receipt amount (Val gives 0) needs a Yes from the user to continue.
    ''' Then the system name, cost centre and user ledger must all be set before anything is queried
    ''' or saved.
    ''' </summary>
    Private Sub btnSaveReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveReceipt.Click
        Try
            If Val(txtReceiptAmount.Text) = 0 Then
                If MsgBox("Amount not entered. Do you want to proceed", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    txtReceiptAmount.Focus()
                    Exit Sub
                End If
            End If
            Dim strQuery As String
            If lblSystemName.Text = "" Then
                MsgBox("Select System Name", MsgBoxStyle.Critical)
                trvMain.Focus()
                Exit Sub
            End If
            If cmbCostCentre.SelectedIndex = -1 Then
                MsgBox("Select cost centre", MsgBoxStyle.Critical)
                cmbCostCentre.Focus()
                Exit Sub
            End If
            If cbouserledger.SelectedIndex = -1 Then
                MsgBox("Select user ledger ", MsgBoxStyle.Critical)
                cbouserledger.Focus()
                Exit Sub
            End If
            ' The printable summary is built from DCSApp.CounterID and the application date, not
            ' from MCounterID.
            strQuery = fnMakeSqlQuery(DCSApp.CounterID, DCSApp.AppDate)
            Dim total As Double, LedgerSalt As Double
            Dim strResult As String
            strResult = GetUserDetailsOnMonth(strQuery, total, LedgerSalt)
            txtPrintData.Text = ""
            txtPrintData.Text = strResult
            txtPrintData.Font = New System.Drawing.Font("Courier New", Convert.ToSingle(My.Settings.FontSize) + 3, System.Drawing.FontStyle.Bold)
            txtPrintData.MyFont = New System.Drawing.Font("Courier New", Convert.ToSingle(12), System.Drawing.FontStyle.Bold)
            Dim sqlCon As New sqlControl
            sqlCon.Open(strQuery)

            If SaveTotblCounterMaster(False) Then
                ShowMessage("Counter Management Activated", "Counter Closed / cash Collected from Counter. .", MsgBoxStyle.OkCancel)
                ' Clears the application's active counter only when it is the one just closed.
                If Val(DCSApp.CounterID) = Val(MCounterID) Then DCSApp.CounterID = 0

            End If
            ' Runs whether or not the save succeeded, so the form always returns to the no-counter
            ' state and the history grids are refreshed.
            MCounterID = 0
            Me.txtCounterID.Text = "#?"
            FillCounterHistory()

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Resets the issue and receipt inputs to zero and today's application date. For example, at
    ''' 9:05 the time pickers receive the app date followed by ",9:5", because hours and minutes are
    ''' not zero-padded.
    ''' </summary>
    Private Sub ClearData()
        Try

            lblSystemName.Text = ""
            Me.txtCounterID.Text = "#?"
            txtReceiptAmount.Text = 0
            txtIssueamount.Text = 0
            DtpIssueDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            dtpIssueTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString() & ":" & Now.TimeOfDay.Minutes.ToString()
            dtpreceiptdate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            dtpReceiptTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString() & ":" & Now.TimeOfDay.Minutes.ToString()
            txtIssueamount.Text = 0
            txtReceiptAmount.Text = 0
            ' Overrides the blank set above, so after clearing the system name is always the local
            ' computer name.
            lblSystemName.Text = DCSApp.StrComputerName
            MstrIssueDeno = ""
            MstrRecieptDeno = ""
            If cbouserledger.SelectedIndex > -1 Then
                ' Counter state is rechecked for the default system only when a user ledger is
                ' selected.
                CheckCounterState(cbouserledger.ItemData(cbouserledger.SelectedIndex), lblSystemName.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Header clicks (RowIndex below 0) are ignored. Otherwise the form is cleared first, so
    ''' earlier inputs do not mix with the selected counter, and the row's cell 1 value is then used
    ''' for CounterDetails, MCounterID and the print summary query.
    ''' </summary>
    Private Sub dgvOpenCounters_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOpenCounters.CellContentClick
        Try
            Dim strQuery As String
            If e.RowIndex < 0 Then Exit Sub
            ClearData()

            CounterDetails(Trim(dgvOpenCounters.Rows(e.RowIndex).Cells(1).Value))
            MCounterID = Trim(dgvOpenCounters.Rows(e.RowIndex).Cells(1).Value)

            strQuery = fnMakeSqlQuery(Trim(dgvOpenCounters.Rows(e.RowIndex).Cells(1).Value), DCSApp.AppDate)
            Dim total As Double, LedgerSalt As Double
            Dim strResult As String
            strResult = GetUserDetailsOnMonth(strQuery, total, LedgerSalt)
            txtPrintData.Text = ""
            txtPrintData.Text = strResult
            txtPrintData.Font = New System.Drawing.Font("Courier New", Convert.ToSingle(My.Settings.FontSize) + 3, System.Drawing.FontStyle.Bold)
            txtPrintData.MyFont = New System.Drawing.Font("Courier New", Convert.ToSingle(12), System.Drawing.FontStyle.Bold)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Linear search of StrSpliInt for an exact, case-sensitive string match. It stops at the first
    ''' hit and returns True; with no match, or an array whose upper bound is -1, it returns False.
    ''' </summary>
    Private Function checkTrueCondition(ByVal strId As String) As Boolean
        Dim bln As Boolean = False
        Dim i As Integer
        For i = 0 To UBound(StrSpliInt)
            If strId = StrSpliInt(i) Then
                bln = True
                Exit For
            End If
        Next
        checkTrueCondition = bln
    End Function

End Class
