''' <summary>
''' Shows, prints and exports an RDLC layout filled from an open sqlControl. The voucher type's
''' print settings passed to LoadReport decide how it behaves: the window stays in view for a
''' preview, a test print or when the bill is not printed at once; otherwise it works hidden and
''' closes after its print or export.
''' </summary>
Public Class frmReportViewer
    Private mConfirm As Boolean
    Private mImmediate As Boolean
    Private mInView As Boolean
    Private mAsked As Boolean
    Private mDeclined As Boolean

    Private Sub frmReportViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim mycolor As New WindowStyles
            mycolor.changewindowColor(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmReportViewer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the layout file, the query result as data set DataSetName and the parameters, and
    ''' draws the report. The LocalReport is returned even when loading fails, so callers can test
    ''' its DataSources and ReportPath.
    ''' </summary>
    Public Function LoadReport(ByVal ReportPath As String, ByVal ReportName As String, ByVal Data As sqlControl, ByVal DataSetName As String, ByVal VchTypeID As Long,
                               ByVal Params As List(Of ReportParameter), ByVal blnPrintConfirmation As Boolean, ByVal blnPrintImmediately As Boolean,
                               ByVal blnShowPreview As Boolean, ByVal blnTestPrint As Boolean, ByVal NoOfItems As Long) As LocalReport
        mConfirm = blnPrintConfirmation
        mImmediate = blnPrintImmediately
        mInView = blnShowPreview Or blnTestPrint Or Not blnPrintImmediately
        mAsked = False : mDeclined = False
        Me.Text = ReportName
        Try
            With rpt.LocalReport
                .ReportPath = ReportPath
                .DataSources.Clear()
                .DataSources.Add(New ReportDataSource(DataSetName, Data.sqlDT))
                If Params IsNot Nothing Then .SetParameters(Params)
            End With
            rpt.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        If Not mInView Then Me.Visible = False
        Return rpt.LocalReport
    End Function

    ''' <summary>
    ''' Prints the loaded report when the voucher type prints at once, after asking when it asks
    ''' for confirmation. True when done (printed, declined, or left to the viewer's own print
    ''' button); False when the printer failed, so the caller tries again.
    ''' </summary>
    Public Function PrintReport() As Boolean
        If Not mImmediate Then Return True
        If mConfirm And Not mAsked Then
            mAsked = True
            mDeclined = MsgBox("Do you want to print now", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes
        End If
        If mDeclined OrElse Not CanRender() Then Return Done()
        If PrinterSettings.InstalledPrinters.Count = 0 Then
            NotifyIcon("Print", "No printer is installed", 5000)
            Return Done()
        End If
        Try
            rpt.LocalReport.Print(rpt.PrinterSettings)
        Catch ex As Exception
            Return False
        End Try
        Return Done()
    End Function

    ''' <summary>ExportType "PDF", "Word" or "Excel". False when the file could not be written, so the caller tries again.</summary>
    Public Function ExportToFile(ByVal FileName As String, ByVal ExportType As String) As Boolean
        If Not CanRender() Then Return Done()
        Dim bytes As Byte()
        Try
            bytes = rpt.LocalReport.Render(ExportType)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return Done()
        End Try
        Try
            IO.File.WriteAllBytes(FileName, bytes)
        Catch ex As Exception
            Return False
        End Try
        Return Done()
    End Function

    ''' <summary>Whether the layout can be filled; a fault in it is shown once and not retried.</summary>
    Private Function CanRender() As Boolean
        Try
            rpt.LocalReport.GetTotalPages()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return False
        End Try
    End Function

    ''' <summary>A viewer working out of view has done its job once it has printed or exported.</summary>
    Private Function Done() As Boolean
        If Not mInView Then Me.Close()
        Return True
    End Function

End Class
