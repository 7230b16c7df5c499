' Installs SQL Server audit triggers that write a user-log entry when rows of a transaction table
' change, and removes one such trigger. Each creator escapes the table name, drops any trigger of
' the same name and creates a fresh one on dbo.tbl plus that name. The trigger works out whether
' the statement inserted, updated or deleted rows, reads invoice fields from the affected rows,
' looks up the voucher type and user, and passes a text summary to dbo.fnInsertUserLog. Each
' method uses its own sqlControl with errors suppressed, so a failing statement is skipped and the
' next one still runs.
Imports System.Data.SqlClient

Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the trigger that either creator would build for the name "Sales", i.e.
    ''' [dbo].[Trg_SalesUserLog]; if it does not exist, the error is skipped.
    ''' </summary>
    Private Sub Transationlogtrigger()
        On Error Resume Next
        Dim sql As New sqlControl
        ' With On Error Resume Next, this keeps a failed drop or create from interrupting the
        ' caller.
        sql.ShowExceptionAutomatically = False
        sql.Execute(" Drop trigger [dbo].[Trg_SalesUserLog]  ")
    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns Object and never sets a value; callers get
    ''' Nothing.
    ''' </summary>
    Private Function CreateTransationTrigger(TableName As String)
        On Error Resume Next
        Dim sql As New sqlControl
        sql.ShowExceptionAutomatically = False
        ' Doubling closing brackets keeps the whole name inside the [ ] delimited identifiers; for
        ' example "a]b" becomes "a]]b", which SQL Server reads back as a]b.
        TableName = Replace(TableName, "]", "]]")
        ' The drop comes first because CREATE TRIGGER fails when a trigger of that name already
        ' exists; on a first install the drop fails and is skipped. For "Sales" this targets
        ' [dbo].[Trg_SalesUserLog] on [dbo].[tblSales].
        sql.Execute("Drop trigger [dbo].[Trg_" & TableName & "UserLog]  ")
        ' An UPDATE fills both inserted and deleted, so U is tested first; an INSERT fills only
        ' inserted (I), a DELETE only deleted (D); a statement touching no rows leaves @Action
        ' NULL and logs nothing. Variables are assigned from the pseudo-table, so a multi-row
        ' statement logs one row's values in one call. The table needs InvId, InvNo, BillAmt, MOP,
        ' VchTypeId, UserID, SystemName, LastUpdateDate and LastUpdateTime columns, or the create
        ' fails silently. MOP is coalesced to empty, but a NULL InvNo or unmatched VchTypeId makes
        ' the text NULL under default CONCAT_NULL_YIELDS_NULL.
        sql.Execute("Create trigger [dbo].[Trg_" & TableName & "UserLog]  ON  [dbo].[tbl" & TableName & "] for Insert,update,Delete  as  " &
                     "  Declare @InvId int     Declare @InvNo varchar(100)      Declare @BillAmount Float     Declare @MOP Varchar(50)     Declare @VchTypeId Int     Declare @ParentVchTypeId Int      Declare @VchType Varchar(50)      Declare @Action as char(1)        Declare @UserID int       Declare @Systemname Varchar(50)      Declare @Lastdate Datetime        Declare @Lasttime Datetime        Declare @Username Varchar(50)       Declare @NewData Varchar(500)     Declare @ActionDescription varchar(500)      Declare @UniqueFiledValue varchar(100)        SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)                                                                    AND EXISTS(SELECT * FROM DELETED)                                  THEN 'U'       				                                 WHEN EXISTS(SELECT * FROM INSERTED)          THEN 'I'            WHEN EXISTS(SELECT * FROM DELETED)     THEN 'D'           END)       if @Action = 'U' or @Action = 'I'             begin  Select @InvId = InvId   , @InvNo =InvNo,@BillAmount = BillAmt,@MOP = isnull(MOP,''),@VchTypeId =VchTypeId,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED        select @Username = username from tbluserMaster where userID = @UserId       select @ParentVchTypeId = ParentID , @VchType = Vchtype  from tblVchType  where VchTypeId = @VchTypeId       End    if @Action = 'D'           begin			   				    Select @InvId = InvId , @InvNo =InvNo,@BillAmount = BillAmt,@MOP = isnull(MOP,''),@VchTypeId =VchTypeId,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted        select @Username = username from tbluserMaster where userID = @UserId       		 select @ParentVchTypeId = ParentID , @VchType = Vchtype  from tblVchType  where VchTypeId = @VchTypeId       set @NewData = ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))      Set @ActionDescription = 'Deleted ' + @VchType  + ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))    			     exec fnInsertUserLog  @NewData ,'Delete',@ActionDescription, @VchTypeId  , @ParentVchTypeId,  @invno   ,@InvId , @UserID ,@Systemname,@VchType     End    if @Action = 'I'       begin       set @NewData = ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))      Set @ActionDescription = 'Inserted New  ' + @VchType  + ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))    exec dbo.fnInsertUserLog  @NewData ,'Insert',@ActionDescription, @VchTypeId  , @ParentVchTypeId,  @invno   ,@InvId , @UserID ,@Systemname,@VchType     End    if @Action = 'U'        begin       set @NewData = ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))      Set @ActionDescription = 'Updated ' + @VchType  + ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))    exec dbo.fnInsertUserLog  @NewData ,'Update',@ActionDescription, @VchTypeId  , @ParentVchTypeId,  @invno   ,@InvId , @UserID ,@Systemname,@VchType     End   ")

    End Function
    ''' <summary>
    ''' Builds a trigger with the same name as CreateTransationTrigger, so calling one replaces the
    ''' other's trigger on that table.
    ''' </summary>
    Private Function CreateTransationTriggerWoDelete(TableName As String)
        On Error Resume Next
        Dim sql As New sqlControl
        sql.ShowExceptionAutomatically = False
        ' Escaped the same way as in CreateTransationTrigger, so both methods derive the identical
        ' trigger name from the same input.
        TableName = Replace(TableName, "]", "]]")
        sql.Execute("Drop trigger [dbo].[Trg_" & TableName & "UserLog]  ")
        ' Declared for Insert and update only, so deleting rows from this table writes no log
        ' entry. Example: inserting a row with InvId 5, InvNo "S1", MOP NULL and BillAmt 250 makes
        ' @NewData " InvId : 5 Inv No:  S1 MOP:  Bill amount : 250", logged with action 'Insert'
        ' and a description starting "Inserted New  " plus the voucher type name.
        sql.Execute("Create trigger [dbo].[Trg_" & TableName & "UserLog]  ON  [dbo].[tbl" & TableName & "] for Insert,update  as  " &
                     "  Declare @InvId int     Declare @InvNo varchar(100)      Declare @BillAmount Float     Declare @MOP Varchar(50)     Declare @VchTypeId Int     Declare @ParentVchTypeId Int      Declare @VchType Varchar(50)      Declare @Action as char(1)        Declare @UserID int       Declare @Systemname Varchar(50)      Declare @Lastdate Datetime        Declare @Lasttime Datetime        Declare @Username Varchar(50)       Declare @NewData Varchar(500)     Declare @ActionDescription varchar(500)      Declare @UniqueFiledValue varchar(100)        SET @Action = (CASE WHEN EXISTS(SELECT *  FROM INSERTED)                                                                    AND EXISTS(SELECT * FROM DELETED)                                  THEN 'U'       				                                 WHEN EXISTS(SELECT * FROM INSERTED)          THEN 'I'            WHEN EXISTS(SELECT * FROM DELETED)     THEN 'D'           END)       if @Action = 'U' or @Action = 'I'             begin  Select @InvId = InvId   , @InvNo =InvNo,@BillAmount = BillAmt,@MOP = isnull(MOP,''),@VchTypeId =VchTypeId,@UserID=UserID  , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime  from  INSERTED        select @Username = username from tbluserMaster where userID = @UserId       select @ParentVchTypeId = ParentID , @VchType = Vchtype  from tblVchType  where VchTypeId = @VchTypeId       End    if @Action = 'D'           begin			   				    Select @InvId = InvId , @InvNo =InvNo,@BillAmount = BillAmt,@MOP = isnull(MOP,''),@VchTypeId =VchTypeId,@UserID=UserID   , @Systemname = SystemName , @Lastdate = LastUpdateDate , @Lasttime = LastUpdateTime   from  Deleted        select @Username = username from tbluserMaster where userID = @UserId       		 select @ParentVchTypeId = ParentID , @VchType = Vchtype  from tblVchType  where VchTypeId = @VchTypeId       set @NewData = ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))      Set @ActionDescription = 'Deleted ' + @VchType  + ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))    			     exec fnInsertUserLog  @NewData ,'Delete',@ActionDescription, @VchTypeId  , @ParentVchTypeId,  @invno   ,@InvId , @UserID ,@Systemname,@VchType     End    if @Action = 'I'       begin       set @NewData = ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))      Set @ActionDescription = 'Inserted New  ' + @VchType  + ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))    exec dbo.fnInsertUserLog  @NewData ,'Insert',@ActionDescription, @VchTypeId  , @ParentVchTypeId,  @invno   ,@InvId , @UserID ,@Systemname,@VchType     End    if @Action = 'U'        begin       set @NewData = ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))      Set @ActionDescription = 'Updated ' + @VchType  + ' InvId : '  +  cast(@InvId as Varchar(10))  + ' Inv No:  ' + @invno   + ' MOP: ' + @MOP + ' Bill amount : '  + cast(@BillAmount as Varchar(50))    exec dbo.fnInsertUserLog  @NewData ,'Update',@ActionDescription, @VchTypeId  , @ParentVchTypeId,  @invno   ,@InvId , @UserID ,@Systemname,@VchType     End   ")

    End Function
End Class
