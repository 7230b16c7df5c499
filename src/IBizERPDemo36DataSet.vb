''' <summary>The typed data set of the sales item rows (tblSales, filled by IBizERPDemo36DataSetTableAdapters.tblSalesTableAdapter).</summary>
Public Class IBizERPDemo36DataSet
    Inherits DataSet

    Public Sub New()
        DataSetName = "IBizERPDemo36DataSet"
        Tables.Add(New tblSalesDataTable)
    End Sub

    Public Class tblSalesDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("tblSales")
        End Sub
    End Class
End Class
