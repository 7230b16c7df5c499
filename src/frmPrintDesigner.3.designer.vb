Partial Class frmPrintDesigner
    Inherits System.Windows.Forms.Form

End Class
