' Each button passes True or False to frmsettings.AddRemoveMobileSyncTriggers, shows a
' confirmation, then writes a user log entry naming the action.
Partial Public Class frmCommandWindow

    ''' <summary>
    ''' Installs (Enable) or drops (Disable) the tblMobileSyncStatus triggers through
    ''' frmsettings.AddRemoveMobileSyncTriggers.
    ''' </summary>
    Private Sub btnEnableMobileSync_Click(sender As Object, e As EventArgs) Handles btnEnableMobileSync.Click
        frmsettings.AddRemoveMobileSyncTriggers(True)
        MsgBox("Done")
        ' MsgBox is modal, so this log entry is written only after the user closes the
        ' confirmation.
        writeuserlog(UserActivity.UpdateEntry, "Mobile sync enabled", "Mobile sync triggers created", 0, 0, "", 0, "CommandWindow")
    End Sub

    Private Sub btnDisableMobileSync_Click(sender As Object, e As EventArgs) Handles btnDisableMobileSync.Click
        frmsettings.AddRemoveMobileSyncTriggers(False)
        MsgBox("Done")
        writeuserlog(UserActivity.UpdateEntry, "Mobile sync disabled", "Mobile sync triggers removed", 0, 0, "", 0, "CommandWindow")
    End Sub

End Class
