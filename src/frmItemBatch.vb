' A Windows Forms form with three tab pages and two sqlControl fields; the constructor builds its
' controls through InitializeComponent, and Dispose frees the component container before the base
' form.
Partial Public Class frmItemBatch
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim cn As New sqlControl
    Dim rs As New sqlControl

    Dim mTabpage1 As TabPage = tbpPiece
    Dim mTabpage2 As TabPage = tbpPacket
    Dim mTabpage3 As TabPage = tbpBox

    Friend WithEvents tbpPiece As System.Windows.Forms.TabPage
    Friend WithEvents tbpPacket As System.Windows.Forms.TabPage
    Friend WithEvents tbpBox As System.Windows.Forms.TabPage

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped when called from finalization or when no components were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures the base form is disposed even if freeing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
