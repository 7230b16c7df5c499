' Sends raw data straight to a Windows printer through the spooler functions in winspool.drv, so
' no driver formatting is applied. SendFileToPrinter reads a whole file as text and hands it to
' SendStringToPrinter, which opens the printer, wraps the text in one document and one page,
' writes it and closes what it opened. PreparePrinter works on its own module-level handle and
' document description, which the other two methods do not use.
Imports System.IO
Imports System.Runtime.InteropServices

Module PrintFileDirectlyPrinter

    Private lhPrinter As Long
    Private lReturn As Boolean
    Private bSuccess As Boolean
    Private lpcWritten As Integer
    Private pbytes As Long
    Private LenString As Long
    Private level As Long
    Private sWrittenData As String ' has to match documents data type

    Private MyDocInfo As DOCINFO
    ' Declare Variables
    Private oFSO As Object
    Private oFS As Object

    Public Declare Function ClosePrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr) As Boolean

    Public Declare Function EndDocPrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr) As Boolean

    Public Declare Function EndPagePrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr) As Boolean

    Public Declare Function OpenPrinter Lib "winspool.drv" Alias "OpenPrinterA" (ByVal src As String, ByRef hPrinter As IntPtr, ByVal pd As IntPtr) As Boolean

    Public Declare Function StartDocPrinter Lib "winspool.drv" Alias "StartDocPrinterA" (ByVal hPrinter As IntPtr, ByVal Level As Int32, ByRef pDocInfo As DOCINFO) As Int32

    Public Declare Function StartPagePrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr) As Boolean

    Public Declare Function WritePrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr, ByVal str As String, ByVal dwCount As Int32, ByRef dwWritten As Int32) As Boolean

    Public Declare Function GetLastError Lib "kernel32" () As Int32

    ''' <summary>
    ''' A handle left from an earlier call is closed before a new one is opened, so repeated calls
    ''' keep at most one handle in lhPrinter. If opening fails, the user is notified and the
    ''' document fields keep their old values.
    ''' </summary>
    Public Sub PreparePrinter(ByVal PrinterName)
        level = 1
        If lhPrinter <> 0 Then
            ClosePrinter(New IntPtr(lhPrinter))
            lhPrinter = 0
        End If
        lReturn = OpenPrinter(PrinterName, lhPrinter, 0)

        If lReturn = False Then
            NotifyIcon("barcode", "The Printer Name wasn't recognized.", 5000)
        Else
            MyDocInfo.pDocName = "Print Label"
            MyDocInfo.pOutputFile = Nothing
            MyDocInfo.pDatatype = Nothing
        End If
    End Sub


    Public Structure DOCINFO
        Public pDocName As String
        Public pOutputFile As String
        Public pDatatype As String
    End Structure

    ''' <summary>
    ''' Each End or Close call runs only when its matching Start or Open succeeded, so the spooler
    ''' never sees an unbalanced document or page. The result is True only when every step succeeded
    ''' and WritePrinter reported success.
    ''' </summary>
    Public Function SendStringToPrinter(ByVal printerName As String, ByVal strPrint As String)
        ' Returns True on success

        Dim dwError As Integer = 0, dwWritten As Integer = 0
        Dim hPrinter As New IntPtr(0)
        Dim di As New DOCINFO()
        Dim bSuccess As Boolean = False ' Assume failure unless you specifically succeed.

        ' Start a document.
        di.pDocName = "Rawr Doc"
        ' RAW tells the spooler to pass the bytes on unchanged, so strPrint must already be in the
        ' printer's own command language.
        di.pDatatype = "RAW"
        If OpenPrinter(printerName, hPrinter, IntPtr.Zero) Then
            If StartDocPrinter(hPrinter, 1, di) Then
                ' Start a page.
                If StartPagePrinter(hPrinter) Then
                    ' Write your printer-specific bytes to the printer.
                    bSuccess = WritePrinter(hPrinter, strPrint, strPrint.Length, dwWritten)
                    EndPagePrinter(hPrinter)
                End If
                EndDocPrinter(hPrinter)
            End If
            ClosePrinter(hPrinter)
        End If
        ' If you did not succeed, GetLastError may give more information
        ' about why not.
        If bSuccess = False Then
            dwError = Marshal.GetLastWin32Error()
        End If
        Return bSuccess
    End Function

    ''' <summary>
    ''' Any exception, such as a missing file, is shown in a message box and the function then ends
    ''' returning False; the Finally block releases the reader, stream and script objects on both
    ''' paths.
    ''' </summary>
    Public Function SendFileToPrinter(ByVal printerName As String, ByVal fileName As String) As Boolean
        ' Open the file.
        Dim fileStream As FileStream = Nothing
        Dim binaryReader As BinaryReader = Nothing
        Try
            fileStream = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            binaryReader = New BinaryReader(fileStream)
            Dim myrval As Boolean = False

            ' Create an array to hold the bytes of the file.
            Dim bytes(CInt(fileStream.Length - 1)) As Byte

            ' From the BinaryReader, read the bytes from the 'File to Print'.
            bytes = binaryReader.ReadBytes(fileStream.Length)

            ' The text that is sent comes from the Scripting.FileSystemObject reader. ReadAll
            ' takes the whole file at once, so the loop body runs at most once, and an empty file
            ' leaves sWrittenData empty.
            oFSO = CreateObject("Scripting.FileSystemObject")
            oFS = oFSO.OpenTextFile(fileName)

            sWrittenData = ""
            Do While Not oFS.AtEndOfStream
                sWrittenData = oFS.ReadAll
            Loop

            ' Clearing the script objects here stops the Finally block, which checks oFS for
            ' Nothing, from closing them again.
            oFS.close()
            oFSO = Nothing
            oFS = Nothing
            myrval = SendStringToPrinter(printerName, sWrittenData)

            binaryReader.Close()
            binaryReader.Dispose()
            fileStream.Close()
            fileStream.Dispose()
            binaryReader = Nothing
            fileStream = Nothing
            Return myrval
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            If oFS IsNot Nothing Then
                oFS.close()
                oFS = Nothing
            End If
            oFSO = Nothing
            If binaryReader IsNot Nothing Then binaryReader.Close()
            If fileStream IsNot Nothing Then fileStream.Close()
        End Try



    End Function
End Module
