' Empties the transaction tables and most master tables of the connected database by running a
' long fixed sequence of SQL statements through the shared cn object, each in its own Try block.
' Failures are reported in two ways: a statement that cn.Execute reports through cn.Exception is
' logged with the text held in cn.QueryString, while an exception that is thrown is logged and
' shown in a message box. Every step is isolated and no transaction is opened here, so one failed
' statement leaves earlier deletes committed and later ones are still attempted. The order
' matters, because later filters on tblledger and tblHSNCode read tables that earlier steps
' cleared.
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Reporting.WinForms

Partial Public Class frmDataMigration
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The statements run one after another. cn.Execute is called synchronously, so the deletes run
    ''' on the calling thread and only the logging of a reported failure is awaited. The function
    ''' returns no result or success flag, so callers learn of problems only through the log and the
    ''' message boxes.
    ''' </summary>
    Private Async Function fnClearTransation() As Task

        ' Voucher master rows go first. The tblledger cleanup further down reads tblvouchermaster,
        ' and once this table is empty its NOT IN filters spare no ledger rows.
        Try
            cn.Execute(" delete from tblVoucherMaster ")
            ' An empty cn.Exception means the statement succeeded. Otherwise the error text is
            ' logged together with the statement from cn.QueryString in brackets, for example
            ' "message [ delete from tblVoucherMaster ]".
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            ' This path covers exceptions that escape cn.Execute itself. The message is logged and
            ' also shown in an information box, and execution then moves on to the next block.
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Each table whose name ends in Item is cleared just before the table whose name it
            ' extends, here tblSalesItem before tblSales. If the schema links item rows to a
            ' header, those rows then do not block the header delete.
            cn.Execute("Delete from tblSalesItem")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblSales")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblPurchaseItem")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblPurchase")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblPurchaseItem")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblPurchase")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblorderItem")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblorder")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Stock journal lines and headers follow the same item-then-header order as sales,
            ' purchases and orders.
            cn.Execute("Delete from tblStockJournalItem")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblStockJournal")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Item base-rate and history rows are removed here, ahead of the stock reset and well
            ' before tblItemMaster is cleared.
            cn.Execute("Delete from tblItemStockBaseRate")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblItemHistory")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Sets qty to 0 on every tblItemStock row, since there is no WHERE clause. The rows
            ' themselves are deleted later in the sequence, so if that later delete fails the
            ' remaining stock rows still read zero.
            cn.Execute("update tblItemStock set qty=0")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblItemStockBaseRate")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("Delete from tblItemHistory")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Cash desk details have no filter, so every row is removed.
            cn.Execute("delete from tblCashDeskdetails")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Accounting voucher items and then vouchers are cleared before the ledger cleanup
            ' below.
            cn.Execute("delete from tblAccVoucherItem ")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Try
            cn.Execute("delete from tblAccVoucher ")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Deletes ledgers with LID above 1000 unless a voucher master row still names them as
            ' drlid or crlid, and keeps every ledger with LID 1000 or below. isnull turns null ids
            ' into 0 because a NULL inside a NOT IN list makes the test unknown for every row, and
            ' then nothing would be deleted. Example: with tblVoucherMaster emptied at the start,
            ' LID 1500 is deleted and LID 900 is kept. Had that first delete failed and a voucher
            ' still held drlid 1500, ledger 1500 would stay.
            cn.Execute("delete from tblledger where LID>1000 and lid not in (select isnull(drlid,0) from tblvouchermaster) and lid not in (select isnull(crlid,0) from tblvouchermaster)")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Groups with AccountGroupID of 100 or below are kept. For example, ID 100 stays and
            ' ID 101 is deleted.
            cn.Execute("delete from tblAccountGroup where AccountGroupID>100")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Stock rows are deleted before tblItemMaster, matching the item-before-owner order
            ' used for the transaction tables.
            cn.Execute("Delete from tblItemStock")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Keeps agents with agentID 1 or below. Units and cost centres further down use the
            ' same cutoff of 1 on UnitID and CCID.
            cn.Execute("Delete from tblagent where agentID>1")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Every item master row is removed, with none of the ID thresholds used for agents,
            ' units, ledgers and groups.
            cn.Execute("delete from tblItemMaster ")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            cn.Execute("delete from tblUnit where UnitID>1")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try

            ' Runs after the ledger delete, so the subquery sees only the surviving ledger rows
            ' and keeps the HSN detail rows whose hsnid one of them uses. isnull again keeps NULL
            ' out of the list, because a ledger with no hsnid contributes 0. Example: if the
            ' surviving ledgers use hsnid 5 and NULL, the list is 5 and 0, so detail rows with
            ' hsnid 7 are deleted and those with 5 stay.
            cn.Execute("Delete from tblHSNCodeDetail where hsnid not in (select distinct isnull(hsnid,0) from tblledger)")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try

            ' Uses the same filter as the detail delete just above, so a kept HSN code keeps its
            ' detail rows and a removed code loses them.
            cn.Execute("Delete from tblHSNCode where hsnid not in (select distinct isnull(hsnid,0) from tblledger)")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Tax classes, manufacturers and categories are emptied entirely, after the item
            ' master rows that might refer to them are already gone.
            cn.Execute("Delete from tblTaxClass ")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Try

            cn.Execute("delete from tblManufacturer ")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Try

            cn.Execute("delete from tblcategories ")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Try

            cn.Execute("delete from tblcostcentre where CCID > 1 ")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try

            ' tblArea is the last step and is emptied with no filter. After it the function
            ' returns without reporting how many steps failed.
            cn.Execute("Delete from tblArea")
            If cn.Exception <> "" Then
                Await AddLog(cn.Exception + " [" + cn.QueryString + "]", True)
            End If
        Catch ex As Exception
            AddLog(ex.Message, True)
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

End Class
