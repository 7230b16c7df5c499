' Tracks whether the signed-in user has an open counter work session on this computer, and
' persists name/value settings in a local cloudSettings.ini file. assignCounterstatus reads the
' session from the database into the shared DCSApp CounterID and counterDet values. When no
' session exists, it opens the counter management form instead. SaveCloudSettings rewrites the
' whole ini file, with one "NAME^^^VALUE" line per setting.
Imports System.IO
Partial Module mdlMain

    ''' <summary>
    ''' Returns True when the user has no ledger ID or has an open session. Returns False when no
    ''' session is found. Because exceptions are swallowed, any failure also returns the Boolean
    ''' default of False.
    ''' </summary>
    Public Function assignCounterstatus() As Boolean
        Try
            Dim T As New sqlControl
            If DCSApp.UserLedgerID > 0 Then
                ' Looks for an open counter (Blnopen=1) that matches both this machine's name and
                ' the current user ID. Single quotes in the machine name are doubled so the SQL
                ' string literal stays valid.
                T.Open("Select dbo.tblCounterMaster.SystemName + ' ' + dbo.tblUserMaster.UserName + ' ' + cast(dbo.tblCounterMaster.IssueDate as varchar(11)) as OpenDate ,  cast(cast(dbo.tblCounterMaster.IssueTime as time) as varchar(5)) OpenTime,CounterID from dbo.tblCounterMaster INNER JOIN dbo.tblUserMaster ON dbo.tblCounterMaster.UserID = dbo.tblUserMaster.UserID where Blnopen=1 and tblCounterMaster.SystemName='" & DCSApp.StrComputerName.Replace("'", "''") & "' and tblCounterMaster.userID=" & DCSApp.strUserID)
                If Not T.eof Then
                    DCSApp.CounterID = CInt(Val(T.item("CounterID")))
                    DCSApp.counterDet = "Work Session : " & T.item("OpenDate") & " " & T.item("OpenTime")

                    NotifyIcon("Counter Work session Open", DCSApp.counterDet & " " & DCSApp.CounterID, 5000)
                    assignCounterstatus = True
                Else
                    ' Clears the shared session state so no stale counter from an earlier lookup
                    ' survives.
                    DCSApp.CounterID = 0
                    DCSApp.counterDet = ""
                    LoadForm("COUNTERMANAGEMENT", False, 0, True, 89, 89, False, False, Nothing, False, Nothing, "")
                    assignCounterstatus = False
                End If
            Else
                assignCounterstatus = True
            End If
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Reads every existing line, replaces the value of a name that matches case-insensitively, and
    ''' appends the name if it was not found. It then writes all entries back.
    ''' </summary>
    Private Sub SaveCloudSettings(ByVal SettingsName As String, ByVal SettingsValue As String)
        Dim FileContents As String = ""
        Dim Settingdet(1000, 3) As String
        Settingdet(0, 0) = "0"
        Dim recvd As Boolean = False
        Dim StrRecord As String
        Dim i As Long = 0
        Dim spl() As String
        If My.Computer.FileSystem.DirectoryExists(frmBackupManager.LocalPath("C:\DcsData\Settings")) = False Then
            My.Computer.FileSystem.CreateDirectory(frmBackupManager.LocalPath("C:\DcsData\Settings"))
        End If
        Dim FILE_NAME As String = frmBackupManager.LocalPath("C:\DcsData\Settings\cloudSettings.ini")
        If System.IO.File.Exists(FILE_NAME) = True Then
            Using objReader As New System.IO.StreamReader(FILE_NAME)
                Do While objReader.Peek() >= 0
                    StrRecord = objReader.ReadLine().ToString
                    ' Blank lines are skipped without using an array slot, so they disappear on
                    ' rewrite.
                    If (Trim(StrRecord.ToString) = "") Then
                        Continue Do
                    End If
                    spl = Split(StrRecord, "^^^")
                    Settingdet(i, 0) = spl(0)
                    Settingdet(i, 1) = spl(1)
                    ' Every line whose name matches is updated, not only the first one.
                    If (SettingsName.ToString.ToUpper = Settingdet(i, 0).ToString.ToUpper) Then
                        recvd = True
                        Settingdet(i, 1) = SettingsValue.ToString
                    Else
                    End If
                    i = i + 1
                Loop
                objReader.Close()
            End Using
        Else
            File.Create(FILE_NAME).Dispose()
        End If
        If recvd = False Then
            Settingdet(i, 0) = SettingsName.ToString
            Settingdet(i, 1) = SettingsValue.ToString
        End If
        FileContents = ""

        i = 0
        Do

            ' The first empty name ends the list. For example, a file holding "theme^^^dark" saved
            ' with ("Theme","light") becomes "THEME^^^light".
            If Settingdet(i, 0) <> vbNullString Then
                FileContents = FileContents & Settingdet(i, 0).ToString.ToUpper & "^^^" & Settingdet(i, 1).ToString.Trim & vbCrLf
            Else
                Exit Do
            End If
            i = i + 1
            If i > 10000 Then
                Exit Do
            End If
        Loop

        Using writer As StreamWriter = New StreamWriter(FILE_NAME)
            writer.WriteLine(FileContents)
        End Using
    End Sub


End Module
