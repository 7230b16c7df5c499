' Maintains agent records in tblAgent. Loadwindow either clears the form for a new agent or fills
' it from one agent row, and it sets the edit-mode flag that btnSave_Click later reads.
' btnSave_Click then builds either an INSERT or an UPDATE, runs it through cn, and afterwards
' resets the form for another entry or closes it. The agent id loaded by Loadwindow is carried in
' txtName.Tag, and the UPDATE uses it as its key.
Imports System.Data.SqlClient

Public Class frmAgent

    ''' <summary>
    ''' Set only by Loadwindow. It picks the permission activity, whether save inserts or updates,
    ''' and what happens after a successful save.
    ''' </summary>
    Dim MblnEditMode As Boolean
    Dim cn As New sqlControl
    Dim rs As New sqlControl

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try

            'if dialog is new then ask for question to save it

            If txtName.Text = "" Then
                Me.Close()
            Else

                Dim intChoice As Integer
                intChoice = MessageBox.Show("You are in the middle of an entry.Are you sure to close?", My.Settings.MainProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If intChoice = vbYes Then

                    Me.Close()

                ElseIf intChoice = vbNo Then
                    txtName.Focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The permission check runs outside the Try, so a denied user leaves before any validation
        ' or wait cursor.
        If Not CheckUserPermission(IIf(MblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), "Agent", False, "") Then Exit Sub
        Try

            ' Trim makes a name of only spaces fail too.
            If Trim(txtName.Text.ToString) = "" Then
                MessageBox.Show("Please Enter Name.")
                txtName.Focus()
                Exit Sub
            End If

            ' With item-wise commission on, a flat commission is always stored as 0. This repeats
            ' what tgsActive_CheckedChanged does on the screen.
            If tgsActive.Checked Then
                txtAgentCommsion.Text = "0"
            End If


            Cursor = Cursors.WaitCursor


            Dim Str As String
            If MblnEditMode = False Then
                Dim mAgentId As Integer

                ' The value returned by GetMaxID is used directly as the new AGENTID.
                mAgentId = GetMaxID("tblAgent", "AGENTID", "")

                ' The name is written to both AGENTCODE and AGENTName. Each quote is doubled, so
                ' O'Neil becomes O''Neil. Val turns text into numbers, so "12.5" gives 12.5, "7x"
                ' gives 7 and an empty box gives 0. LID comes from the ItemData of the selected
                ' ledger, and the placeholder entry yields 0. The date and time are formatted as
                ' text with the day, abbreviated month and year, and a 24-hour clock.
                Str = "Insert Into tblAgent (AGENTID,AGENTCODE,AGENTName,ADDRESS,LOCATION,EMAIL,PHONE,Commission,AgentDiscount,blnItemwiseCommission,LID,UserID,SystemName,LastUpdateDate,LastUpdateTime)    values (" & mAgentId & ",'" & Replace(Me.txtName.Text.ToString, "'", "''") & "','" & Replace(Me.txtName.Text.ToString, "'", "''") & "','" & Replace(Me.txtAddress.Text.ToString, "'", "''") & "','" & Replace(Me.txtLocation.Text.ToString, "'", "''") & "','" & Replace(Me.txtEmail.Text.ToString, "'", "''") & "','" & Replace(Me.txtPhone.Text.ToString, "'", "''") & "'," & Val(txtAgentCommsion.Text) & "," & Val(txtAgentDiscount.Text) & "," & IIf(tgsActive.Checked, 1, 0) & "," & Val(Me.cboAgentLedgerName.ItemData(cboAgentLedgerName.SelectedIndex)) & "," & DCSApp.strUserID & " , '" & DCSApp.StrComputerName & "' , '" & Format(Now, "dd/MMM/yyyy") & "','" & Format(Now(), "HH:mm:ss") & "')"
            Else
                ' Keyed on txtName.Tag, which Loadwindow sets to the loaded AGENTID. The same Val
                ' conversions and quote doubling as the insert apply, and WEBSITE is always
                ' blanked.
                Str = "Update tblAgent set AGENTCODE = '" & Replace(Me.txtName.Text.ToString, "'", "''") & "',AGENTName = '" & Replace(Me.txtName.Text.ToString, "'", "''") & "',ADDRESS ='" & Replace(Me.txtAddress.Text.ToString, "'", "''") & "',LOCATION ='" & Replace(Me.txtLocation.Text.ToString, "'", "''") & "',WEBSITE ='',EMAIL ='" & Replace(Me.txtEmail.Text.ToString, "'", "''") & "',PHONE ='" & Replace(Me.txtPhone.Text.ToString, "'", "''") & "',blnItemwiseCommission=" & IIf(tgsActive.Checked, 1, 0) & ",Commission=" & Val(txtAgentCommsion.Text) & ",AgentDiscount=" & Val(txtAgentDiscount.Text) & ",LID=" & Val(Me.cboAgentLedgerName.ItemData(cboAgentLedgerName.SelectedIndex)) & ", UserID  = " & DCSApp.strUserID & ",SystemName ='" & DCSApp.StrComputerName & "',LastUpdateDate ='" & Format(Now, "dd/MMM/yyyy") & "' ,LastUpdateTime ='" & Format(Now(), "HH:mm:ss") & "'   where agentid =" & Val(Me.txtName.Tag.ToString)
            End If

            cn.Execute(Str)

            ' A RecordCount of 0 is treated as failure. The user sees the message box here, then
            ' the thrown exception is caught below and shown a second time, with the cursor
            ' restored.
            If cn.RecordCount = 0 Then
                MsgBox("Unable to update to  Database tables" & cn.Exception)
                Dim ex As New Exception("Unable to update to  Database tables")
                Throw (ex)
            End If

            If MblnEditMode = False Then
                ' After an insert the form is cleared for the next agent. After an edit it closes.
                Loadwindow(False)
                If txtName.Enabled = True And txtName.Visible = True Then
                    txtName.Focus()
                End If
            Else
                Me.Close()
            End If

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#Region "Loading Window"

    ''' <summary>
    ''' blnEditMode is ByRef but only read. In edit mode a RefId with no matching row leaves every
    ''' control as it was.
    ''' </summary>
    Public Sub Loadwindow(ByRef blnEditMode As Boolean, Optional ByVal RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try


            If MblnEditMode = True Then
                rs.Open("select * from TBLAGENT where AGENTid =" & RefId)
                If Not rs.eof Then

                    Me.txtName.Tag = rs.fields("AGENTID")
                    Me.txtName.Text = rs.fields("AGENTNAME")
                    Me.txtAddress.Text = rs.fields("ADDRESS")
                    Me.txtLocation.Text = rs.fields("location")

                    ' The combo is set by text, using the ledger name looked up from the stored
                    ' LID.
                    cboAgentLedgerName.Text = GetTableValue("tblledger", "LName", " Where LiD = " & rs.fields("LID"))

                    Me.txtEmail.Text = rs.fields("EMAIL")
                    Me.txtPhone.Text = rs.fields("PHONE")
                    ' A blank value leaves the toggle off. Otherwise numeric text of 0 unchecks it
                    ' and any other number checks it.
                    If rs("blnItemwiseCommission").ToString = "" Then
                        tgsActive.Checked = False
                    Else
                        tgsActive.Checked = IIf(rs.fields("blnItemwiseCommission").ToString = 0, False, True)

                    End If
                    ' This runs after the toggle is set, so the stored commission replaces the "0"
                    ' that CheckedChanged wrote.
                    Me.txtAgentCommsion.Text = Val(rs("Commission"))
                    Me.txtAgentDiscount.Text = Val(rs("AgentDiscount"))



                End If

            Else
                ClearControl()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
#End Region
#Region "CLEAR CONTROLS"
    Private Sub ClearControl()
        Try

            ' A Tag of 0 marks that no existing agent is loaded.
            Me.txtName.Tag = 0
            Me.txtName.Text = ""
            Me.txtAddress.Text = ""
            Me.txtLocation.Text = ""
            Me.txtEmail.Text = ""
            Me.txtPhone.Text = ""
            Me.txtAgentCommsion.Text = ""
            Me.txtAgentDiscount.Text = ""
            tgsActive.Checked = False
            ' Index 0 is the "<Auto Create Ledger>" row, which has LID 0.
            Me.cboAgentLedgerName.SelectItem(0)
            Me.txtName.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub frmAgent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 saves through the same path as the Save button. A form-level KeyDown only receives
        ' keys when KeyPreview is enabled.
        If e.KeyCode = Keys.F5 Then

            btnSave_Click(Me, e)
        End If
    End Sub

    Private Sub frmAgent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Ledgers in account group 31 are combined with a placeholder of LID 0. UNION collapses
        ' the placeholder, repeated once per tblledger row, to a single row, and ordering by LID
        ' puts it before any positive LID.
        loadcontrol(cboAgentLedgerName, "Select  LID , Lname  from ( Select LID, Lname From tblledger where AccountGroupId = 31 union Select 0 As  LID, '<Auto Create Ledger>' as  Lname From tblledger) K order by Lid ", False, False, True, False)
        cboAgentLedgerName.SelectedIndex = 0

        Dim wstyle As New WindowStyles
        wstyle.changewindowColor(Me)

        ' A failure in the language setup is shown on its own, after the colours have already been
        ' applied.
        Dim mLang As New mylanguage
        Try
            mLang.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)


        End Try
    End Sub

    Private Sub tgsActive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tgsActive.KeyDown
        KeyDownCode(e)

    End Sub

    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        Try
            ' Down arrow opens the agent search. The typed name is passed along when there is one,
            ' and otherwise an empty string is passed.
            If e.KeyCode = Keys.Down Then
                If txtName.Text <> "" Then
                    ShowSearch(Me, "select AgentID,AgentCode,AgentName from tblAgent order by AgentName", "Agent", 0, Me.txtName.Text, "", Date.MinValue, Date.MinValue)
                Else
                    ShowSearch(Me, "select AgentID,AgentCode,AgentName from tblAgent order by AgentName", "Agent", 0, "", "", Date.MinValue, Date.MinValue)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' Same search as the Down-arrow path, but always with an empty search text.
            ShowSearch(Me, "select AgentID,AgentCode,AgentName from tblAgent order by AgentName", "Agent", 0, "", "", Date.MinValue, Date.MinValue)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tgsActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgsActive.CheckedChanged
        ' Turning item-wise commission on zeroes and locks the flat commission. Turning it off
        ' unlocks the field but keeps its value.
        If tgsActive.Checked Then
            txtAgentCommsion.Text = "0"
            txtAgentCommsion.Enabled = False
            lblAgentCommission.Enabled = False


        Else
            txtAgentCommsion.Enabled = True
            lblAgentCommission.Enabled = True

        End If
    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ' Each tooltip is set again on every hover, not once at load.
        ToolTip1.SetToolTip(btnSearch, "Click here to open the search window of existing Agent")

    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        ToolTip1.SetToolTip(btnClose, "Click here to close the this window")
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(btnSave, "Click here to save Agent.F5 is the keyboard shortcut")
    End Sub
End Class
