' When the form loads, it puts two stock report entries in the report tree, selects the first
' report type, applies window colours and language, and fills the party box's autocomplete from
' ledger alias names. The load handler calls btnStock_Click directly to seed the tree. Errors
' appear in a message box titled with the product name.
Imports DCSCustomControls
Partial Class frmMyreports
    Inherits System.Windows.Forms.Form

    Private Sub btnStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Clearing first means repeated calls never duplicate the two entries.
            trvReports.Nodes.Clear()
            trvReports.Nodes.Add("StockReport")
            trvReports.Nodes.Add("StockReportBatch")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmMyreports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            btnStock_Click(sender, e)
            ' Index 0 needs cboReportType to already hold items; if it is empty this throws, and
            ' the outer catch skips all remaining setup.
            cboReportType.SelectedIndex = 0

            Dim ws As New WindowStyles
            ws.changewindowColor(Me, tlpmain)
            ' A language failure is caught here, so it shows its own message and the rest of the
            ' setup still runs.
            Try
                Dim vblang As New mylanguage
                vblang.SetLanguageinForm(Me)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Dim scon As New sqlControl

            Dim rtbl As DataTable = scon.readbind("sp_readledger")
            Dim asc As New AutoCompleteStringCollection
            For i As Integer = 0 To rtbl.Rows.Count - 1
                ' Every ledger row adds its LaliasName, so the suggestions match the table row for
                ' row.
                asc.Add(rtbl.Rows(i)("LaliasName").ToString)
            Next
            txtParty.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtParty.AutoCompleteCustomSource = asc
            txtParty.AutoCompleteMode = AutoCompleteMode.Suggest
            textboxlostfocus(txtParty)
            If Not DCSApp.BlnCostCentre Then
                btnTransfer.Visible = False
            End If

            ' This runs last, after every other control has been set up.
            SetPermission()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
