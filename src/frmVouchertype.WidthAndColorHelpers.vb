Partial Public Class frmVouchertype
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts a stored width list ("150;150;100;...", one width per DgvColWidth row, as btnSave joins
    ''' them) back into the width column, row by row.
    ''' </summary>
    Private Sub loadgridwidths(ByVal strColwidth As Object)
        Dim Widths() As String = Split(strColwidth & "", ";")
        For k As Integer = 0 To Math.Min(Widths.Length, DgvColWidth.Rows.Count) - 1
            If Not DgvColWidth.Rows(k).IsNewRow Then DgvColWidth.Rows(k).Cells(1).Value = Val(Widths(k))
        Next
    End Sub

    ''' <summary>Fills the colour picker with the web colour names that Color.FromName knows.</summary>
    Private Sub BindWebColors()
        CmbColor.Items.Clear()
        For Each kc As KnownColor In [Enum].GetValues(GetType(KnownColor))
            If Not Color.FromKnownColor(kc).IsSystemColor Then CmbColor.Items.Add(kc.ToString)
        Next
    End Sub

End Class
