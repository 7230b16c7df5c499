' Wipes the database's transactional data while keeping master records such as items and ledgers.
' ClearTransactions runs one fixed sequence of SQL statements through a single sqlControl
' instance, which empties sales, purchase, order, voucher, stock-journal, repacking and history
' tables and resets stored quantities and balances to zero. It then writes one 'Clear All' row to
' the mobile sync log. It returns True once the sequence has run.
Imports DotNet.Utilities
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports ZensaNo.DAL
Imports Google.Apis.Drive.v3
Imports Google.Apis.Services
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Upload
Imports Google.Apis.Requests
Imports Google.Apis.Auth.OAuth2
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports ZensaNo.Repository
Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    Private Function ClearTransactions() As Boolean
        Dim m_oConn As New sqlControl
        m_oConn.ShowExceptionAutomatically = False
        ' The wait cursor is shown for the whole run and restored just before returning.
        Me.Cursor = Cursors.WaitCursor
        m_oConn.Execute("TRUNCATE TABLE tblAndroidSales")
        m_oConn.Execute("TRUNCATE TABLE  tblAndroidSalesItem")
        m_oConn.Execute("TRUNCATE TABLE  tblorderandtest")
        m_oConn.Execute("TRUNCATE TABLE  tblAccVoucher")
        m_oConn.Execute("TRUNCATE TABLE  tblAccVoucherItem")
        m_oConn.Execute("TRUNCATE TABLE  tblitemStockbaserate")
        m_oConn.Execute("TRUNCATE TABLE  tblItemHistory")
        ' Item tables are emptied before their header tables so that header rows are no longer
        ' referenced when they are cleared.
        m_oConn.Execute("TRUNCATE TABLE  tblSalesItem")
        m_oConn.Execute("TRUNCATE TABLE  tblSales")
        ' SQL Server refuses TRUNCATE TABLE on a table that a foreign key references, whereas
        ' DELETE only needs the referencing rows to be gone, so each header table gets both
        ' statements.
        m_oConn.Execute("delete from  tblSales")
        m_oConn.Execute("TRUNCATE TABLE  tblPurchaseItem")
        m_oConn.Execute("TRUNCATE TABLE  tblPurchase")
        m_oConn.Execute("delete from  tblPurchase")
        m_oConn.Execute("TRUNCATE TABLE  tblPurchaseItem")
        m_oConn.Execute("TRUNCATE TABLE  tblPurchase")
        m_oConn.Execute("TRUNCATE TABLE  tblorderItem")
        m_oConn.Execute("TRUNCATE TABLE  tblorder")
        m_oConn.Execute("delete from  tblOrder")
        m_oConn.Execute("TRUNCATE TABLE  tblStockJournalItem")
        m_oConn.Execute("TRUNCATE TABLE  tblStockJournal")
        m_oConn.Execute("delete from  tblStockJournal")
        ' Stock rows are kept and only their quantity columns are zeroed, so item-stock records
        ' survive with nil stock.
        m_oConn.Execute("update tblItemStock set qty=0")
        m_oConn.Execute("update tblItemStock set Pieceqty=0")
        m_oConn.Execute("update tblItemStock set Packqty=0")
        m_oConn.Execute("update tblItemStock set Cartonqty=0")
        m_oConn.Execute("TRUNCATE TABLE  tblCashDeskdetails")
        m_oConn.Execute("TRUNCATE TABLE  tblAccVoucher")
        m_oConn.Execute("TRUNCATE TABLE  tblAccVoucherItem")
        m_oConn.Execute("TRUNCATE TABLE  tblBatchShift")
        m_oConn.Execute("TRUNCATE TABLE  tblvoucher")
        m_oConn.Execute("TRUNCATE TABLE  tblvoucher")
        ' Ledger accounts stay in place and only their opening and current balances are reset.
        m_oConn.Execute("update tblledger set opbalance=0")
        m_oConn.Execute("update tblledger set Currentbalance=0")

        m_oConn.Execute("TRUNCATE TABLE  tblstockavgPerDay")
        m_oConn.Execute("update tblledger set OpBalance=0")
        m_oConn.Execute("TRUNCATE TABLE  tblStockHistory")
        m_oConn.Execute("update tblItemMaster set Qty=0 ")
        m_oConn.Execute("TRUNCATE TABLE  tblBoardRateMaster")
        m_oConn.Execute("TRUNCATE TABLE  tblBoardRateDetail")
        m_oConn.Execute("TRUNCATE TABLE  tblCurrencyDetail")
        m_oConn.Execute("TRUNCATE TABLE  tblccardledger")
        m_oConn.Execute("TRUNCATE TABLE  tblrepackingItem")
        m_oConn.Execute("TRUNCATE TABLE  tblrepacking")
        m_oConn.Execute("Delete from  tblrepacking")
        ' Every sync-status row is removed except the 'NexeraUpload' entries, and then a single
        ' 'Clear All' marker with action '3Delete' and zero voucher type and reference is added.
        m_oConn.Execute("delete from tblmobileSyncStatus where tableName<>'NexeraUpload'")
        m_oConn.Execute("Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus) values ('Clear All','Changed',getdate(),getdate(),'3Delete',0 ,0, 1) ")
        m_oConn.Execute("TRUNCATE TABLE  tblSalesItemPrv")

        m_oConn.Execute("TRUNCATE TABLE  tblSalesPrv")
        m_oConn.Execute("TRUNCATE TABLE  tbluserLog")
        m_oConn.Execute("TRUNCATE TABLE  tblPurchaseItemPrv")

        m_oConn.Execute("TRUNCATE TABLE  tblPurchasePrv")

        Me.Cursor = Cursors.Default
        Return True
    End Function

End Class
