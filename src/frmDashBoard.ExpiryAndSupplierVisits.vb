Partial Public Class frmDashBoard
    Inherits System.Windows.Forms.Form

    Private Function expriedItemgrid() As DataTable
        Dim nowdate = DCSApp.AppDate
        ' DATEDIFF(day, @nowdate, Expirydate) < 62 also admits batches already expired: an expiry
        ' 59 days ahead gives 59 and one 10 days past gives -10, so both are listed. qty <> 0
        ' keeps negative stock too.
        Dim sqlquery = "select  a.ItemCode,a.ItemName,b.BatchCode,b.Expirydate,b.ActiveStatus,b.Qty from tblItemMaster a,tblItemStock b where a.ItemID=b.ItemID and DATEDIFF(day, @nowdate, b.Expirydate) < 62 and a.blnExpiry=1 and b.qty <> 0"


        Dim connectionstring As String = SettingsConnectionString(My.Settings.SQLServerName, DCSApp.CompanyCode)
        Using con = New SqlClient.SqlConnection(connectionstring)
            Using cmd = New SqlClient.SqlCommand(sqlquery, con)
                cmd.Parameters.Add("@nowdate", SqlDbType.DateTime).Value = nowdate
                Using da = New SqlClient.SqlDataAdapter(cmd)
                    Dim dt = New DataTable
                    da.Fill(dt)
                    ' Returning inside the Using blocks still disposes the adapter, command and
                    ' connection; Fill opens and closes the connection on its own.
                    Return dt
                End Using
            End Using
        End Using
    End Function
    Private Sub countexpiryitemshow()
        Dim nowdate = DCSApp.AppDate
        Dim connectionstring As String = SettingsConnectionString(My.Settings.SQLServerName, DCSApp.CompanyCode)
        Try
            Dim dt = New DataTable
            Using con = New SqlClient.SqlConnection(connectionstring)
                con.Open()
                ' Uses the same filter as expriedItemgrid, so the label count equals that grid's
                ' row count.
                Using command As New SqlClient.SqlCommand("select count(*) as Mycount from tblItemMaster a,tblItemStock b " _
                                & "where a.ItemID=b.ItemID and DATEDIFF(day, @nowdate, b.Expirydate) < 62 and a.blnexpiry=1 and b.qty < > 0", con)
                    command.Parameters.Add("@nowdate", SqlDbType.DateTime).Value = nowdate

                    Dim reader As New SqlClient.SqlDataAdapter(command)
                    reader.Fill(dt)
                    ' count(*) without GROUP BY always yields one row, so Rows(0) exists even when
                    ' nothing matches.
                    lblItemexpired.Text = dt.Rows(0)("Mycount").ToString()
                    lblItemexpired.BackColor = Color.Red
                    lblItemexpired.ForeColor = Color.Yellow
                    con.Close()
                End Using
            End Using
        Catch ex As Exception
            ' On failure the full exception text is shown and the label keeps its previous text
            ' and colours.
            MsgBox(ex.ToString)

        End Try

    End Sub

    Private Sub countsuppliervisited()
        nowdate = DCSApp.AppDate
        Dim connectionstring As String = SettingsConnectionString(My.Settings.SQLServerName, DCSApp.CompanyCode)
        Try
            Dim dt = New DataTable
            Using con = New SqlClient.SqlConnection(connectionstring)
                con.Open()
                ' Casting both sides to Date compares only the day and ignores time of day. This
                ' counts purchase rows, not distinct suppliers, so two invoices from one supplier
                ' add 2.
                Using command As New SqlClient.SqlCommand("select count(*) As totlcount from tblPurchase a, tblLedger b where a.LedgerId=b.LID And CAST( a.InvDate As Date ) =cast(@nowdate As Date)", con)
                    command.Parameters.Add("@nowdate", SqlDbType.DateTime).Value = nowdate
                    Dim reader As New SqlClient.SqlDataAdapter(command)
                    reader.Fill(dt)
                    lblSuppliervisted.Text = dt.Rows(0)("totlcount").ToString()
                    lblSuppliervisted.BackColor = Color.Red
                    lblSuppliervisted.ForeColor = Color.Yellow
                    con.Close()
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub btnSupplierVisited_Click(sender As Object, e As EventArgs) Handles btnSupplierVisited.Click
        Try
            ' Index 7 selects the visited-suppliers page before the grid is filled and the heading
            ' is set.
            Me.tbDataDisplay.SelectedIndex = 7
            Me.tbDataDisplay.Visible = True
            fillvisitedsupplshow()
            MstrDisplayType = "Visited Suppliers"
            lblDisplayHeading.Text = MstrDisplayType

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#Region "Supplier Visited"
    Private Function suppliervisitGrid() As DataTable
        Dim nowdate = DCSApp.AppDate
        ' Same join and day filter as countsuppliervisited, so a supplier appears once per
        ' matching invoice.
        Dim sqlquery = "Select b.LName, b.LAliasName, b.Address, b.Email, b.MobileNo, b.Area, b.Phone from tblPurchase a, " _
                                & "tblLedger b where a.LedgerId=b.LID And CAST( a.InvDate As Date ) =cast(@nowdate As Date);"
        Dim connectionstring As String = SettingsConnectionString(My.Settings.SQLServerName, DCSApp.CompanyCode)
        Using con = New SqlClient.SqlConnection(connectionstring)
            Using cmd = New SqlClient.SqlCommand(sqlquery, con)
                cmd.Parameters.Add("@nowdate", SqlDbType.DateTime).Value = nowdate
                Using da = New SqlClient.SqlDataAdapter(cmd)
                    Dim dt = New DataTable
                    da.Fill(dt)
                    Return dt
                End Using
            End Using
        End Using
    End Function
    Private Sub fillvisitedsupplshow()
        ' Each call runs the query again and binds a new DataTable, replacing the grid's previous
        ' rows.
        dgvVisitedSuppliers.DataSource = suppliervisitGrid()
    End Sub
#End Region
End Class
