''' <summary>
''' ERP Connect: the mobile app's connection settings, as the Mobile App page of the settings window
''' keeps them: the registration server (My.Settings.ReportServerIP, database
''' DB_NexeraConnectStartup), the registered mobile number and which of its devices are authorised
''' (tblLogin / tblMobileDetails there), and the cloud company it uploads to. The app needs a
''' purchased CD key; a trial copy is refused.
''' </summary>
Public Class frmErpConnect

    ''' <summary>
    ''' Reads the server from the text box as typed, trimmed, not from the saved setting, so Check
    ''' and Save both use unsaved edits.
    ''' </summary>
    Private Function ConnectString() As String
        Return SettingsConnectionString(Trim(txtServer.Text), "DB_NexeraConnectStartup")
    End Function

    ''' <summary>
    ''' In VB, comparing a string to Nothing is also True for an empty string, so a blank key is
    ''' refused the same way as DEMO in any letter case.
    ''' </summary>
    Private Function HasCDKey() As Boolean
        If DCSApp.CDKEY = Nothing OrElse DCSApp.CDKEY.ToUpper = "DEMO" Then
            MsgBox("Mobile app can be registered for valid CD Key only. Kindly purchase a CD Key and register for activating mobile app.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>The registration server, or Nothing when it cannot be reached (OpenOnlineConnection reports that).</summary>
    Private Function ConnectServer() As sqlControl
        ' This connection only tests that the server can be reached and is closed at once. Callers
        ' get a separate sqlControl built on the same connection string.
        Dim con As New SqlClient.SqlConnection
        If Not OpenOnlineConnection(con, ConnectString()) Then
            lblStatus.Text = "Unable to connect with registration server"
            Return Nothing
        End If
        con.Close()
        Return New sqlControl(ConnectString())
    End Function

    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        Try
            ' The list is cleared before the key check, so a refused check leaves it empty.
            lstMobiles.Items.Clear()
            If Not HasCDKey() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim rs As sqlControl = ConnectServer()
            Me.Cursor = Cursors.Default
            If rs Is Nothing Then Exit Sub
            rs.AddParam("@CDKey", DCSApp.CDKEY)
            rs.AddParam("@RegdMobileNo", Trim(txtRegdMobNo.Text))
            rs.Open("SELECT UniqueID, IMEINO, blnauthorised FROM tblMobileDetails INNER JOIN tblLogin ON tblMobileDetails.ID = tblLogin.ID WHERE tblLogin.CDkey = @CDKey AND tblLogin.RegdMobileNo = @RegdMobileNo")
            Do While Not rs.eof
                ' Each device's UniqueID is kept as its item data. Save uses it to address the
                ' tblMobileDetails row, and Val makes a blank ID 0.
                lstMobiles.AddItem(rs("IMEINO") & "", CLng(Val(rs("UniqueID") & "")))
                lstMobiles.SetItemChecked(lstMobiles.Items.Count - 1, Val(rs("blnauthorised") & "") <> 0)
                rs.MoveNext()
            Loop
            ' The not-registered message appears only when the query raised no error and returned
            ' no rows.
            If rs.Exception = "" And lstMobiles.Items.Count = 0 Then MsgBox("Mobile Number is not registered for mobile app.Kindly install app and register", MsgBoxStyle.Information)
            lblStatus.Text = lstMobiles.Items.Count & " device(s) registered with this mobile number"
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>Saves the server and number; the listed devices are authorised as ticked.</summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            My.Settings.ReportServerIP = Trim(txtServer.Text)
            My.Settings.Save()
            AppSettingsManage("RegdMobileNo", True, Trim(txtRegdMobNo.Text))
            ' The server and number are saved before this point, even when no devices are listed.
            ' AndAlso skips the key check, and its message, when the list is empty.
            If lstMobiles.Items.Count > 0 AndAlso HasCDKey() Then
                Dim rs As sqlControl = ConnectServer()
                ' An unreachable server leaves here, skipping the cloud settings and the
                ' confirmation message.
                If rs Is Nothing Then Exit Sub
                For i As Integer = 0 To lstMobiles.Items.Count - 1
                    rs.AddParam("@blnauthorised", If(lstMobiles.GetItemChecked(i), 1, 0))
                    rs.AddParam("@UniqueID", lstMobiles.ItemData(i))
                    ' One update runs per listed device, writing 1 when ticked and 0 when not.
                    rs.Execute("update tblMobileDetails set blnauthorised = @blnauthorised where UniqueID = @UniqueID")
                Next
                ' Records the item data of the ticked devices.
                AppSettingsManage("AvailableDevices", True, lstMobiles.GetCheckedItemdata())
            End If
            savecloudsettingsvalues()
            MessageBox.Show("Mobile app settings saved.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmErpConnect_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then btnSave_Click(sender, e)
    End Sub

    Private Sub frmErpConnect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ws As New WindowStyles
            ws.changewindowColor(Me)
            ' The text format is set before the saved server address is loaded into the box.
            txtServer.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.TYPE_NORMAL
            txtServer.Text = My.Settings.ReportServerIP
            txtRegdMobNo.Text = AppSettingsManage("RegdMobileNo", False)
            Dim strCloud As String = AppSettingsManage("CLOUDCOMPANYCODE", False)
            lblCloudCompany.Text = If(strCloud = "", "Cloud based Mobile App Setup is Off", "Connected to cloud database " & strCloud)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
