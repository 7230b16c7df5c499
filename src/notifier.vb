' Wraps two Windows system-metric queries that report touch input support, and shows styled pop-up
' notifications through the NotificationWindow library.
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Tulpep.NotificationWindow


Public Class notifier

    Private Const SM_MAXIMUMTOUCHES As Integer = &H5F
    Private Const SM_DIGITIZER As Integer = &H5E
    Private Const NID_READY As Integer = &H80

    <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Public Shared Function GetSystemMetrics(ByVal smIndex As Integer) As Integer
    End Function
    ''' <summary>
    ''' Returns True when the system reports a maximum touch count above zero, so a machine without
    ''' touch input gives False.
    ''' </summary>
    Public Function TouchScreen1() As Boolean

        Dim touchScreenPointCount As Integer = GetSystemMetrics(SM_MAXIMUMTOUCHES)

        Return (touchScreenPointCount > 0)
    End Function
    ''' <summary>
    ''' Tests only the ready bit of the digitizer flags the system returns.
    ''' </summary>
    Private Function TouchScreen2() As Boolean
        Return ((GetSystemMetrics(SM_DIGITIZER) And NID_READY) <> 0)
    End Function
    ''' <summary>
    ''' Fonts come from the saved font settings, with the body two points larger than the bold
    ''' title; the popup is shown at once and no reference to it is kept.
    ''' </summary>
    Sub shownotification(ByVal Title As String, ByVal Message As String)

        Dim popup1 As New PopupNotifier
        popup1.TitleText = Title
        popup1.IsRightToLeft = True
        popup1.HeaderColor = Color.WhiteSmoke
        popup1.TitleColor = Color.BurlyWood
        popup1.TitleFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Bold)
        popup1.ContentText = Message
        popup1.Scroll = True
        popup1.ShowGrip = False
        popup1.BodyColor = Color.DimGray
        popup1.ContentColor = Color.White
        popup1.ContentHoverColor = Color.Blue
        popup1.Image = My.Resources.logobiz
        popup1.ContentFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize + 2), FontStyle.Regular)
        popup1.AnimationDuration = 1
        popup1.Popup()

    End Sub
End Class
