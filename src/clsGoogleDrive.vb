''' <summary>
''' Puts files on the Google Drive of the account set in Settings (Google Drive Version 3 API:
''' tblAppSettings APIClientID and SecretKey) and shares them. The account's consent is asked once
''' in the browser and kept under Resources\GoogleDrive. Failures come back as exceptions with
''' their message.
''' </summary>
Public Class clsGoogleDrive

    ''' <summary>Who may open an uploaded file and what they may do.</summary>
    Public Class clsUserRights
        Public Enum UserType
            anyone
        End Enum

        Public Enum UserRole
            reader
        End Enum

        Public ReadOnly Type As UserType
        Public ReadOnly Role As UserRole
        Public ReadOnly EmailAddress As String

        Public Sub New(ByVal Type As UserType, ByVal Role As UserRole, ByVal EmailAddress As String)
            Me.Type = Type : Me.Role = Role : Me.EmailAddress = EmailAddress
        End Sub
    End Class

    Private mService As DriveService

    Private Shared Function AppSetting(ByVal Key As String) As String
        Dim sq As New sqlControl
        sq.AddParam("@Key", Key)
        sq.Open("Select ValueName From tblAppSettings Where KeyName=@Key")
        Return If(sq.eof, "", sq("ValueName") & "").Trim
    End Function

    Private Async Function Service() As Task(Of DriveService)
        If mService IsNot Nothing Then Return mService
        Dim secrets As New ClientSecrets With {.ClientId = AppSetting("APIClientID"), .ClientSecret = AppSetting("SecretKey")}
        If secrets.ClientId = "" OrElse secrets.ClientSecret = "" Then Throw New InvalidOperationException("Google Drive API ClientID and Secret Key are not set. Please set them in Settings.")
        ' The consent in the browser is waited for at most two minutes.
        Using wait As New System.Threading.CancellationTokenSource(TimeSpan.FromMinutes(2))
            Dim credential As UserCredential = Await GoogleWebAuthorizationBroker.AuthorizeAsync(secrets, {DriveService.Scope.Drive}, "user", wait.Token,
                New FileDataStore(IO.Path.Combine(Application.StartupPath, "Resources", "GoogleDrive"), True))
            mService = New DriveService(New BaseClientService.Initializer With {.HttpClientInitializer = credential, .ApplicationName = My.Settings.MainProductName})
        End Using
        Return mService
    End Function

    ''' <summary>Uploads the file at FilePath as Title, gives Rights on it and returns its Drive file id.</summary>
    Public Async Function UploadFile(ByVal Title As String, ByVal FilePath As String, ByVal Rights As clsUserRights) As Task(Of String)
        Dim drive As DriveService = Await Service()
        Dim request As FilesResource.CreateMediaUpload
        Using content As IO.FileStream = IO.File.OpenRead(FilePath)
            request = drive.Files.Create(New Google.Apis.Drive.v3.Data.File With {.Name = Title & IO.Path.GetExtension(FilePath)}, content, Global.System.Web.MimeMapping.GetMimeMapping(FilePath))
            request.Fields = "id"
            Dim progress As IUploadProgress = Await request.UploadAsync()
            If progress.Status <> UploadStatus.Completed Then Throw New InvalidOperationException("Upload to Google Drive failed. " & progress.Exception?.Message)
        End Using
        Dim id As String = request.ResponseBody.Id
        Dim permission As New Google.Apis.Drive.v3.Data.Permission With {.Type = Rights.Type.ToString, .Role = Rights.Role.ToString}
        If Rights.EmailAddress <> "" Then permission.EmailAddress = Rights.EmailAddress
        Await drive.Permissions.Create(permission, id).ExecuteAsync()
        Return id
    End Function

    ''' <summary>The web link of an uploaded file.</summary>
    Public Function GetShareableLink(ByVal FileID As String) As String
        Dim request As FilesResource.GetRequest = Service().Result.Files.Get(FileID)
        request.Fields = "webViewLink"
        Return request.Execute().WebViewLink
    End Function
End Class
