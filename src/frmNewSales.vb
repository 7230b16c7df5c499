''' <summary>
''' Declares the public class frmNewSales, adding no fields, methods or behavior.
''' </summary>
Public Class frmNewSales

End Class
