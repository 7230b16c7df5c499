Partial Public Class frmCommandWindow

    ''' <summary>
    ''' FlexPrint Adding in Vouchers: gives every voucher type in tblVchType the default print rows
    ''' (Windows, BarCode, DOS, FlexiPrint) it lacks, through createDeaultPrint.
    ''' </summary>
    Private Sub btnFlexpirnt_Click(sender As Object, e As EventArgs) Handles btnFlexpirnt.Click
        Dim rs As New sqlControl
        rs.Open("Select VchTypeID from tblVchType")
        Do While Not rs.eof
            createDeaultPrint(CInt(Val(rs("VchTypeID"))))
            rs.MoveNext()
        Loop
    End Sub

End Class
