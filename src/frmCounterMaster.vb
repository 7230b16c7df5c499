' Manages cash counter work sessions for each user and machine. A session is opened with an issue
' date, time and amount, and later closed with receipt values. Each session is a row in
' tblcountermaster, and blnOpen marks whether it is still open. The Load handler fills the machine
' tree and combo, the user lists, the counter history and the printer list, then selects the local
' computer's node. CheckCounterState and CounterDetails both reset the inputs to the application
' date, read one counter row and switch between the issue and receipt panels. MCounterID carries
' the loaded row's id between these methods.
Imports System.Drawing.Printing
Imports Google.Apis.Drive.v3.Data
Partial Public Class frmCounterMaster
    Inherits System.Windows.Forms.Form

    Dim CounterID As Long
    ''' <summary>
    ''' Receipt denominations text from the loaded row. Appending "" turns a DBNull column into an
    ''' empty string.
    ''' </summary>
    Dim MstrRecieptDeno As String
    ''' <summary>
    ''' Id of the counter row currently loaded. CheckCounterState sets it to 0 when the user and
    ''' system have no open row.
    ''' </summary>
    Dim MCounterID As Integer
    ''' <summary>
    ''' Raw comma-separated value read from the UserExitReport setting during Load.
    ''' </summary>
    Dim StrRevInt As String
    ''' <summary>
    ''' Parts of StrRevInt. A value without a comma gets one appended before splitting, so "3"
    ''' becomes {"3", ""} and an empty setting becomes {"", ""}.
    ''' </summary>
    Dim StrSpliInt() As String

    Friend WithEvents trvMain As System.Windows.Forms.TreeView
    Friend WithEvents PANELRECEIPT As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents dtpreceiptdate As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpReceiptTime As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents txtReceiptAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents PANELISSUE As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents DtpIssueDate As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpIssueTime As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents txtIssueamount As DCSCustomControls.TextBoxDCS
    Friend WithEvents cbouserledger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents btnSaveIssue As System.Windows.Forms.Button
    Friend WithEvents btnSaveReceipt As System.Windows.Forms.Button
    Friend WithEvents lblSystemName As DCSCustomControls.LabelDCS
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblStatus As DCSCustomControls.LabelDCS
    Friend WithEvents txtCounterID As DCSCustomControls.LabelDCS
    Friend WithEvents dtpfrom As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents dtpTo As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents cboSystem As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cboUser As DCSCustomControls.ComboBoxDCS
    Friend WithEvents cboActivePrinter As DCSCustomControls.ComboBoxDCS

    ''' <summary>
    ''' Looks up the open session for one user and machine. It either shows that session in closing
    ''' mode or leaves the form ready to open a new one.
    ''' </summary>
    Private Sub CheckCounterState(UserID As Integer, SystemName As String)
        Try

            ' All four action buttons are enabled before the lookup, whatever state is found.
            Me.btnSaveIssue.Enabled = True
            Me.btnSaveReceipt.Enabled = True
            Me.Button2.Enabled = True
            Me.Button1.Enabled = True

            Me.cbouserledger.SelectItem(DCSApp.strUserID)

            Me.DtpIssueDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            ' Builds the text "date,H:m" from the app date and the current clock, with unpadded
            ' parts, then converts it to a date. For example, 9:05 gives "…,9:5".
            Me.dtpIssueTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString

            Me.dtpreceiptdate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            Me.dtpReceiptTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString


            Me.txtIssueamount.Text = 0
            Me.txtReceiptAmount.Text = 0

            ' Default prompt. It is replaced only when an open row is found.
            lblStatus.Text = "Hi' Please open a Work Session for this user and System Name"

            Me.PANELISSUE.Visible = True
            Me.PANELRECEIPT.Visible = False

            Dim rst As New sqlControl
            ' Single quotes in the system name are doubled so the name stays inside the SQL
            ' literal. Only rows with blnOpen=1 match, and only the first returned row is read.
            rst.Open("Select * from tblcountermaster where UserID=" & UserID & " and systemname='" & SystemName.Replace("'", "''") & "' and blnOpen=1")
            If Not rst.eof Then
                MCounterID = Val(rst!CounterID)

                txtCounterID.Text = Val(rst!CounterID)

                Me.DtpIssueDate.Value = Format(CDate(rst!IssueDate), "dd/MMM/yyyy")
                ' The issue time picker takes its day from IssueDate and its clock part from
                ' IssueTime.
                Me.dtpIssueTime.Value = Format(CDate(rst!IssueDate), "dd/MMM/yyyy") & " " & Format(CDate(rst!IssueTime), "HH:mm:ss")

                Me.txtIssueamount.Text = Val(rst!IssueAmount)

                ' The receipt date is applied only when the column is non-null and parses as a
                ' date. Otherwise the app-date default set above stays.
                If Not IsDBNull(rst!ReceiptDate) Then

                    If IsDate(rst!ReceiptDate) Then

                        dtpreceiptdate.Value = Format(CDate(rst!ReceiptDate), "dd/MMM/yyyy")

                    End If

                End If

                Me.MstrIssueDeno = rst!IssueDenominations & ""
                Me.MstrRecieptDeno = rst!ReceiptDenominations & ""
                ' The user's name comes from tblUserMaster through GetTableValue, keyed by the
                ' UserID argument.
                lblStatus.Text = "Hi " & GetTableValue("tblUserMaster", "UserName", " where UserID=" & UserID) & " You have an open Work session : " & Format(CDate(rst!IssueDate), "dd/MMM/yyyy") & " " & Format(CDate(rst!IssueTime), "HH:mm:ss") & " " & SystemName

                ' The receipt time is set only when ReceiptTime is non-null and ReceiptDate parses
                ' as a date. It combines ReceiptDate's day with ReceiptTime's clock part.
                If Not IsDBNull(rst!ReceiptTime) Then

                    If IsDate(rst!ReceiptDate) Then

                        Me.dtpReceiptTime.Value = Format(CDate(rst!ReceiptDate), "dd/MMM/yyyy") & " " & Format(CDate(rst!ReceiptTime), "HH:mm:ss")

                    End If

                End If

                ' Appending "" before Val makes a null receipt amount read as 0.
                Me.txtReceiptAmount.Text = Val(rst!ReceiptAmount & "")


                ' An open session is in closing mode: the receipt inputs are editable, the issue
                ' inputs are locked, and only the receipt panel is visible.
                If Val(rst!BLNOpen) = 1 Then

                    'close operation
                    Me.dtpreceiptdate.Enabled = True
                    Me.dtpReceiptTime.Enabled = True
                    Me.txtReceiptAmount.Enabled = True

                    Me.DtpIssueDate.Enabled = False
                    Me.dtpIssueTime.Enabled = False
                    Me.txtIssueamount.Enabled = False

                    Me.PANELISSUE.Visible = False
                    Me.PANELRECEIPT.Visible = True

                Else

                    Me.DtpIssueDate.Enabled = True
                    Me.dtpIssueTime.Enabled = True
                    Me.txtIssueamount.Enabled = True

                    Me.dtpreceiptdate.Enabled = False
                    Me.dtpReceiptTime.Enabled = False
                    Me.txtReceiptAmount.Enabled = False

                    Me.PANELISSUE.Visible = True
                    Me.PANELRECEIPT.Visible = False

                End If

            Else
                'No Counter open', take user details
                'enable date time
                Me.DtpIssueDate.Enabled = True
                Me.dtpIssueTime.Enabled = True
                Me.txtIssueamount.Enabled = True

                Me.dtpreceiptdate.Enabled = False
                Me.dtpReceiptTime.Enabled = False
                Me.txtReceiptAmount.Enabled = False

                ' 0 and the "#?" label mark that no open counter exists for this user and machine.
                ' The issue inputs are left editable for a new session.
                MCounterID = 0
                Me.txtCounterID.Text = "#?"

            End If

        Catch ex As Exception
            ' Any database or conversion error ends in a message box, and the form keeps whatever
            ' state was set before the failure.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Shows one counter row by its id, whether it is open or closed. Unlike CheckCounterState, it
    ''' also sets each action button to match the row's state.
    ''' </summary>
    Private Sub CounterDetails(CounterID As Integer)

        Try
            Me.cbouserledger.SelectItem(DCSApp.strUserID)
            Me.DtpIssueDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            Me.dtpIssueTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString

            Me.dtpreceiptdate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            Me.dtpReceiptTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString


            Me.txtIssueamount.Text = 0
            Me.txtReceiptAmount.Text = 0

            lblStatus.Text = "Hi' Please open a Work Session for this user and System Name"

            Me.PANELISSUE.Visible = True
            Me.PANELRECEIPT.Visible = False

            Dim rst As New sqlControl
            ' CounterID is an Integer, so the concatenated filter is a plain numeric comparison.
            rst.Open("Select * from tblcountermaster where CounterID =" & CounterID)
            If Not rst.eof Then
                MCounterID = Val(rst!CounterID)

                txtCounterID.Text = Val(rst!CounterID)

                Me.DtpIssueDate.Value = Format(CDate(rst!IssueDate), "dd/MMM/yyyy")
                Me.dtpIssueTime.Value = Format(CDate(rst!IssueDate), "dd/MMM/yyyy") & " " & Format(CDate(rst!IssueTime), "HH:mm:ss")

                Me.txtIssueamount.Text = Val(rst!IssueAmount)

                If Not IsDBNull(rst!ReceiptDate) Then

                    If IsDate(rst!ReceiptDate) Then

                        dtpreceiptdate.Value = Format(CDate(rst!ReceiptDate), "dd/MMM/yyyy")

                    End If

                End If

                Me.MstrIssueDeno = rst!IssueDenominations & ""
                Me.MstrRecieptDeno = rst!ReceiptDenominations & ""
                ' The name and machine come from the row's own userId and SystemName columns. IIf
                ' chooses "an open" or "a closed" from BLNOpen.
                lblStatus.Text = "Hi " & GetTableValue("tblUserMaster", "UserName", " where UserID=" & rst!userId) & " You have " & IIf(Val(rst!BLNOpen) = 1, "an open", "a closed") & " Work session : " & Format(CDate(rst!IssueDate), "dd/MMM/yyyy") & " " & Format(CDate(rst!IssueTime), "HH:mm:ss") & " " & rst!SystemName

                If Not IsDBNull(rst!ReceiptTime) Then

                    If IsDate(rst!ReceiptDate) Then

                        Me.dtpReceiptTime.Value = Format(CDate(rst!ReceiptDate), "dd/MMM/yyyy") & " " & Format(CDate(rst!ReceiptTime), "HH:mm:ss")

                    End If

                End If

                Me.txtReceiptAmount.Text = Val(rst!ReceiptAmount & "")


                ' Open row: only the receipt save and Button2 stay active, so the session can be
                ' closed but not reissued.
                If Val(rst!BLNOpen) = 1 Then

                    'close operation
                    Me.dtpreceiptdate.Enabled = True
                    Me.dtpReceiptTime.Enabled = True
                    Me.txtReceiptAmount.Enabled = True

                    Me.DtpIssueDate.Enabled = False
                    Me.dtpIssueTime.Enabled = False
                    Me.txtIssueamount.Enabled = False

                    Me.PANELISSUE.Visible = False
                    Me.PANELRECEIPT.Visible = True

                    Me.btnSaveIssue.Enabled = False
                    Me.btnSaveReceipt.Enabled = True
                    Me.Button2.Enabled = True
                    Me.Button1.Enabled = False
                Else

                    ' Closed row: both panels are shown read-only and every action button is
                    ' disabled, so the session can only be viewed.
                    Me.DtpIssueDate.Enabled = False
                    Me.dtpIssueTime.Enabled = False
                    Me.txtIssueamount.Enabled = False

                    Me.dtpreceiptdate.Enabled = False
                    Me.dtpReceiptTime.Enabled = False
                    Me.txtReceiptAmount.Enabled = False

                    Me.PANELISSUE.Visible = True
                    Me.PANELRECEIPT.Visible = True

                    Me.btnSaveIssue.Enabled = False
                    Me.btnSaveReceipt.Enabled = False
                    Me.Button2.Enabled = False
                    Me.Button1.Enabled = False

                End If

            Else
                'No Counter open', take user details
                'enable date time
                Me.DtpIssueDate.Enabled = True
                Me.dtpIssueTime.Enabled = True
                Me.txtIssueamount.Enabled = True

                Me.dtpreceiptdate.Enabled = False
                Me.dtpReceiptTime.Enabled = False
                Me.txtReceiptAmount.Enabled = False
                Me.btnSaveReceipt.Enabled = False

                Me.btnSaveIssue.Enabled = True
                Me.Button2.Enabled = False
                Me.Button1.Enabled = True

                Me.txtCounterID.Text = "#?"

            End If

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmCounterMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            With New sqlControl
                ' Distinct non-empty machine names that have appeared in tbluserLog, sorted by
                ' name.
                .Open("  SELECT Distinct [Systemname] " &
                 "  FROM [tbluserLog] where SystemName<>''" &
                 " Order by SystemName")

                trvMain.Nodes.Clear()
                ' "ALL" is added first, at index 0, so the machine names follow it in the combo.
                cboSystem.AddItem("ALL", 0, "", -1)
                Do While Not .eof
                    trvMain.Nodes.Add(!Systemname)
                    ' The second argument is the running item count, taken before this name is
                    ' added.
                    cboSystem.AddItem(!Systemname, cboSystem.Items.Count, "", -1)
                    ' The stored name is upper-cased before it is compared with StrComputerName.
                    ' The matching node is drawn in bold at 11 points.
                    If !Systemname.ToUpper() = DCSApp.StrComputerName Then
                        trvMain.Nodes(trvMain.Nodes.Count - 1).NodeFont = New Font(My.Settings.FontName, Convert.ToSingle(11), FontStyle.Bold)

                    End If
                    .MoveNext()

                Loop
            End With

            cboUser.AddItem("ALL", 0, "", -1)
            ' Lists only users with a ledger. isnull turns a missing ledger id into 0, which the >
            ' 0 test excludes. "ALL" is added ahead of them.
            loadcontrol(cboUser, "Select userID,UserName from tblusermaster where isnull(userledgerID,0) >0 Order by UserName ", False, True, True, False)
            cboUser.SelectItem(0)

            cboSystem.SelectItem(0)

            StrRevInt = ""

            StrRevInt = AppSettingsManage("UserExitReport", False, "")

            If InStr(1, StrRevInt, ",") > 0 Then
                StrSpliInt = Split(StrRevInt, ",")
            Else
                StrSpliInt = Split(StrRevInt & ",", ",")

            End If
            ' Active users (Status = 1) whose ledger is in AccountGroupId 20, displayed as
            ' "LedgerCode - UserName" and sorted by that text.
            Dim sql As String = "SELECT        TOP (100) PERCENT dbo.tblUserMaster.UserID, dbo.tblLedger.LedgerCode + ' - ' + dbo.tblUserMaster.UserName AS UserName, dbo.tblUserMaster.Status " &
                    "FROM            dbo.tblLedger INNER JOIN dbo.tblUserMaster ON dbo.tblLedger.LID = dbo.tblUserMaster.UserLedgerID " &
                    "WHERE(dbo.tblUserMaster.Status = 1) and tblLedger.AccountGroupId = 20  " &
                    " ORDER BY dbo.tblLedger.LedgerCode + ' - ' + dbo.tblUserMaster.UserName"

            loadcontrol(Me.cbouserledger, sql, False, False, True, False)


            ' FillCounterHistory runs here, after the system and user combos have been filled.
            FillCounterHistory()


            lblStatus.BackColor = Color.DarkSeaGreen

            lblStatus.Font = New Font(My.Settings.FontName, Convert.ToSingle(14), FontStyle.Italic)

            Me.PANELISSUE.BackColor = My.Settings.MyContrastColor
            Me.PANELRECEIPT.BackColor = My.Settings.MyContrastColor

            Me.DtpIssueDate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            ' Same "date,H:m" construction as in CheckCounterState. It gives the time pickers the
            ' current clock on the application date.
            Me.dtpIssueTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString

            Me.dtpreceiptdate.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            Me.dtpReceiptTime.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy") & "," & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString

            ' The history range starts and ends on the application date.
            Me.dtpfrom.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")
            Me.dtpTo.Value = Format(DCSApp.AppDate, "dd/MMM/yyyy")

            Dim ii As Integer
            ' Selects the first node whose text equals the computer name exactly. This comparison
            ' is case-sensitive, while the bold check above upper-cases the stored name.
            For ii = 0 To trvMain.Nodes.Count - 1
                If trvMain.Nodes(ii).Text = (DCSApp.StrComputerName) Then
                    trvMain.SelectedNode = trvMain.Nodes(ii)
                    Exit For
                End If
            Next

            Dim i As Integer = -1
            ' Each installed printer is added to the combo. A temporary PrinterSettings for that
            ' name reports whether it is the default printer.
            For x = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1

                Dim sPrinterName As String = Drawing.Printing.PrinterSettings.InstalledPrinters.Item(x)
                cboActivePrinter.AddItem(sPrinterName, 0, sPrinterName, -1)


                ' Create a printer settings object for the desired printer.
                Dim printerSettings As New Drawing.Printing.PrinterSettings
                printerSettings.PrinterName = sPrinterName

                ' Retrieve the default printer.
                If printerSettings.IsDefaultPrinter Then
                    ' Records the default printer's position as the index of the item just added.
                    i = (cboActivePrinter.Items.Count - 1)

                End If
            Next


            ' When no printer is the default, i stays -1 and no printer is preselected.
            If cboActivePrinter.Items.Count > 0 And i >= 0 Then
                cboActivePrinter.SelectedIndex = i
            End If

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Validates the machine, the user ledger and the amount, then saves a new issue. It clears the
    ''' form and reloads the history afterwards.
    ''' </summary>
    Private Sub btnSaveIssue_Click(sender As Object, e As EventArgs) Handles btnSaveIssue.Click
        Try
            ' lblSystemName is empty until a machine has been chosen, so saving needs a machine
            ' first.
            If Me.lblSystemName.Text = "" Then
                MsgBox("Select the system ", MsgBoxStyle.Critical)
                Me.trvMain.Focus()
                Exit Sub
            End If


            If cbouserledger.SelectedIndex < 0 Then
                MsgBox("Select the user", MsgBoxStyle.Critical)
                Me.cbouserledger.Focus()
                Exit Sub
            End If

            ' Val gives 0 for empty or non-numeric text such as "abc", and reads "12abc" as 12. A
            ' zero amount asks for confirmation instead of blocking the save.
            If Val(txtIssueamount.Text) = 0 Then
                If MsgBox("Amount not entered. Do you want to proceed", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Me.txtIssueamount.Focus()
                    Exit Sub

                End If
            End If

            If Me.lblSystemName.Text = "" Then
                MsgBox("Select System Name", MsgBoxStyle.Critical)
                Me.trvMain.Focus()
                Exit Sub
            End If

            If cbouserledger.SelectedIndex = -1 Then
                MsgBox("Select user ledger ", MsgBoxStyle.Critical)
                Me.cbouserledger.Focus()
                Exit Sub
            End If

            ' The True argument is passed for the issue save. ClearData and FillCounterHistory run
            ' only if the save raises no error. A failure goes to the Catch block with the entries
            ' left on the form.
            SaveTotblCounterMaster(True)
            ClearData()

            FillCounterHistory()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub


End Class
