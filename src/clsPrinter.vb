''' <summary>Printing to a printer by name.</summary>
Public Class clsPrinter
    ''' <summary>Raw printing: the text goes to the printer as it is, printer commands included.</summary>
    Public Class RawPrinterHelper
        ''' <summary>True when the printer took the text; a system without the Windows print spooler says so and gives False.</summary>
        Public Shared Function SendStringToPrinter(ByVal PrinterName As String, ByVal Text As String) As Boolean
            Try
                Return PrintFileDirectlyPrinter.SendStringToPrinter(PrinterName, Text)
            Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
                MsgBox("Unable to print to " & PrinterName & ": " & ex.Message, MsgBoxStyle.Exclamation)
                Return False
            End Try
        End Function
    End Class
End Class
