' Stand-in for Microsoft.Reporting.WinForms (LocalReport, ReportDataSource, ReportParameter,
' ProcessingMode, Warning), the local RDLC report engine of the ReportViewer control. A plain
' renderer: it reads the report definition (from ReportPath or LoadReportDefinition), fills it from
' the data sources and parameters (RdlcLayout.vb) and renders it as PDF (PDFsharp), as a Word
' (RTF) or Excel (XML spreadsheet) text layout, or prints it through a PrintDocument.

Namespace Microsoft.Reporting.WinForms
    Public Enum ProcessingMode
        Local = 0
        Remote = 1
    End Enum

    Public Class ReportParameter
        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Values.Add(value)
        End Sub

        Public Property Name As String
        Public ReadOnly Property Values As New Specialized.StringCollection
    End Class

    Public Class ReportDataSource
        ''' <summary>value: a DataTable, DataView, DataSet (its first table) or any list of rows or objects.</summary>
        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub

        Public Property Name As String
        Public Property Value As Object
    End Class

    Public NotInheritable Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)
    End Class

    Public NotInheritable Class Warning
        Friend Sub New(ByVal text As String)
            Message = text
        End Sub

        Public ReadOnly Property Message As String
    End Class

    Public Class LocalReport
        Private _path As String
        Private definition As String
        Private ReadOnly params As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property DataSources As New ReportDataSourceCollection

        ''' <summary>The .rdlc file; the report is read from it at each render.</summary>
        Public Property ReportPath As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                _path = value
                definition = Nothing
            End Set
        End Property

        Public Sub LoadReportDefinition(ByVal report As Stream)
            LoadReportDefinition(New StreamReader(report))
        End Sub

        Public Sub LoadReportDefinition(ByVal report As TextReader)
            definition = report.ReadToEnd()
        End Sub

        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            For Each p In parameters
                SetParameters(p)
            Next
        End Sub

        Public Sub SetParameters(ByVal parameter As ReportParameter)
            params(parameter.Name) = If(parameter.Values.Count > 0, parameter.Values(0), Nothing)
        End Sub

        ''' <summary>Nothing is cached: the next render reads the definition and data again.</summary>
        Public Sub Refresh()
        End Sub

        Public Function GetTotalPages() As Integer
            Return Layout().Pages.Count
        End Function

        Public Function Render(ByVal format As String) As Byte()
            Return Render(format, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        End Function

        Public Function Render(ByVal format As String, ByVal deviceInfo As String) As Byte()
            Return Render(format, deviceInfo, Nothing, Nothing, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>format: PDF, WORD (RTF text) or EXCEL (XML spreadsheet); deviceInfo is not read.</summary>
        Public Function Render(ByVal format As String, ByVal deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Dim doc As RdlcLayout = Layout()
            streams = New String() {}
            warnings = doc.Warnings.Select(Function(w) New Warning(w)).ToArray
            encoding = Nothing
            Select Case UCase(format)
                Case "PDF"
                    mimeType = "application/pdf" : fileNameExtension = "pdf"
                    Return PdfPainter.Save(doc.Pages)
                Case "WORD", "WORDOPENXML"
                    mimeType = "application/msword" : fileNameExtension = "doc"
                    Return TextExport.Rtf(doc.Pages)
                Case "EXCEL", "EXCELOPENXML"
                    mimeType = "application/vnd.ms-excel" : fileNameExtension = "xls"
                    Return TextExport.SpreadsheetXml(doc.Pages)
                Case Else
                    Throw New NotSupportedException("Rendering extension " & format & " is not available.")
            End Select
        End Function

        ''' <summary>Prints every page through a PrintDocument (default printer when settings is Nothing).</summary>
        Public Sub Print(Optional ByVal settings As PrinterSettings = Nothing)
            Dim pages = Layout().Pages
            Using pd As New PrintDocument
                If settings IsNot Nothing Then pd.PrinterSettings = settings
                pd.DocumentName = If(_path Is Nothing, "Report", Path.GetFileNameWithoutExtension(_path))
                Dim first As RenderedPage = pages(0)
                pd.DefaultPageSettings.PaperSize = New PaperSize("Report", CInt(first.Width / 72 * 100), CInt(first.Height / 72 * 100))
                pd.DefaultPageSettings.Landscape = False
                Dim n As Integer = 0
                Dim onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
                AddHandler pd.PrintPage, Sub(s, e)
                                             ' Under Mono (libgdiplus) a printer page draws shapes in its page unit (1/100 inch) but places and
                                             ' sizes text in points whatever DpiX says, and clipping drops text.
                                             If onMono Then
                                                 GdiPainter.Draw(e.Graphics, pages(n), 100 / 72.0F, 1, False)
                                             Else
                                                 e.Graphics.PageUnit = GraphicsUnit.Pixel
                                                 GdiPainter.Draw(e.Graphics, pages(n), e.Graphics.DpiX / 72, e.Graphics.DpiX / 72, True)
                                             End If
                                             n += 1
                                             e.HasMorePages = n < pages.Count
                                         End Sub
                pd.Print()
            End Using
        End Sub

        Friend Function Layout() As RdlcLayout
            Dim xml As String = If(definition, If(_path Is Nothing, Nothing, File.ReadAllText(_path)))
            If String.IsNullOrEmpty(xml) Then Throw New InvalidOperationException("The report definition for report '" & _path & "' has not been specified.")
            Return New RdlcLayout(XDocument.Parse(xml), DataSources, params)
        End Function
    End Class
End Namespace
