Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The database update steps of this window in the order a version upgrade needs them:
    ''' procedures, the voucher table, the schema update, the views, the schema update once more for
    ''' the steps that need those views, the views once more for those that need that update, the
    ''' masters' user log triggers (the Activity Monitor's rows) and the critical update.
    ''' Each step passes over what is already applied.
    ''' Called by frmVersionUpgrade.
    ''' </summary>
    Friend Sub UpgradeDatabaseToThisVersion()
        BtnSp_Click()
        btnVoucher_Click(Nothing, EventArgs.Empty)
        UpdateDatabase(Nothing, EventArgs.Empty)
        btnViews_Click(Nothing, EventArgs.Empty)
        UpdateDatabase(Nothing, EventArgs.Empty)
        btnViews_Click(Nothing, EventArgs.Empty)
        userlogtrigger()
        CriticalUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnTrigger_Click(sender As Object, e As EventArgs) Handles btnTrigger.Click
        userlogtrigger()
    End Sub

    Private Sub cmdUpdateDatabase_Click(sender As System.Object, e As System.EventArgs) Handles cmdUpdateDatabase.Click
        UpdateDatabase(sender, e)
        ' DONE is shown even when some statements did not apply.
        MsgBox("DONE", MsgBoxStyle.Critical)
    End Sub
End Class
