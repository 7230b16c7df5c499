''' <summary>
''' Report filter strip of the report windows. frmMyreports reads its report captions: the parent
''' voucher type of each report group, as the LoadReports calls beside it pass them.
''' </summary>
Public Class ucReportFilter
    Public Enum EnumReportCaption
        Purchase = 2
    End Enum
End Class
