Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals-grid lines read by position (dgv.GetValue) outside the save routine.
    ''' </summary>
    Private Enum indx
        pTaxAmount = LinkIDs.TaxAmount
    End Enum

End Class
