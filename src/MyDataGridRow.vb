''' <summary>
''' A grid row that carries an integer LinkID next to its cells. LinkID is 0 until it is set.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class MyDataGridRow
    Inherits System.Windows.Forms.DataGridViewRow

    'Overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
    End Sub

    Private mLinkID As Integer
    Public Property LinkID() As Integer
        Get
            Return mLinkID
        End Get
        Set(ByVal value As Integer)
            mLinkID = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
End Class
