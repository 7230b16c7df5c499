''' <summary>
''' Group messaging: one message to the chosen ledgers of an account group, each sent through
''' SendSMSWHATSAPP with the SMS or WhatsApp API set in the Messaging Master (tblMessagingMaster).
''' &lt;PARTY&gt;, &lt;PARTYNAME&gt; and &lt;MOBNO&gt; in the message take each ledger's name and number.
''' </summary>
Public Class frmGroupSMS
    ''' <summary>
    ''' Blocks cmbAccountGroup_SelectedIndexChanged from reloading ledgers while the combo is being
    ''' filled or set from code. Loadwindow clears it around SelectItem and then calls LoadLedgers
    ''' once itself.
    ''' </summary>
    Private mblnLoaded As Boolean
    ''' <summary>
    ''' An empty value here means btnSend_Click takes the user name and password from
    ''' tblMessagingMaster instead.
    ''' </summary>
    Private mUserName As String = ""
    Private mPassword As String = ""

    ''' <summary>
    ''' MessageType 1 is WhatsApp and 2 SMS. StrLedgerIDs ("" or "0" for all) are the ledgers ticked
    ''' in AccountGroupID (0 for every group). StrUserName and StrPassword stand in for the API's own
    ''' when given.
    ''' </summary>
    Public Sub Loadwindow(ByVal MessageType As Integer, ByVal StrLedgerIDs As String, ByVal AccountGroupID As Long, ByVal StrMessage As String, ByVal StrUserName As String, ByVal StrPassword As String)
        Try
            ' A MessageType of 1 gives index 0, which is WhatsApp in the order filled at load. Any
            ' other value gives SMS.
            cmbMessageType.SelectedIndex = If(MessageType = 1, 0, 1)
            mblnLoaded = False
            cmbAccountGroup.SelectItem(AccountGroupID)
            ' If the group id is not in the combo, the first item is used, which is <ALL> with id
            ' 0.
            If cmbAccountGroup.SelectedIndex < 0 Then cmbAccountGroup.SelectedIndex = 0
            mblnLoaded = True
            LoadLedgers()
            ' Val of "" or "0" is 0, so the ledgers keep the ticks that LoadLedgers gave them. Any
            ' other value is passed to SelectItem as is.
            If Val(StrLedgerIDs) <> 0 Then lstLedgers.SelectItem(StrLedgerIDs)
            txtMessage.Text = StrMessage
            mUserName = StrUserName
            mPassword = StrPassword
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>Ledgers of the chosen group that have a mobile number, all ticked.</summary>
    Private Sub LoadLedgers()
        Dim rs As New sqlControl
        ' With no group selected, 0 is sent, and the query's "@AccountGroupID = 0" branch then
        ' matches every group.
        rs.AddParam("@AccountGroupID", If(cmbAccountGroup.SelectedIndex < 0, 0, cmbAccountGroup.ItemData(cmbAccountGroup.SelectedIndex)))
        rs.Open("Select LID, LName, MobileNo from tblLedger where isnull(MobileNo,'') <> '' and (@AccountGroupID = 0 or AccountGroupID = @AccountGroupID) order by LName")
        lstLedgers.Items.Clear()
        Do While Not rs.eof
            ' The display text is "name (mobile)" and the item data is the ledger id. The mobile
            ' is also kept as the item's data string, and btnSend_Click reads the number from
            ' there.
            lstLedgers.AddItem(rs("LName") & " (" & Trim(rs("MobileNo") & "") & ")", CLng(Val(rs("LID") & "")), Trim(rs("MobileNo") & ""))
            lstLedgers.SetItemChecked(lstLedgers.Items.Count - 1, True)
            rs.MoveNext()
        Loop
        chkAll.Checked = True
    End Sub

    Private Sub cmbAccountGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAccountGroup.SelectedIndexChanged
        If mblnLoaded Then LoadLedgers()
    End Sub

    Private Sub chkAll_Click(sender As Object, e As EventArgs) Handles chkAll.Click
        ' Applies the check box's state to every ledger in the list, so the box ticks or unticks
        ' them all.
        For i As Integer = 0 To lstLedgers.Items.Count - 1
            lstLedgers.SetItemChecked(i, chkAll.Checked)
        Next
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        Try
            Dim strType As String = If(cmbMessageType.SelectedIndex = 0, "WHATSAPP", "SMS")
            If Trim(txtMessage.Text) = "" Then
                MessageBox.Show("Please enter the message.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtMessage.Focus()
                Exit Sub
            End If
            If lstLedgers.CheckedIndices.Count = 0 Then
                MessageBox.Show("Please select the ledgers.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim rs As New sqlControl
            ' This text must match MessagingAppName in tblMessagingMaster exactly, or no API row
            ' is found.
            rs.AddParam("@AppName", If(strType = "SMS", "SMS ( Short Messaging Service) API", "WhatsApp Messaging App API"))
            ' Only rows with an API are considered. Sorting ActiveStatus descending puts an active
            ' row first, but an inactive row is still used when it is the only one.
            rs.Open("Select top 1 API, UserName, Password from tblMessagingMaster where MessagingAppName = @AppName and isnull(API,'') <> '' order by ActiveStatus desc")
            If rs.eof Then
                MessageBox.Show("Cant send " & cmbMessageType.Text & " now .Default " & cmbMessageType.Text & " is not set in this application.", "Group SMS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The connection is checked after the API lookup, so a missing API setting is reported
            ' first.
            If Not IsConnectionAvailable() Then
                MessageBox.Show("Internet connection is not Available.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim strApi As String = rs("API") & ""
            Dim strUser As String = If(mUserName <> "", mUserName, rs("UserName") & "")
            Dim strPassword As String = If(mPassword <> "", mPassword, rs("Password") & "")
            Dim intSent As Integer = 0
            Me.Cursor = Cursors.WaitCursor
            For Each i As Integer In lstLedgers.CheckedIndices
                Dim strMobile As String = lstLedgers.ItemDataString(i)
                ' The name is cut from the display text at the first " (". For example, "Ram
                ' Traders (9876543210)" gives "Ram Traders".
                Dim strName As String = Split(lstLedgers.ItemName(i), " (")(0)
                Dim strMessage As String = txtMessage.Text.Replace("<PARTYNAME>", strName).Replace("<PARTY>", strName).Replace("<MOBNO>", strMobile)
                ' <CUSTOMERMOBNO> gets the number with 91 in front, so 9876543210 becomes
                ' 919876543210. <MOBNO> gets the bare number.
                Dim strUrl As String = strApi.Replace("<UserName>", strUser).Replace("<PASSWORD>", strPassword).Replace("<MOBNO>", strMobile).Replace("<CUSTOMERMOBNO>", "91" & strMobile).Replace("<MESSAGE>", strMessage)
                Call SendSMSWHATSAPP(strType, strUrl, "", "", "", "")
                ' This counts each send call made. The result of SendSMSWHATSAPP is not read.
                intSent += 1
            Next
            Me.Cursor = Cursors.Default
            lblStatus.Text = intSent & " message(s) sent through " & cmbMessageType.Text
        Catch ex As Exception
            ' On an error the cursor is restored and lblStatus keeps its old text.
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmGroupSMS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            txtMessage.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
            ' The item order sets the meaning of the index: 0 is WhatsApp and 1 is SMS. Both
            ' Loadwindow and btnSend_Click rely on this order.
            cmbMessageType.Items.AddRange(New Object() {"WhatsApp", "SMS"})
            cmbMessageType.SelectedIndex = 1
            ' <ALL> is added with id 0 before the groups are loaded, and LoadLedgers' query reads
            ' id 0 as every group.
            cmbAccountGroup.AddItem("<ALL>", 0)
            loadcontrol(cmbAccountGroup, "Select AccountGroupID, AccountGroup from tblAccountGroup order by AccountGroup", False, True, False, False)
            ' The flag is set only after the combo is filled, so filling it does not reload the
            ' ledgers.
            mblnLoaded = True
            LoadLedgers()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
