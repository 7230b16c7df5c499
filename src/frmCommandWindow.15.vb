Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The database update steps of this window in the order a version upgrade needs them:
    ''' procedures, the voucher table, the schema update, the views, and the schema update once more
    ''' for the steps that need those views. Each step passes over what is already applied.
    ''' Called by frmVersionUpgrade.
    ''' </summary>
    Friend Sub UpgradeDatabaseToThisVersion()
        BtnSp_Click()
        btnVoucher_Click(Nothing, EventArgs.Empty)
        cmdUpdateDatabase_Click(Nothing, EventArgs.Empty)
        btnViews_Click(Nothing, EventArgs.Empty)
        cmdUpdateDatabase_Click(Nothing, EventArgs.Empty)
        Me.Cursor = Cursors.Default
    End Sub
End Class
