' Part of the command window form; three TabPage fields take their values from the form's tab page
' members when an instance is created.
Imports DCSCustomControls
Imports ZensaNo.LocalizationManager
Imports ZensaNo.Localization
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Newtonsoft.Json
Imports Tulpep.NotificationWindow
Imports ThoughtWorks.QRCode
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class frmCommandWindow
    Dim mTabpage1 As TabPage = tpMaintanance
    Dim mTabpage2 As TabPage = tpQueryAnalyser
    Dim mTabpage3 As TabPage = tpAdvancedChecking

    ''' <summary>
    ''' Calls InitializeComponent so the designer-defined controls exist once construction ends.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
