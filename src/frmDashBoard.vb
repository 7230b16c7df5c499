' Declares part of the dashboard form's designer class: buttons, labels, layout panels, a tab page
' and a grid held as Friend WithEvents fields, plus private string and date fields that hold state
' at the level of the form.
Imports System.BitConverter
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Net.Http
Imports System.Web
Imports System.Web.Script.Serialization
Imports DCSCustomControls
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Services
Imports Microsoft.Reporting.WinForms
Imports Tulpep.NotificationWindow

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDashBoard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of this form attach a handler with a Handles clause, and
    ''' assigning a new control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents btnHome As Button
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents TbVisitedSuppliers As TabPage
    Friend WithEvents dgvVisitedSuppliers As DataGridView
    Friend WithEvents TableLayoutPanelDCS23 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnItemExpired As Button
    Friend WithEvents lblItemexpired As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS22 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents Button5 As Button
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS19 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnSupplierVisited As Button
    Friend WithEvents lblSuppliervisted As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS21 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents Button4 As Button
    Friend WithEvents LabelDCS13 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS20 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents Button3 As Button
    Friend WithEvents LabelDCS12 As DCSCustomControls.LabelDCS

#Region "variable declaration"
    ''' <summary>
    ''' Dim at class level makes these fields Private to frmDashBoard and shared by all its methods,
    ''' and the strings are Nothing until assigned.
    ''' </summary>
    Dim MstrDisplayType As String
    Dim MstrDatecriteria As String
    Dim mstrCCIDsql As String
    ''' <summary>
    ''' DateTime is a value type, so these three fields hold DateTime.MinValue, not Nothing, until a
    ''' method sets them.
    ''' </summary>
    Dim mfromdate As DateTime
    Dim MTodate As DateTime
    Dim nowdate As DateTime
#End Region

End Class
