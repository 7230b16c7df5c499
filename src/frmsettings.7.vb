Partial Public Class frmsettings
    Inherits System.Windows.Forms.Form

    ''' <summary>Fills the voucher type grid of the Advanced tab once; bindstatus 1 marks it done.</summary>
    Private Sub bindgrid()
        fillVchtypegrid()
        bindstatus = 1
    End Sub

End Class
