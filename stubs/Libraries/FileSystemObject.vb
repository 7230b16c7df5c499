' Stand-in for the COM class Scripting.FileSystemObject (made by CreateObject): OpenTextFile and the
' TextStream's AtEndOfStream, ReadAll and Close, reading bytes one to one as characters.

Namespace Scripting
    <System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function OpenTextFile(ByVal FileName As String) As TextStream
            Return New TextStream(New StreamReader(FileName, Text.Encoding.GetEncoding(28591)))
        End Function
    End Class

    Public Class TextStream
        Private ReadOnly reader As StreamReader

        Friend Sub New(ByVal r As StreamReader)
            reader = r
        End Sub

        Public ReadOnly Property AtEndOfStream As Boolean
            Get
                Return reader.Peek() < 0
            End Get
        End Property

        Public Function ReadAll() As String
            Return reader.ReadToEnd()
        End Function

        Public Sub Close()
            reader.Dispose()
        End Sub
    End Class
End Namespace
