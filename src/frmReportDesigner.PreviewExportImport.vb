' Handles the report designer's preview, export, import and save-as menu commands. Preview saves
' the design first, then builds the report output and passes it to the viewer form with the
' reopened result set. Export writes the saved design row to a schema-bearing XML file and import
' hands a chosen file back to LoadWindow. Save-as renames the design and saves it while the
' designer's panels and menu are disabled.
Imports Inventory.Report
Imports BarcodeFree
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class frmReportDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Preview report
    ''' </summary>
    Private Async Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Try

            ' The preview runs only after a successful save; a failed save shows a message and
            ' leaves the method.
            Await SaveData()

        Catch ex As Exception
            MsgBox("Report format could not be saved. Unable to generate preview. " & ex.Message)
            Exit Sub
        End Try

        Try
            Dim strOutput As String = GenerateReport()
            ' The query text is captured before Close so the same query can be reopened, giving
            ' the viewer a freshly opened result set.
            Dim strQuery As String = mrs.QueryString
            mrs.Close()
            mrs.Open(strQuery)

            frmReportViewer = Nothing
            frmReportViewer.MdiParent = frmMDIParent
            DockChildForm(frmReportViewer, "full")
            frmReportViewer.Width = 936
            frmReportViewer.Show()
            ' The viewer receives the generated output together with the designer's report name,
            ' type, voucher type, parameters and item count.
            frmReportViewer.LoadReport(strOutput, mReportName, mrs, mReportType, mVchtypeID, mparams, False, False, True, True, mNoOfItems)
            frmReportViewer.Focus()
            strOutput = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub



    Private Async Sub ExportDesignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportDesignToolStripMenuItem.Click
        Try

            Dim sqlC As New sqlControl
            ' Single quotes in the report name are doubled so that the name can sit inside the SQL
            ' string literal.
            sqlC.Open("Select * from tblReportxml where reportname='" & Replace(mReportName, "'", "''") & "' and vchtypeid=" & mVchtypeID)


            Dim saveDialog As New SaveFileDialog


            saveDialog.InitialDirectory = Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments
            saveDialog.CheckPathExists = True
            saveDialog.AddExtension = True
            saveDialog.OverwritePrompt = True


            saveDialog.SupportMultiDottedExtensions = False
            saveDialog.ValidateNames = True

            saveDialog.Title = "Export File"


            ' The suggested name is the report name followed by the day, abbreviated month and
            ' year (ddMMMyyyy), then the time (HHmmss), so repeated exports do not reuse one name.
            If mReportName <> "" Then saveDialog.FileName = mReportName.ToString() & Now.ToString("ddMMMyyyy") & Now.ToString("HHmmss") & ".rbf"
            saveDialog.Filter = "Export File|*.rbf"


            saveDialog.ShowDialog()

            Dim filepath As String = IO.Path.GetDirectoryName(saveDialog.FileName)
            Dim filename As String = IO.Path.GetFileName(saveDialog.FileName)

            ' An empty directory part is treated as no file chosen, so the file name is cleared
            ' and the invalid-path message is shown.
            If filepath = "" Then filename = ""
            If filepath = "" Or filename = "" Then
                MsgBox("Path or file not valid. Please choose correct filename and backup path to continue.")
            Else
                ' The table is given a name before serializing because a DataTable cannot be
                ' written to XML without one.
                sqlC.sqlDT.TableName = saveDialog.FileName
                ' WriteSchema stores the column definitions alongside the rows, so the file
                ' carries its own structure.
                sqlC.sqlDT.WriteXml(saveDialog.FileName, XmlWriteMode.WriteSchema)
                filename = Nothing
                MsgBox("Print scheme exported successfully.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " Designer")
        End Try
    End Sub

    Private Async Sub ImportDesignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportDesignToolStripMenuItem.Click
        Try

            ' Answering No leaves the current design untouched.
            If MsgBox("Are you sure to import a design. Current design will be replaced with the imported design. Are you sure to continue.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If


            Dim openDialog As New OpenFileDialog


            openDialog.InitialDirectory = Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments
            openDialog.CheckPathExists = True
            openDialog.AddExtension = True


            openDialog.SupportMultiDottedExtensions = False
            openDialog.ValidateNames = True

            openDialog.Title = "Import File"

            openDialog.FileName = ""
            openDialog.Filter = "Export File|*.rbf"

            openDialog.ShowDialog()

            Dim filepath As String = IO.Path.GetDirectoryName(openDialog.FileName)
            Dim filename As String = IO.Path.GetFileName(openDialog.FileName)

            If filepath = "" Then filename = ""
            If filepath = "" Or filename = "" Then
                MsgBox("Path or file not valid. Please choose correct filename and backup path to continue.")
            Else

                Dim str As String = Await ReadFileAsync(openDialog.FileName)
                ' The chosen file path is passed to LoadWindow, together with the current query,
                ' type, voucher type, report name and parameters.
                Await LoadWindow(mSQL, mReportType, mVchtypeID, mReportName, False, mparams, openDialog.FileName, 1)
                filename = Nothing
                str = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " Designer")
        End Try
    End Sub


    Private Async Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Try
            Dim str As String = ""
            str = InputBox("Enter name ", "Save As", "Copy of " + mReportName)
            ' An empty result, as from a cancelled input box, skips the whole save.
            If str <> "" Then


                mReportName = str
                SetMyCaption()
                ' The design is marked new before saving under the entered name.
                mblnNew = True
                ' The panels and menu are disabled while the awaited saves run, so the design
                ' cannot be edited or another command started meanwhile.
                pnlProperties.Enabled = False
                pnlMain.Enabled = False
                MenuStrip1.Enabled = False
                Await SaveUpdateReports()
                If mReportName <> "" Then
                    Await SaveUpdateReports()
                End If
                pnlProperties.Enabled = True
                pnlMain.Enabled = True
                MenuStrip1.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " Designer")
            ' The controls are re-enabled here as well so that a failed save does not leave the
            ' designer locked.
            pnlProperties.Enabled = True
            pnlMain.Enabled = True
            MenuStrip1.Enabled = True
        End Try

    End Sub


End Class
