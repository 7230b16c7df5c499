' Clicking Save awaits SaveThisTransaction with False, so the save finishes before the handler
' returns.
Imports Newtonsoft.Json


Partial Public Class frmInwardtransaction
    Inherits Form

    Private Async Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Await SaveThisTransaction(False)
    End Sub

End Class
