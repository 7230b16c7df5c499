' Installs or removes five SQL Server triggers that log changes to user, order, ledger, voucher
' and item-history tables into tblmobileSyncStatus, and handles several settings-form controls:
' colour pickers, a colour reset link, backup-folder browsers and double-click unlocks of two
' toggles. AddRemoveMobileSyncTriggers sends every DDL statement through one sqlControl instance.
' When adding, each trigger is dropped and then created again, so the create does not clash with
' an older definition of the same name. All triggers write to the same log table, told apart by
' TableName ('User', 'Order', 'Accounts', 'Sales', 'Purchase', 'StockJournal', 'Stock'), with
' RefId, VchTypeId, ItemId and Action naming the changed record. The remaining handlers only
' change control state or show modal dialogs.
Imports DBHelper
Partial Public Class frmsettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the sync triggers when blnadd is True and drops them when it is False. Each trigger
    ''' fires once per INSERT, UPDATE or DELETE statement rather than once per row, so the SQL
    ''' inside reads the INSERTED and DELETED pseudo-tables, which can hold many rows.
    ''' </summary>
    Public Sub AddRemoveMobileSyncTriggers(ByVal blnadd As Boolean)
        ' If a statement raises an error, execution continues with the next one. A drop of a
        ' trigger that does not exist yet therefore does not stop the create that follows, and one
        ' failed create does not prevent the others.
        On Error Resume Next
        Dim sqlConn As New sqlControl
        sqlConn.ShowExceptionAutomatically = False

        Me.Cursor = Cursors.WaitCursor
        If blnadd = True Then

            ' CREATE TRIGGER fails when a trigger of that name already exists, so each create is
            ' preceded by a drop.
            sqlConn.Execute("drop trigger [dbo].[TrgMobileSyncStatusUser]")
            ' Keeps a single 'User' row. It counts the existing rows, inserts one if there are
            ' none, and otherwise stamps Status, ActionDate and ActionTime on it. Only the fact
            ' that the user table changed is recorded, not which user, and no Action or SyncStatus
            ' is set.
            sqlConn.Execute("Create trigger [dbo].[TrgMobileSyncStatusUser] on [dbo].[tblUserMaster] " &
            " for insert , update, Delete " &
            " as  " &
            "  declare @rows as int  " &
                 "  select  @rows = count(*) from tblmobileSyncStatus where TableName = 'User' " &
            " if @rows = 0  " &
                " begin " &
            " Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime ) values ('User','Changed',getdate(),getdate()) " &
            " end " &
            " else " &
            " begin " &
            " Update tblmobileSyncStatus set  Status='Changed', ActionDate=getdate(), ActionTime=getdate() where TableName='User' " &
            " end")

            sqlConn.Execute("drop trigger [TrgMobileSyncStatusOrder]")
            ' @Action comes from the pseudo-tables: rows in both INSERTED and DELETED give
            ' '2Update', only INSERTED '1Insert', only DELETED '3Delete'. A statement that touches
            ' no rows leaves @Action NULL and writes nothing. Keys are DISTINCT InvID/VchTypeId
            ' pairs, so updating three rows of invoice 10 with voucher type 2 yields one key.
            ' Updates are upserted by RefId, VchTypeId and Action, while inserts and deletes
            ' always append. Inserting and then deleting invoice 10 therefore leaves two rows,
            ' '1Insert' and '3Delete'.
            sqlConn.Execute("create trigger [dbo].[TrgMobileSyncStatusOrder] on [dbo].[tblOrder] " &
            " for insert , update, Delete  " &
            " as  " &
            "  declare @rows as int  " &
            " Declare @refId as Int " &
            " Declare @VchTypeID as Int " &
            " DECLARE @Action as char(10)               " &
            " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)       " &
            " AND EXISTS(SELECT * FROM DELETED)        " &
            " THEN '2Update'    " &
            " WHEN EXISTS(SELECT * FROM INSERTED)      " &
            " THEN '1Insert'    " &
            " WHEN EXISTS(SELECT * FROM DELETED)        " &
            " THEN '3Delete'  " &
            "	    END) " &
            " Declare @Keys table (RefId int, VchTypeId int) " &
            "  if @Action = '2Update' or @Action = '1Insert'" &
             " begin" &
            " Insert into @Keys (RefId, VchTypeId) Select distinct InvID , VchTypeId from Inserted " &
             " End " &
             " if @Action = '3Delete'   " &
            " begin " &
            " Insert into @Keys (RefId, VchTypeId) Select distinct InvID , VchTypeId from DELETED " &
             " End " &
            " if @Action = '2Update'  " &
            " begin " &
             " Update s set  Status='Changed', ActionDate=getdate(), ActionTime=getdate(),SyncStatus= 1 from tblmobileSyncStatus s join @Keys k on s.refid = k.RefId and s.VchTypeID = k.VchTypeId where s.TableName='Order' and s.Action = @Action " &
            " Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus ) Select 'Order','Changed',getdate(),getdate(),@Action,k.VchTypeId , k.RefId ,1 from @Keys k where not exists (Select * from tblmobileSyncStatus s where s.TableName = 'Order' and s.refid = k.RefId and s.VchTypeID = k.VchTypeId and s.Action = @Action) " &
             " end" &
             " if  @Action = '1Insert' or  @Action = '3Delete'  " &
             " begin " &
             " Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus ) Select 'Order','Changed',getdate(),getdate(),@Action,VchTypeId , RefId ,1 from @Keys " &
             " end ")

            sqlConn.Execute("drop trigger [TrgMobileSyncStatusLedger]")
            ' Every affected Lid except 0 is logged with Action '2Update', whatever the statement
            ' was, so inserts and deletes look the same as edits. Existing 'Accounts' rows for
            ' those Lids are updated first. The insert then adds only Lids that still have no row,
            ' and DISTINCT stops a statement that lists the same Lid twice from creating two rows.
            sqlConn.Execute("create trigger [dbo].[TrgMobileSyncStatusLedger] on [dbo].[tblLedger] " &
            " for insert , update, Delete  " &
            " as  " &
            "  declare @rows as int " &
            " declare @Lid as int  " &
            " DECLARE @Action as char(10)               " &
            " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)       " &
            " AND EXISTS(SELECT * FROM DELETED)        " &
            " THEN '2Update'    " &
            " WHEN EXISTS(SELECT * FROM INSERTED)      " &
            " THEN '1Insert'    " &
            " WHEN EXISTS(SELECT * FROM DELETED)        " &
            " THEN '3Delete'  " &
            "	    END) " &
            " Declare @Lids table (Lid int) " &
            "  if @Action = '2Update' or @Action = '1Insert'" &
             " begin" &
            " Insert into @Lids (Lid) Select Lid from Inserted " &
             " End " &
             " if @Action = '3Delete'   " &
            " begin " &
            " Insert into @Lids (Lid) Select Lid from DELETED " &
             " End  " &
             " Update tblmobileSyncStatus set  Status='Changed', ActionDate=getdate(), ActionTime=getdate() ,SyncStatus = 1 ,Action='2Update'    where TableName='Accounts' and refId in (Select Lid from @Lids where Lid <> 0) " &
             " Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime,Action , RefId,SyncStatus ) Select distinct 'Accounts','Changed',getdate(),getdate(),'2Update',l.Lid,1 from @Lids l where l.Lid <> 0 and not exists (Select * from tblmobileSyncStatus s where s.TableName = 'Accounts' and s.refId = l.Lid) ")

            sqlConn.Execute("drop trigger [TrgMobileSyncStatusVoucher]")
            ' Flags both ledger accounts of each voucher. An update fills @Lids from INSERTED and
            ' from DELETED. For example, a voucher with debit ledger 4 whose credit ledger moves
            ' from 7 to 9 gives 4, 9, 4, 7, so both the old and the new credit account are
            ' flagged. UNION removes duplicates only within each of the two inserts, and the IN
            ' test and DISTINCT collapse the repeated 4 into one 'Accounts' row.
            sqlConn.Execute("create trigger [dbo].[TrgMobileSyncStatusVoucher] on [dbo].[tblVoucherMaster] " &
            " for insert , update, Delete  " &
            " as  " &
            "  declare @rows as int " &
            " declare @rows1 as int " &
            " Declare @CRLid as Int " &
            " Declare @DRLid as Int " &
            " DECLARE @Action as char(10)               " &
            " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)       " &
            " AND EXISTS(SELECT * FROM DELETED)        " &
            " THEN '2Update'    " &
            " WHEN EXISTS(SELECT * FROM INSERTED)      " &
            " THEN '1Insert'    " &
            " WHEN EXISTS(SELECT * FROM DELETED)        " &
            " THEN '3Delete'  " &
            "	    END) " &
            " Declare @Lids table (Lid int) " &
            "  if @Action = '2Update' or @Action = '1Insert'" &
             " begin" &
            " Insert into @Lids (Lid) Select DrLid from Inserted union Select CRLid from Inserted " &
             " End " &
             " if @Action = '3Delete' or @Action = '2Update'  " &
            " begin " &
            " Insert into @Lids (Lid) Select DrLid from DELETED union Select CRLid from DELETED " &
             " End  " &
             " Update tblmobileSyncStatus set  Status='Changed', ActionDate=getdate(), ActionTime=getdate() ,SyncStatus = 1 ,Action='2Update'    where TableName='Accounts' and refId in (Select Lid from @Lids where Lid <> 0) " &
             " Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime,Action , RefId,SyncStatus ) Select distinct 'Accounts','Changed',getdate(),getdate(),'2Update',l.Lid,1 from @Lids l where l.Lid <> 0 and not exists (Select * from tblmobileSyncStatus s where s.TableName = 'Accounts' and s.refId = l.Lid) " &
             " ")

            sqlConn.Execute("drop trigger [TrgMobileSyncStatusStock]")
            ' The scalar SELECT puts refID, VchTypeId and ItemID into single variables, so a
            ' statement touching several rows records one refId/VchTypeId pair from them, while
            ' @Items keeps every ItemID. The tblvchtype parentid of that voucher type picks the
            ' TableName: 1 or 3 give 'Sales'; 2, 4 or 13 give 'Purchase'; 1005, 16, 5, 6, 17, 41
            ' or 20 give 'StockJournal'; any other value writes no document entry. Updates upsert
            ' by refid, VchTypeID and Action, while inserts and deletes append. Finally, each
            ' nonzero ItemID gets one 'Stock' row, updated or inserted, with no Action.
            sqlConn.Execute("Create trigger [dbo].[TrgMobileSyncStatusStock] on [dbo].[tblItemHistory] " &
            " for insert , update, Delete  " &
            " as  " &
            "  declare @rows as int   " &
            " declare @rows1 as int " &
            " Declare @refId as Int " &
            " Declare @VchTypeID as Int " &
            " Declare @ItemID as Int " &
            " Declare @ParentID as Int " &
            " Declare @Items table (ItemID int) " &
            " DECLARE @Action as char(10)               " &
            " SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)       " &
            " AND EXISTS(SELECT * FROM DELETED)        " &
            " THEN '2Update'    " &
            " WHEN EXISTS(SELECT * FROM INSERTED)      " &
            " THEN '1Insert'    " &
            " WHEN EXISTS(SELECT * FROM DELETED)        " &
            " THEN '3Delete'  " &
            "	    END) " &
            "  if @Action = '2Update' or @Action = '1Insert'" &
             " begin" &
            " Select @refId = refID , @VchTypeID = VchTypeId, @ItemID =ItemID  from Inserted " &
            " Insert into @Items (ItemID) Select ItemID from Inserted " &
             " End " &
             " if @Action = '3Delete'   " &
            " begin " &
            " Select @refId = refID , @VchTypeID = VchTypeId, @ItemID =ItemID from DELETED " &
            " Insert into @Items (ItemID) Select ItemID from DELETED " &
             " End " &
             " Select @ParentID = parentid from tblvchtype  where vchtypeid =@vchtypeid " &
             " If @ParentId = 1 or  @ParentId = 3 " &
             " Begin " &
             " if @Action = '2Update' " &
             " Begin " &
             " select  @rows = count(*) from tblmobileSyncStatus where TableName ='Sales'  and refid = @refId and  VchTypeID = @VchTypeId and Action = @Action    " &
             " if @rows = 0  " &
              " begin " &
              "     Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus) values ('Sales','Changed',getdate(),getdate(),@Action,@VchtypeId , @RefId , 1) " &
              "     End " &
              "     Else        " &
              "         begin " &
              "     Update tblmobileSyncStatus set  Status='Changed',SyncStatus = 1 ,  ActionDate=getdate(), ActionTime=getdate()  where TableName='Sales' and refid = @refId and  VchTypeID = @VchTypeId and Action = @Action       " &
              "     End       " &
              "     End " &
              " if  @Action = '1Insert' or  @Action = '3Delete'  " &
              " Begin  " &
              "     Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus) values ('Sales','Changed',getdate(),getdate(),@Action,@VchtypeId , @RefId , 1) " &
              "     End " &
              "End " &
              " If @ParentId = 2 or  @ParentId = 4 or   @ParentId = 13 " &
              " Begin  " &
              " if @Action = '2Update' " &
              " Begin " &
              " select  @rows = count(*) from tblmobileSyncStatus where TableName ='Purchase'  and refid = @refId and  VchTypeID = @VchTypeId and Action = @Action    " &
              " if @rows = 0  " &
              "  begin " &
              "     Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus) values ('Purchase','Changed',getdate(),getdate(),@Action,@VchtypeId , @RefId , 1) " &
              "     End " &
              "     Else        " &
              "         begin " &
              "     Update tblmobileSyncStatus set  Status='Changed',SyncStatus = 1 ,  ActionDate=getdate(), ActionTime=getdate()  where TableName='Purchase' and refid = @refId and  VchTypeID = @VchTypeId and Action = @Action       " &
              "     End       " &
              "     End " &
              " if  @Action = '1Insert' or  @Action = '3Delete'  " &
              " Begin  " &
              "     Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus) values ('Purchase','Changed',getdate(),getdate(),@Action,@VchtypeId , @RefId , 1) " &
              "     End" &
              " End " &
              " If @ParentId = 1005 or  @ParentId = 16 or  @ParentId = 5 or  @ParentId = 6 or  @ParentId = 17 or  @ParentId = 41 or  @ParentId = 20" &
              " Begin  " &
              " if @Action = '2Update' " &
              " Begin " &
              " select  @rows = count(*) from tblmobileSyncStatus where TableName ='StockJournal'  and refid = @refId and  VchTypeID = @VchTypeId and Action = @Action    " &
              " if @rows = 0  " &
              "  begin " &
              "     Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus) values ('StockJournal','Changed',getdate(),getdate(),@Action,@VchtypeId , @RefId , 1) " &
              "     End " &
              "     Else        " &
              "         begin " &
              "     Update tblmobileSyncStatus set  Status='Changed',SyncStatus = 1 ,  ActionDate=getdate(), ActionTime=getdate()  where TableName='StockJournal' and refid = @refId and  VchTypeID = @VchTypeId and Action = @Action       " &
              "     End       " &
              "     End  " &
              " if  @Action = '1Insert' or  @Action = '3Delete'  " &
              " Begin  " &
              "    Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, Action ,VchTypeId,RefId,SyncStatus) values ('StockJournal','Changed',getdate(),getdate(),@Action,@VchtypeId , @RefId , 1) " &
              "     End " &
              " End " &
            "     Update tblmobileSyncStatus set  Status='Changed',SyncStatus = 1 ,  ActionDate=getdate(), ActionTime=getdate()  where TableName='Stock'  and ItemId in (Select ItemID from @Items where ItemID <> 0)       " &
            "     Insert into tblmobileSyncStatus (TableName, Status, ActionDate, ActionTime, SyncStatus,Itemid) Select distinct 'Stock','Changed',getdate(),getdate(), 1,i.ItemID from @Items i where i.ItemID <> 0 and not exists (Select * from tblmobileSyncStatus s where s.TableName = 'Stock' and s.ItemId = i.ItemID) " &
            " ")
        Else
            ' Removal drops all five triggers, and On Error Resume Next lets the rest go ahead
            ' when one is already gone. Rows already written to tblmobileSyncStatus are left as
            ' they are.
            sqlConn.Execute("drop trigger [TrgMobileSyncStatusOrder]")
            sqlConn.Execute("drop trigger [TrgMobileSyncStatusLedger]")
            sqlConn.Execute("drop trigger [TrgMobileSyncStatusVoucher]")
            sqlConn.Execute("drop trigger [TrgMobileSyncStatusStock]")
            sqlConn.Execute("drop trigger [TrgMobileSyncStatusUser]")
        End If


    End Sub

    ''' <summary>
    ''' Opens the colour palette preloaded with the label's current colour. After the modal dialog
    ''' closes, it copies frmColorPallete.MYColor.BackColor back to the label, whichever way the
    ''' dialog was closed. Any exception is swallowed, and the label keeps its colour if the failure
    ''' happens before the assignment.
    ''' </summary>
    Private Sub lblwindowBlackColor_Click(sender As System.Object, e As System.EventArgs) Handles lblwindowBlackColor.Click
        Try
            frmColorPallete.SHOWwITHcOLOR(lblwindowBlackColor.BackColor)
            frmColorPallete.ShowDialog()
            lblwindowBlackColor.BackColor = frmColorPallete.MYColor.BackColor
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same palette round trip as above, for the contrast background label.
    ''' </summary>
    Private Sub lblContrastBackColor_Click(sender As System.Object, e As System.EventArgs) Handles lblContrastBackColor.Click
        Try
            frmColorPallete.SHOWwITHcOLOR(lblContrastBackColor.BackColor)
            frmColorPallete.ShowDialog()
            lblContrastBackColor.BackColor = frmColorPallete.MYColor.BackColor
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wired to lblTitleBarColor despite the handler's name, and follows the same palette round
    ''' trip.
    ''' </summary>
    Private Sub lblTitleBar_Click(sender As System.Object, e As System.EventArgs) Handles lblTitleBarColor.Click
        Try
            frmColorPallete.SHOWwITHcOLOR(lblTitleBarColor.BackColor)
            frmColorPallete.ShowDialog()
            lblTitleBarColor.BackColor = frmColorPallete.MYColor.BackColor
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same palette round trip, for the button-hover colour label.
    ''' </summary>
    Private Sub lblButtonHover_Click(sender As System.Object, e As System.EventArgs) Handles lblButtonHover.Click
        Try
            frmColorPallete.SHOWwITHcOLOR(lblButtonHover.BackColor)
            frmColorPallete.ShowDialog()
            lblButtonHover.BackColor = frmColorPallete.MYColor.BackColor
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the four colour labels to fixed defaults. This handler changes only the labels and
    ''' persists nothing.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        lblButtonHover.BackColor = Color.FromArgb(5, 240, 240)
        lblTitleBarColor.BackColor = Color.LightGray
        lblwindowBlackColor.BackColor = Color.White
        lblContrastBackColor.BackColor = Color.PowderBlue
    End Sub

    ''' <summary>
    ''' A blank text box is filled with the Backups folder under the application directory before
    ''' the dialog opens, so an application in D:\Acc starts the dialog at D:\Acc\Backups. The text
    ''' box keeps that default even if the user cancels. Exceptions are reported in an information
    ''' box titled with My.Settings.MainProductName.
    ''' </summary>
    Private Sub btnbrowsebackup2_Click(sender As System.Object, e As System.EventArgs) Handles btnbrowsebackup2.Click
        Try
            Dim objFolderDlg As New FolderBrowserDialog
            If Trim(txtBackupPath2.Text) = "" Then
                txtBackupPath2.Text = My.Application.Info.DirectoryPath.ToString + "\Backups"
            End If
            objFolderDlg.SelectedPath = txtBackupPath2.Text
            objFolderDlg.ShowNewFolderButton = True
            ' Only an OK result replaces the text box value. ShowNewFolderButton lets the user
            ' create the target folder from inside the dialog.
            If objFolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtBackupPath2.Text = objFolderDlg.SelectedPath
                Dim objRootFolder As Environment.SpecialFolder = objFolderDlg.RootFolder
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same default-then-browse flow as btnbrowsebackup2_Click, applied to txtBackupPath3.
    ''' </summary>
    Private Sub btnbrowsebackup3_Click(sender As System.Object, e As System.EventArgs) Handles btnbrowsebackup3.Click
        Try
            Dim objFolderDlg As New FolderBrowserDialog
            objFolderDlg.ShowNewFolderButton = True
            If Trim(txtBackupPath3.Text) = "" Then
                txtBackupPath3.Text = My.Application.Info.DirectoryPath.ToString + "\Backups"
            End If
            objFolderDlg.SelectedPath = txtBackupPath3.Text
            If objFolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtBackupPath3.Text = objFolderDlg.SelectedPath
                Dim objRootFolder As Environment.SpecialFolder = objFolderDlg.RootFolder
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same default-then-browse flow, applied to txtBackupPath4.
    ''' </summary>
    Private Sub btnbrowsebackup4_Click(sender As System.Object, e As System.EventArgs) Handles btnbrowsebackup4.Click
        Try
            Dim objFolderDlg As New FolderBrowserDialog
            objFolderDlg.ShowNewFolderButton = True
            If Trim(txtBackupPath4.Text) = "" Then
                txtBackupPath4.Text = My.Application.Info.DirectoryPath.ToString + "\Backups"
            End If
            objFolderDlg.SelectedPath = txtBackupPath4.Text
            If objFolderDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtBackupPath4.Text = objFolderDlg.SelectedPath
                Dim objRootFolder As Environment.SpecialFolder = objFolderDlg.RootFolder
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub lblBarcodeEnable_Click(sender As System.Object, e As System.EventArgs) Handles lblBarcodeEnable.Click

    End Sub

    ''' <summary>
    ''' Double-clicking the label enables the tgsBarCode toggle and leaves its checked state
    ''' unchanged.
    ''' </summary>
    Private Sub lblBarcodeEnable_DoubleClick(sender As Object, e As System.EventArgs) Handles lblBarcodeEnable.DoubleClick

        tgsBarCode.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on every change, whether the toggle is switched on or off. It passes the warning text
    ''' to NotifyIcon with 5000 as the third argument.
    ''' </summary>
    Private Sub tgsUnicodeAutoConvert_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles tgsUnicodeAutoConvert.CheckedChanged
        NotifyIcon("Language warning", "Please enable system language pack and google desktop translator ", 5000)
    End Sub

    Private Sub dgvSettings_CellBorderStyleChanged(sender As System.Object, e As System.EventArgs) Handles dgvSettings.CellBorderStyleChanged

    End Sub

    ''' <summary>
    ''' Double-clicking the label enables the tgsExpiry toggle without changing its checked state.
    ''' </summary>
    Private Sub lblExpiry_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lblExpiry.DoubleClick

        tgsExpiry.Enabled = True
    End Sub
End Class
