''' <summary>
''' Declares the public class frmchart, with no members defined here.
''' </summary>
Public Class frmchart

End Class
