' Stand-in for DCS.GoogleTranslator (Translator), a client of an online translation service. There
' is no network here: every call returns no text and reports the service unavailable through
' Error. Declared under ZensaNo.DCS because the callers import ZensaNo.DCS(.GoogleTranslator).
Namespace ZensaNo.DCS.GoogleTranslator
    Public Class Translator

        Public Shared ReadOnly Property Languages As List(Of String)
            Get
                Return New List(Of String) From {"Arabic", "Bengali", "Chinese", "English", "French", "German", "Gujarati", "Hindi",
                    "Kannada", "Malayalam", "Marathi", "Tamil", "Telugu", "Urdu"}
            End Get
        End Property

        ''' <summary>What went wrong in the last call, Nothing when it worked.</summary>
        Public Property [Error] As Exception
        ''' <summary>How long the last call took.</summary>
        Public Property TranslationTime As TimeSpan

        Public Function translate(ByVal SourceText As String, ByVal SourceLanguage As String, ByVal TargetLanguage As String, ByVal Unicode As Boolean) As String
            Dim started As Date = Now
            [Error] = New System.Net.WebException("The translation service is not available: this machine has no network connection.")
            TranslationTime = Now - started
            Return ""
        End Function

        Public Function translate1(ByVal SourceText As String, ByVal SourceLanguage As String, ByVal TargetLanguage As String, ByVal Unicode As Boolean) As String
            Return translate(SourceText, SourceLanguage, TargetLanguage, Unicode)
        End Function
    End Class
End Namespace
