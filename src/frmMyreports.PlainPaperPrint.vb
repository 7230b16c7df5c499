' Turns the report selected in the tree into a printout. It looks up that report's stored layout,
' writes it to a local report file, and then either opens the report designer, when no layout is
' stored, or runs the query and shows the result in a docked report viewer. MakeReportToPlainPaper
' decides which path to take, and PrintBill builds the shared parameters and opens the chosen
' form.
Imports BarcodeFree
Imports Microsoft.Reporting.WinForms
Imports System.IO
Partial Public Class frmMyreports
    Inherits Form


    Private Async Sub MakeReportToPlainPaper(ByVal strMyQuery As String, Optional ReportCriteria As String = "")
        Try
            Dim Mysql As New sqlControl
            Dim NDotNet As Boolean = False
            Dim reportp As String = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
            ' Spaces are stripped to match the stored report name, so "Sales Summary" is looked up
            ' as "SalesSummary".
            Dim strRepName As String = Me.trvReports.SelectedNode.Text.Replace(" ", "").ToString

            ' Single quotes are doubled so a name containing an apostrophe stays inside the SQL
            ' string literal.
            Mysql.Open("Select ReportData from tblreportxml where reportname='" & strRepName.Replace("'", "''") & "' ")
            ' A missing row and a null or empty ReportData both send the report to the designer
            ' instead of the viewer.
            If Mysql.eof Then
                NDotNet = True
            Else
                Dim RepDR As DataRow = Mysql.sqlDT.Rows(0)
                Dim abc As String = IIf(IsDBNull(RepDR.Item("ReportData")), "", RepDR.Item("ReportData"))
                If abc = "" Then
                    NDotNet = True
                Else
                    ' The writer replaces any earlier file at this path, so the viewer always
                    ' loads the latest stored layout.
                    Using objWriter As New System.IO.StreamWriter(reportp)
                        Await objWriter.WriteLineAsync(abc)
                    End Using
                End If

            End If

            Await PrintBill(NDotNet, reportp, strRepName, strMyQuery, ReportCriteria)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Async Function PrintBill(blnOpenDesigner As Boolean, ByVal FileName As String, ByVal ReportName As String, ByVal Query As String, ByVal reportcriteria As String) As Task
        Try
            Dim Mysql As New sqlControl
            Dim reppara As New List(Of ReportParameter)
            ' Both paths receive these same four parameters.
            reppara.Add(Me.ReportParameter("CompanyName", DCSApp.CompanyName))
            reppara.Add(Me.ReportParameter("CompanyAddress", DCSApp.Address))
            reppara.Add(Me.ReportParameter("ReportName", ReportName))
            reppara.Add(Me.ReportParameter("ReportCriteria", reportcriteria))
            If blnOpenDesigner = True Then
                frmReportDesigner = Nothing
                frmReportDesigner.Show()
                Await frmReportDesigner.LoadWindow(Query, "Report", mytrans.MVchTypeID, ReportName, True, reppara, "", 0)
                frmReportDesigner.Focus()
            Else
                Mysql = New sqlControl
                ' The viewer gets the already-run query result, while the designer gets only the
                ' query text.
                Mysql.Open(Query)
                frmReportViewer = Nothing
                frmReportViewer.MdiParent = frmMDIParent
                DockChildForm(frmReportViewer, "full")
                frmReportViewer.Width = 936
                frmReportViewer.Show()
                frmReportViewer.LoadReport(FileName, ReportName, Mysql, "Report", mytrans.MVchTypeID, reppara, False, False, True, True, 0)

                frmReportViewer.Focus()
            End If


        Catch ex As Exception
            ' Exceptions are handled here, so none of them reach the catch in
            ' MakeReportToPlainPaper.
            MessageBox.Show(ex.Message)
        End Try
    End Function

End Class
