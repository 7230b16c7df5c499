' Partial form class that declares four buttons, several labels, a link label and a toggle switch,
' plus private fields for three input languages, an integer and a path string.
Imports DCSCustomControls
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Drive.v3

Imports Google.Apis.Util.Store
Imports Google.Apis.Services
Imports Google.Apis.Drive.v3.Data

Imports Google.Apis.Download
Imports System.Runtime.InteropServices.ComTypes
Imports System.Drawing.Text
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents allows Handles clauses to attach event handlers to these buttons and to the
    ''' controls declared below.
    ''' </summary>
    Friend WithEvents btnbrowsebackup1 As Button
    Friend WithEvents btnbrowsebackup2 As Button
    Friend WithEvents btnbrowsebackup3 As Button
    Friend WithEvents btnbrowsebackup4 As Button
    Friend WithEvents lblTitleBarColor As DCSCustomControls.LabelDCS
    Friend WithEvents lblButtonHover As DCSCustomControls.LabelDCS
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents LabelDCS16 As DCSCustomControls.LabelDCS
    Friend WithEvents tgsUnicodeAutoConvert As JCS.ToggleSwitch
    Friend WithEvents LabelDCS17 As DCSCustomControls.LabelDCS

    ''' <summary>
    ''' Each InputLanguage field stays Nothing until assigned, and a class-level Dim is private just
    ''' like these.
    ''' </summary>
    Private ArabicInput As InputLanguage
    Private EnglishInput As InputLanguage
    Dim Malayalaminput As InputLanguage
    ''' <summary>
    ''' Starts at zero until assigned, and filepath below starts as Nothing.
    ''' </summary>
    Dim bindstatus As Integer
    Dim filepath As String

End Class
