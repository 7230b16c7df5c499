' Runs fixed SQL maintenance against the application database from this window: it rebuilds the
' voucher table and its two voucher procedures, recomputes stock quantities from item history, and
' resets fixed ledgers, account groups and HSN tax fields. Each handler creates its own sqlControl
' with automatic exception display turned off, shows a wait cursor, and sends its statements one
' Execute call at a time. None of them opens a transaction, and each ends by restoring the cursor
' and showing a NotifyIcon notice. The voucher statements are ordered so that a run where some of
' them fail, such as a second run, still ends with the same schema. The account restructure
' finishes by calling PopulatingHSNCODETax and then FillMaxEffectiveTax, which discards its own
' errors. btnVoucher_Click reads neither of its arguments, so it can also be called with a Nothing
' sender and empty event arguments.
Partial Public Class frmCommandWindow
    Inherits Form

    ''' <summary>
    ''' Rebuilds the tblVoucher schema and recreates both voucher procedures. No transaction is
    ''' opened here, and each statement is a separate Execute call.
    ''' </summary>
    Private Sub btnVoucher_Click(sender As Object, e As EventArgs) Handles btnVoucher.Click
        ' On Error Resume Next
        Dim ObjsqlControl As New sqlControl
        ' Turned off because several statements below are expected to fail, depending on what the
        ' database already holds, as the comments further down describe. This one object sends
        ' every statement of the handler, and no Execute result is read.
        ObjsqlControl.ShowExceptionAutomatically = False
        ' The form keeps the wait cursor for the whole rebuild, including the two long CREATE
        ' PROCEDURE statements. It is set back to the default just before the closing notice.
        Cursor = Cursors.WaitCursor

        ' The default constraints are dropped first so the ADD CONSTRAINT statements after the
        ' CREATE TABLE can recreate them under the same names. Constraint names must be unique
        ' within the schema, so re-adding them without this drop fails when they already exist. On
        ' a database without tblVoucher these drops fail and the CREATE TABLE succeeds; on one
        ' with it, the reverse happens.
        ObjsqlControl.Execute(" ALTER TABLE [dbo].[tblVoucher] DROP CONSTRAINT [DF__tblVouche__UserN__0C50D423] ")
        ' The two drops do not depend on each other, so either can fail without affecting the
        ' other. Both must run before the ADD CONSTRAINT statements further down.
        ObjsqlControl.Execute("ALTER TABLE [dbo].[tblVoucher] DROP CONSTRAINT [DF__tblVouche__SortO__0B5CAFEA]")

        ' Whether this table is new or already existed, the ALTER statements that follow bring it
        ' to the same columns: Narration removed, VchNo and Mynarration added. On a second run
        ' those ALTERs fail on a column already dropped or added, so the schema stays as it is.
        ObjsqlControl.Execute("CREATE TABLE [dbo].[tblVoucher](" &
        "[MainID] [numeric](18, 0) IDENTITY(1,1) NOT NULL," &
        "[VchID] [numeric](18, 0) NULL," &
        "[VchDate] [datetime] NULL," &
        "[vchTime] [datetime] NULL," &
        "[DrLID] [numeric](18, 0) NULL," &
        "[CrLID] [numeric](18, 0) NULL," &
        "[RefID] [numeric](18, 0) NULL," &
        "[Narration] [varchar](500) NULL," &
        "[AmountD] [float] NULL," &
        "[AmountC] [float] NULL," &
        "[AgentID] [numeric](18, 0) NULL," &
        "[SalesManID] [numeric](9, 0) NULL," &
        "[SortOrder] [numeric](18, 0) NULL," &
        "[UserNarration] [varchar](200) NULL," &
        "[Optional] [numeric](18, 0) NULL," &
        "[Reconciled] [numeric](18, 0) NULL," &
        "[ReconcileDate] [datetime] NULL," &
        "[CurrencyID] [numeric](18, 0) NULL," &
        "[Conversion] [float] NULL," &
        "[VchTypeID] [numeric](8, 0) NULL," &
        "[CCID] [numeric](8, 0) NULL" &
        ") ON [PRIMARY] ")

        ' The default is written as the string '1', which SQL Server converts to the numeric
        ' column type. Neither procedure created below lists SortOrder in its INSERT, so every
        ' voucher row they write gets SortOrder 1 from this default.
        ObjsqlControl.Execute("ALTER TABLE [dbo].[tblVoucher] ADD  CONSTRAINT [DF__tblVouche__SortO__0B5CAFEA]  DEFAULT ('1') FOR [SortOrder]")
        ' Both procedures below pass UserNarration explicitly. This empty-string default only
        ' fills the column for inserts that leave it out of their column list.
        ObjsqlControl.Execute("ALTER TABLE [dbo].[tblVoucher] ADD  CONSTRAINT [DF__tblVouche__UserN__0C50D423]  DEFAULT ('') FOR [UserNarration]")
        ' Neither procedure created below writes a Narration column, because each stores its
        ' @Narration parameter in VchNo, so they still compile without it. Any text held in
        ' Narration is lost with the column, and the Mynarration fill further down copies from
        ' UserNarration, not from Narration.
        ObjsqlControl.Execute("alter table tblVoucher Drop Column Narration")
        ' VchNo and Mynarration must exist before the procedures below are created. SQL Server
        ' checks column names of an existing table at CREATE PROCEDURE time, and both procedures
        ' insert into VchNo, while Sp_voucherinsert also inserts into Mynarration.
        ObjsqlControl.Execute("alter table tblVoucher add VchNo Varchar(500)")

        ' The column holds up to 5000 characters, but values written through Sp_voucherinsert are
        ' cut to 500 by its VARCHAR(500) @MyNarration parameter.
        ObjsqlControl.Execute(" alter table tblvoucher add Mynarration varchar(5000)")

        ' CREATE PROCEDURE fails when a procedure of that name already exists, so the drop has to
        ' come first.
        ObjsqlControl.Execute("Drop Procedure [SP_VoucherInsert]")

        ' For 'Insert', the caller's @VchID is replaced by the highest VchID plus one, or by 1 on
        ' an empty table. Two rows are written: DrLID with AmountD, then a mirror row with the
        ' ledgers swapped and the amount in AmountC. Example: DrLID 5, CrLID 7 and AmountD 100
        ' give ledger 5 +100 and ledger 7 -100, since a balance sums AmountD minus AmountC over
        ' the rows where that ledger is DrLID. 'Update' deletes the rows matching VchTypeID and
        ' RefID, reinserts the pair and rebalances the old ledgers. Any other action only deletes.
        ' Every branch returns 1, then rebalances @DrLID and @CrLID to three places.
        ObjsqlControl.Execute("CREATE PROCEDURE [dbo].[Sp_voucherinsert] (@TypeAction    AS VARCHAR(50), " & vbNewLine &
                              "                                          @VchTypeID     AS INT, " & vbNewLine &
                              "                                          @CCID          AS INT, " & vbNewLine &
                              "                                          @VchID         AS INT, " & vbNewLine &
                              "                                          @VchDate       AS DATETIME, " & vbNewLine &
                              "                                          @VchTime       AS DATETIME, " & vbNewLine &
                              "                                          @DrLID         AS INT, " & vbNewLine &
                              "                                          @CrLID         AS INT, " & vbNewLine &
                              "                                          @RefID         AS INT, " & vbNewLine &
                              "                                          @Narration     AS VARCHAR(500), " & vbNewLine &
                              "                                          @AmountD       AS FLOAT, " & vbNewLine &
                              "                                          @AgentID       AS INT, " & vbNewLine &
                              "                                          @SalesManID    AS INT, " & vbNewLine &
                              "                                          @UserNarration AS VARCHAR(500), " & vbNewLine &
                              "                                          @Optional      AS INT, " & vbNewLine &
                              "                                          @CurrencyID    AS INT, " & vbNewLine &
                              "                                          @Conversion    AS FLOAT, " & vbNewLine &
                              "                                          @MyNarration   AS VARCHAR(500)) " & vbNewLine &
                              "AS " & vbNewLine &
                              "  BEGIN " & vbNewLine &
                              "      DECLARE @ActionDone AS INT " & vbNewLine &
                              vbNewLine &
                              "      SET @ActionDone = 0 " & vbNewLine &
                              vbNewLine &
                              "      IF @TypeAction = 'Insert' " & vbNewLine &
                              "        BEGIN " & vbNewLine &
                              "            SELECT vchid " & vbNewLine &
                              "            FROM   tblvoucher " & vbNewLine &
                              vbNewLine &
                              "            IF @@rowcount = 0 " & vbNewLine &
                              "              BEGIN " & vbNewLine &
                              "                  SET @vchid = 1 " & vbNewLine &
                              "              END " & vbNewLine &
                              "            ELSE " & vbNewLine &
                              "              BEGIN " & vbNewLine &
                              "                  SELECT @vchid = Max(Isnull(vchid, 0)) + 1 " & vbNewLine &
                              "                  FROM   tblvoucher " & vbNewLine &
                              "              END " & vbNewLine &
                              vbNewLine &
                              "            INSERT INTO tblvoucher " & vbNewLine &
                              "                        (vchid, " & vbNewLine &
                              "                         vchdate, " & vbNewLine &
                              "                         vchtime, " & vbNewLine &
                              "                         drlid, " & vbNewLine &
                              "                         crlid, " & vbNewLine &
                              "                         refid, " & vbNewLine &
                              "                         vchno, " & vbNewLine &
                              "                         amountd, " & vbNewLine &
                              "                         amountc, " & vbNewLine &
                              "                         agentid, " & vbNewLine &
                              "                         salesmanid, " & vbNewLine &
                              "                         usernarration, " & vbNewLine &
                              "                         optional, " & vbNewLine &
                              "                         currencyid, " & vbNewLine &
                              "                         conversion, " & vbNewLine &
                              "                         vchtypeid, " & vbNewLine &
                              "                         ccid, " & vbNewLine &
                              "                         mynarration) " & vbNewLine &
                              "            VALUES     (@VchID, " & vbNewLine &
                              "                        @Vchdate, " & vbNewLine &
                              "                        @VchTime, " & vbNewLine &
                              "                        @DrLId, " & vbNewLine &
                              "                        @CrLID, " & vbNewLine &
                              "                        @RefID, " & vbNewLine &
                              "                        @Narration, " & vbNewLine &
                              "                        @AmountD, " & vbNewLine &
                              "                        0, " & vbNewLine &
                              "                        @AgentID, " & vbNewLine &
                              "                        @SalesManID, " & vbNewLine &
                              "                        @USerNarration, " & vbNewLine &
                              "                        @Optional, " & vbNewLine &
                              "                        @CurrencyID, " & vbNewLine &
                              "                        @Conversion, " & vbNewLine &
                              "                        @VchTypeID, " & vbNewLine &
                              "                        @CCID, " & vbNewLine &
                              "                        @mynarration) " & vbNewLine &
                              vbNewLine &
                              "            INSERT INTO tblvoucher " & vbNewLine &
                              "                        (vchid, " & vbNewLine &
                              "                         vchdate, " & vbNewLine &
                              "                         vchtime, " & vbNewLine &
                              "                         drlid, " & vbNewLine &
                              "                         crlid, " & vbNewLine &
                              "                         refid, " & vbNewLine &
                              "                         vchno, " & vbNewLine &
                              "                         amountd, " & vbNewLine &
                              "                         amountc, " & vbNewLine &
                              "                         agentid, " & vbNewLine &
                              "                         salesmanid, " & vbNewLine &
                              "                         usernarration, " & vbNewLine &
                              "                         optional, " & vbNewLine &
                              "                         currencyid, " & vbNewLine &
                              "                         conversion, " & vbNewLine &
                              "                         vchtypeid, " & vbNewLine &
                              "                         ccid, " & vbNewLine &
                              "                         mynarration) " & vbNewLine &
                              "            VALUES     (@VchID, " & vbNewLine &
                              "                        @Vchdate, " & vbNewLine &
                              "                        @VchTime, " & vbNewLine &
                              "                        @CrLID, " & vbNewLine &
                              "                        @DrLId, " & vbNewLine &
                              "                        @RefID, " & vbNewLine &
                              "                        @Narration, " & vbNewLine &
                              "                        0, " & vbNewLine &
                              "                        @AmountD, " & vbNewLine &
                              "                        @AgentID, " & vbNewLine &
                              "                        @SalesManID, " & vbNewLine &
                              "                        @USerNarration, " & vbNewLine &
                              "                        @Optional, " & vbNewLine &
                              "                        @CurrencyID, " & vbNewLine &
                              "                        @Conversion, " & vbNewLine &
                              "                        @VchTypeID, " & vbNewLine &
                              "                        @CCID, " & vbNewLine &
                              "                        @mynarration) " & vbNewLine &
                              vbNewLine &
                              "            SET @ActionDone = 1 " & vbNewLine &
                              "        END " & vbNewLine &
                              "      ELSE IF @TypeAction = 'Update' " & vbNewLine &
                              "        BEGIN " & vbNewLine &
                              "            DECLARE @OldLID TABLE (lid NUMERIC(18, 0)) " & vbNewLine &
                              vbNewLine &
                              "            INSERT INTO @OldLID " & vbNewLine &
                              "            SELECT DISTINCT drlid " & vbNewLine &
                              "            FROM   tblvoucher " & vbNewLine &
                              "            WHERE  vchtypeid = @VchTypeID " & vbNewLine &
                              "                   AND refid = @RefId " & vbNewLine &
                              vbNewLine &
                              "            DELETE FROM tblvoucher " & vbNewLine &
                              "            WHERE  vchtypeid = @VchTypeID " & vbNewLine &
                              "                   AND refid = @RefId " & vbNewLine &
                              vbNewLine &
                              "            SELECT vchid " & vbNewLine &
                              "            FROM   tblvoucher " & vbNewLine &
                              vbNewLine &
                              "            IF @@rowcount = 0 " & vbNewLine &
                              "              BEGIN " & vbNewLine &
                              "                  SET @vchid = 1 " & vbNewLine &
                              "              END " & vbNewLine &
                              "            ELSE " & vbNewLine &
                              "              BEGIN " & vbNewLine &
                              "                  SELECT @vchid = Max(Isnull(vchid, 0)) + 1 " & vbNewLine &
                              "                  FROM   tblvoucher " & vbNewLine &
                              "              END " & vbNewLine &
                              vbNewLine &
                              "            INSERT INTO tblvoucher " & vbNewLine &
                              "                        (vchid, " & vbNewLine &
                              "                         vchdate, " & vbNewLine &
                              "                         vchtime, " & vbNewLine &
                              "                         drlid, " & vbNewLine &
                              "                         crlid, " & vbNewLine &
                              "                         refid, " & vbNewLine &
                              "                         vchno, " & vbNewLine &
                              "                         amountd, " & vbNewLine &
                              "                         amountc, " & vbNewLine &
                              "                         agentid, " & vbNewLine &
                              "                         salesmanid, " & vbNewLine &
                              "                         usernarration, " & vbNewLine &
                              "                         optional, " & vbNewLine &
                              "                         currencyid, " & vbNewLine &
                              "                         conversion, " & vbNewLine &
                              "                         vchtypeid, " & vbNewLine &
                              "                         ccid, " & vbNewLine &
                              "                         mynarration) " & vbNewLine &
                              "            VALUES     (@VchID, " & vbNewLine &
                              "                        @Vchdate, " & vbNewLine &
                              "                        @VchTime, " & vbNewLine &
                              "                        @DrLId, " & vbNewLine &
                              "                        @CrLID, " & vbNewLine &
                              "                        @RefID, " & vbNewLine &
                              "                        @Narration, " & vbNewLine &
                              "                        @AmountD, " & vbNewLine &
                              "                        0, " & vbNewLine &
                              "                        @AgentID, " & vbNewLine &
                              "                        @SalesManID, " & vbNewLine &
                              "                        @USerNarration, " & vbNewLine &
                              "                        @Optional, " & vbNewLine &
                              "                        @CurrencyID, " & vbNewLine &
                              "                        @Conversion, " & vbNewLine &
                              "                        @VchTypeID, " & vbNewLine &
                              "                        @CCID, " & vbNewLine &
                              "                        @mynarration) " & vbNewLine &
                              vbNewLine &
                              "            INSERT INTO tblvoucher " & vbNewLine &
                              "                        (vchid, " & vbNewLine &
                              "                         vchdate, " & vbNewLine &
                              "                         vchtime, " & vbNewLine &
                              "                         drlid, " & vbNewLine &
                              "                         crlid, " & vbNewLine &
                              "                         refid, " & vbNewLine &
                              "                         vchno, " & vbNewLine &
                              "                         amountd, " & vbNewLine &
                              "                         amountc, " & vbNewLine &
                              "                         agentid, " & vbNewLine &
                              "                         salesmanid, " & vbNewLine &
                              "                         usernarration, " & vbNewLine &
                              "                         optional, " & vbNewLine &
                              "                         currencyid, " & vbNewLine &
                              "                         conversion, " & vbNewLine &
                              "                         vchtypeid, " & vbNewLine &
                              "                         ccid, " & vbNewLine &
                              "                         mynarration) " & vbNewLine &
                              "            VALUES     (@VchID, " & vbNewLine &
                              "                        @Vchdate, " & vbNewLine &
                              "                        @VchTime, " & vbNewLine &
                              "                        @CrLID, " & vbNewLine &
                              "                        @DrLId, " & vbNewLine &
                              "                        @RefID, " & vbNewLine &
                              "                        @Narration, " & vbNewLine &
                              "                        0, " & vbNewLine &
                              "                        @AmountD, " & vbNewLine &
                              "                        @AgentID, " & vbNewLine &
                              "                        @SalesManID, " & vbNewLine &
                              "                        @USerNarration, " & vbNewLine &
                              "                        @Optional, " & vbNewLine &
                              "                        @CurrencyID, " & vbNewLine &
                              "                        @Conversion, " & vbNewLine &
                              "                        @VchTypeID, " & vbNewLine &
                              "                        @CCID, " & vbNewLine &
                              "                        @mynarration) " & vbNewLine &
                              vbNewLine &
                              "            UPDATE tblledger " & vbNewLine &
                              "            SET    currentbalance = Isnull(Round((SELECT Sum(Isnull(amountd, 0)) - " & vbNewLine &
                              "                                                  Sum(Isnull(amountc, 0)) " & vbNewLine &
                              "                                           FROM   tblvoucher " & vbNewLine &
                              "                                           WHERE  drlid = tblledger.lid), 3), 0) " & vbNewLine &
                              "            WHERE  lid IN (SELECT lid FROM @OldLID) " & vbNewLine &
                              vbNewLine &
                              "            SET @ActionDone = 1 " & vbNewLine &
                              "        END " & vbNewLine &
                              "      ELSE " & vbNewLine &
                              "        BEGIN " & vbNewLine &
                              "            DELETE FROM tblvoucher " & vbNewLine &
                              "            WHERE  vchtypeid = @VchTypeID " & vbNewLine &
                              "                   AND refid = @RefId " & vbNewLine &
                              vbNewLine &
                              "            SET @ActionDone = 1 " & vbNewLine &
                              "        END " & vbNewLine &
                              vbNewLine &
                              vbNewLine &
                              "      UPDATE tblledger " & vbNewLine &
                              "      SET    currentbalance = Round((SELECT Sum(Isnull(amountd, 0)) - " & vbNewLine &
                              "                                            Sum(Isnull(amountc, 0)) " & vbNewLine &
                              "                                     FROM   tblvoucher " & vbNewLine &
                              "                                     WHERE  drlid = @CrLID), 3) " & vbNewLine &
                              "      WHERE  lid = @CrLID " & vbNewLine &
                              vbNewLine &
                              "      UPDATE tblledger " & vbNewLine &
                              "      SET    currentbalance = Round((SELECT Sum(Isnull(amountd, 0)) - " & vbNewLine &
                              "                                            Sum(Isnull(amountc, 0)) " & vbNewLine &
                              "                                     FROM   tblvoucher " & vbNewLine &
                              "                                     WHERE  drlid = @DrLID), 3) " & vbNewLine &
                              "      WHERE  lid = @DrLID " & vbNewLine &
                              vbNewLine &
                              "      RETURN ( @ActionDone ) " & vbNewLine &
                              "  END " & vbNewLine)


        ' Fills Mynarration only where it is still NULL, so a second run leaves text already there
        ' alone. Rows whose UserNarration is one of the listed tags, an empty string or NULL are
        ' skipped. NULL is skipped because NOT IN yields unknown for it.
        ObjsqlControl.Execute("Update tblVoucher set Mynarration=UserNarration  where Mynarration Is  NULL And UserNarration Not in('EXTRA COST','AGENTCOMMISSION','CASHDISCOUNT','OTHEREXPENSE','ROUNDOFF','CARDPAYMENT','','Opening')")

        ' As with Sp_voucherinsert, the drop has to come before the CREATE. On a database without
        ' this procedure the drop fails and the CREATE still runs.
        ObjsqlControl.Execute("Drop Procedure SPVoucherHandling")

        ' Uses the same two-row voucher logic as Sp_voucherinsert, including @Narration going into
        ' VchNo and the overwritten @VchID. It takes no @MyNarration and leaves Mynarration NULL
        ' on the rows it writes. It also does not recompute tblledger.currentbalance. The vbTab
        ' pieces only add whitespace inside the SQL text.
        ObjsqlControl.Execute("Create Procedure SPVoucherHandling (@TypeAction as Varchar(50) , @VchTypeID as Int , @CCID as int, @VchID as Int , @VchDate as Datetime ,@VchTime as DateTime ,@DrLID as Int ,@CrLID as Int ,@RefID as int , @Narration AS Varchar(500) ,  @AmountD As float , @AgentID as Int , @SalesManID as Int ,  @UserNarration as Varchar(500),  @Optional as  Int ,@CurrencyID as Int , @Conversion as float  ) AS   BEGIN  declare @ActionDone as Int  set @ActionDone = 0   if @TypeAction = 'Insert'  BEGIN Select vchId from tblVoucher if @@rowcount =  0 Begin  Set @vchid = 1 End  else Begin  Select @vchid=max(isnull(vchId,0))+1 from tblVoucher  End  insert into  tblvoucher (VchID,VchDate,vchTime,DrLID,CrLID,RefID,VchNo,AmountD,AmountC,AgentID,SalesManID,UserNarration,Optional,CurrencyID,Conversion,VchTypeID,CCID  )values(@VchID,@Vchdate,@VchTime,@DrLId,@CrLID,@RefID,@Narration,@AmountD,0,@AgentID,@SalesManID,@USerNarration,@Optional,@CurrencyID,@Conversion,@VchTypeID,@CCID) " & vbTab & "  insert into  tblvoucher (VchID,VchDate,vchTime,DrLID,CrLID,RefID,VchNo,AmountD,AmountC,AgentID,SalesManID,UserNarration,Optional,CurrencyID,Conversion,VchTypeID,CCID )values(@VchID,@Vchdate,@VchTime,@CrLID,@DrLId,@RefID,@Narration,0,@AmountD,@AgentID,@SalesManID,@USerNarration,@Optional,@CurrencyID,@Conversion,@VchTypeID,@CCID) set  @ActionDone = 1  End  else if @TypeAction = 'Update'  begin  delete  from tblvoucher where VchTypeID = @VchTypeID and RefID = @RefId Select vchId from tblVoucher if @@rowcount =  0 Begin  Set @vchid = 1 End  else Begin  Select @vchid=max(isnull(vchId,0))+1 from tblVoucher  End  insert into  tblvoucher (VchID,VchDate,vchTime,DrLID,CrLID,RefID,VchNo,AmountD,AmountC,AgentID,SalesManID,UserNarration,Optional,CurrencyID,Conversion,VchTypeID,CCID )values(@VchID,@Vchdate,@VchTime,@DrLId,@CrLID,@RefID,@Narration,@AmountD,0,@AgentID,@SalesManID,@USerNarration,@Optional,@CurrencyID,@Conversion,@VchTypeID,@CCID)   insert into  tblvoucher (VchID,VchDate,vchTime,DrLID,CrLID,RefID,VchNo,AmountD,AmountC,AgentID,SalesManID,UserNarration,Optional,CurrencyID,Conversion,VchTypeID,CCID " & vbTab & ")values(@VchID,@Vchdate,@VchTime,@CrLID,@DrLId,@RefID,@Narration,0,@AmountD,@AgentID,@SalesManID,@USerNarration,@Optional,@CurrencyID,@Conversion,@VchTypeID,@CCID)  set   @ActionDone = 1   End  else  begin  delete  from tblvoucher where VchTypeID = @VchTypeID and RefID = @RefId   set   @ActionDone = 1  End  Return (@ActionDone)   End ")
        ' The cursor is set back only after the second procedure has been sent, so the wait cursor
        ' covers every statement of the rebuild.
        Cursor = Cursors.Default
        ' The notice is shown once every statement has been attempted. No statement's result is
        ' checked first.
        NotifyIcon("Voucher Updation", "Database is Upgraded for Vouchers", 5000)
    End Sub

    ''' <summary>
    ''' Recomputes each stock row's quantity from its item history.
    ''' </summary>
    Private Sub btnStockQty_Click(sender As Object, e As EventArgs) Handles btnStockQty.Click
        ' A new sqlControl is created here, since the voucher rebuild's object is local to that
        ' method and is not shared with this one.
        Dim ObjsqlControl As New sqlControl
        ' The Execute result is not read, so the notice below does not show whether the UPDATE
        ' applied.
        ObjsqlControl.ShowExceptionAutomatically = False
        ' The wait cursor covers a single UPDATE that rewrites Qty on every tblitemstock row. Its
        ' running time grows with the size of both tables.
        Cursor = Cursors.WaitCursor
        ' Rewrites Qty on every tblitemstock row, since there is no outer WHERE. The correlated
        ' subquery is limited to one ItemId and BatchUnique pair, so its GROUP BY yields at most
        ' one row. A NULL QtyIn, QtyOut or blncancel counts as 0, so a history row with NULL
        ' blncancel is included. Example: history rows of in 10, out 3 and in 5 give Qty 12. A
        ' stock row with no matching uncancelled history gets Qty NULL.
        ObjsqlControl.Execute("Update tblitemstock set Qty = (Select sum(isnull(QTYin,0) -isnull(QTYOut,0)) from tblitemHistory  where tblitemHistory.ItemId =tblitemstock.ItemId  and  tblitemHistory.BatchUnique = tblitemstock.BatchUnique and isnull(tblitemHistory.blncancel, 0) = 0  group by ItemId,BatchUnique ) ")
        ' The cursor is restored before the notice, whatever the UPDATE did.
        Cursor = Cursors.Default
        ' The notice text is the same whether zero or many stock rows were rewritten.
        NotifyIcon("Stock Updation", "Database is Upgraded for Stock Updation", 5000)

    End Sub

    ''' <summary>
    ''' Resets the fixed ledgers and account groups, normalises the HSN slab fields, then rebuilds
    ''' the group hierarchy.
    ''' </summary>
    Private Sub cmdAccRestructure_Click(sender As Object, e As EventArgs) Handles cmdAccRestructure.Click
        ' The deletes, inserts and updates below are separate Execute calls. Their order is what
        ' ties each delete to the later insert that reuses its lid.
        Dim ObjsqlControl As New sqlControl
        ' Turned off as in the other handlers, and nothing below reads a statement's result.
        ObjsqlControl.ShowExceptionAutomatically = False
        Cursor = Cursors.WaitCursor
        ' Deleting these fixed lids first lets the inserts below reuse lids 38 to 43 when the
        ' button is pressed again. Lids 13 to 16, 35 to 37 and 44 are removed and not recreated
        ' here. Lid 4 is not in this list, so its insert runs against whatever row with lid 4
        ' already exists.
        ObjsqlControl.Execute(" Delete  from tblledger where lid in(15,13,14,16,35,36,37,38,39,40,41,42,43,44)")
        ' Groups 14 and 19 are removed and get no place in the hierarchy set further down.
        ObjsqlControl.Execute(" dELETE FROM TBLACCOUNTGROUP WHERE AccountGroupID IN(19,14)")
        ' AccountGroupId is passed as a string. Ledger 4 goes under group 16, which is placed
        ' under group 2 further down.
        ObjsqlControl.Execute(" Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter) " &
                      "values (4,'BANK','BANK',0,0,'','','',0,0 ,'','',0,'Debit (Customers, Assets)',1,'02-Aug-2018',0,0,0,0,'','0',1,1,'LEDGER','16',0,N'',N'','',32,'',0,0,0,'DEFAULT') ")

        ' Ledgers 38 and 39 go under groups 9 and 7, both of which are made top-level further
        ' down.
        ObjsqlControl.Execute(" Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter) " &
                              "values (38,'CashDiscount Paid','CashDiscount Paid',0,0,'','','',0,0 ,'','',0,'Debit (Customers, Assets)',1,'06-Jul-2018',0,0,0,0,'','0',1,1,'LEDGER','9',0,N'',N'','',35,'',0,0,0,'DEFAULT')")
        ' Lid 39 is in the delete list above, so this insert recreates it on every run. Group 7,
        ' which it goes under, is made top-level further down.
        ObjsqlControl.Execute(" Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter) " &
                              "values (39,'CashDiscount Received','CashDiscount Received',0,0,'','','',0,0 ,'','',0,'Debit (Customers, Assets)',1,'06-Jul-2018',0,0,0,0,'','0',1,1,'LEDGER','7',0,N'',N'','',35,'',0,0,0,'DEFAULT')")


        ' NULLs are turned into 0 first because the next statement's "= 0" test does not match
        ' NULL. Swapping the two statements would leave SlabTaxString unchanged on those rows.
        ObjsqlControl.Execute("Update tblhsncodeDetail set BlnSlabSystem = 0  where BlnSlabSystem is Null")
        ' Rows whose BlnSlabSystem is anything other than 0 keep their SlabTaxString. Example: a
        ' row with NULL becomes 0 in the update above and then gets an empty SlabTaxString here.
        ObjsqlControl.Execute("Update tblhsncodeDetail set SlabTaxString = ''  where BlnSlabSystem = 0")

        ' Ledgers 40 to 43 carry TaxParameter 'EXCEMPTED' rather than 'DEFAULT'. They sit under
        ' groups 13, 27, 12 and 28, which are placed under groups 7 and 6 further down.
        ObjsqlControl.Execute(" Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter) " &
                              "values (40,'EXCEMPTED SALES','EXCEMPTED SALES',0,0,'','','',0,0 ,'','',0,'Debit (Customers, Assets)',1,'07-Jul-2018',0,0,0,0,'','0',1,1,'LEDGER','13',0,N'',N'','',40,'',0,0,0,'EXCEMPTED')")
        ' Unlike its neighbours, ledger 41 is inserted with ActiveStatus 0 and an empty TDS.
        ObjsqlControl.Execute(" Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter) " &
                              "values (41,'EXCEMPTED SALES RETURN','EXCEMPTED SALES RETURN',0,0,'','','',0,0 ,'','',0,'Debit (Customers, Assets)',0,'06-Feb-2017',0,0,0,0,'','',1,1,'LEDGER','27',0,N'',N'','',40,'',0,0,0,'EXCEMPTED')")
        ' Group 12 is placed under group 6 further down, so ledger 42's group ends with HID
        ' ',6,0,'.
        ObjsqlControl.Execute(" Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter) " &
                              "values (42,'EXCEMPTED PURCHASE','EXCEMPTED PURCHASE',0,0,'','','',0,0 ,'','',0,'Debit (Customers, Assets)',1,'07-Jul-2018',0,0,0,0,'','0',1,1,'LEDGER','12',0,N'',N'','',40,'',0,0,0,'EXCEMPTED')")
        ' Group 28 is also placed under group 6, giving it the same HID as ledger 42's group. The
        ' date strings in these inserts use a month name, which SQL Server reads according to the
        ' session language.
        ObjsqlControl.Execute(" Insert Into tblledger (lid,Lname,LaliasName,CreditDays,targetAmt,eMAILaDDRESS,PHONE,Mobileno,OpBalance,DiscPer,Fax,address,Blnbank,Type,ActiveStatus,DOB,BlnWallet ,blnCoupon ,TransComn,blnSMSWelcome,DLNO ,TDS ,AreaID,PLId,GroupName,AccountGroupId,BlnBillwise,LedgerNameUnicode,LedgerAliasNameUnicode,ContactPerson,StateId,HSNCODE,CGSTTaxPer,SGSTTaxPer,IGSTTaxPer,TaxParameter) " &
                              "values (43,'EXCEMPTED PURCHASE RETURN','EXCEMPTED PURCHASE RETURN',0,0,'','','',0,0 ,'','',0,'Debit (Customers, Assets)',1,'07-Jul-2018',0,0,0,0,'','0',1,1,'LEDGER','28',0,N'',N'','',40,'',0,0,0,'EXCEMPTED')")


        ' Runs after BlnSlabSystem and SlabTaxString have been normalised above. If those updates
        ' applied, no tblhsncodeDetail row has a NULL BlnSlabSystem by this point.
        PopulatingHSNCODETax()
        ' HID holds the path of ancestor IDs up to the root 0, each ID enclosed by commas. A
        ' top-level group has ',0,' and group 13 under group 7 has ',7,0,'. Every group placed
        ' here sits directly under a top-level group. Groups not listed keep their existing
        ' ParentID and HID.
        ObjsqlControl.Execute(" update tblAccountGroup set ParentID = 0 , HID = ',0,' where AccountGroupID in (1,2,3,4,5,6,7,8,9,24)")

        ' No group ID appears in more than one of these lists, so the order of the updates does
        ' not change the result. Each parent set here is one of the top-level groups set just
        ' above. Ledger 4's group 16 gets parent 2 here.
        ObjsqlControl.Execute("update tblAccountGroup set ParentID = 2 , HID = ',2,0,' where AccountGroupID in (10,16,17)")
        ' Groups 11 and 15 get the HID ',3,0,', one level below top-level group 3.
        ObjsqlControl.Execute("update tblAccountGroup set ParentID = 3 , HID = ',3,0,' where AccountGroupID in (11,15)")
        ' Group 30 is the only group placed under group 5.
        ObjsqlControl.Execute("update tblAccountGroup set ParentID = 5 , HID = ',5,0,' where AccountGroupID in (30)")
        ' Groups 12 and 28 hold ledgers 42 and 43, inserted above. Groups 31 and 32 get the same
        ' parent.
        ObjsqlControl.Execute("update tblAccountGroup set ParentID = 6 , HID = ',6,0,' where AccountGroupID in (12,28,31,32)")
        ' Groups 13 and 27 hold ledgers 40 and 41, inserted above.
        ObjsqlControl.Execute("update tblAccountGroup set ParentID = 7 , HID = ',7,0,' where AccountGroupID in (13,27)")
        ' Group 20 is the only group placed under group 9, which holds ledger 38.
        ObjsqlControl.Execute("update tblAccountGroup set ParentID = 9 , HID = ',9,0,' where AccountGroupID in (20)")

        ' Called after PopulatingHSNCODETax and the hierarchy updates, so it is the last step that
        ' touches the database before the notice.
        FillMaxEffectiveTax()

        ' The cursor is set back once FillMaxEffectiveTax returns. It returns even on error,
        ' because it discards its exceptions.
        Cursor = Cursors.Default
        ' Shown once every statement has been attempted. None of their results is checked first.
        NotifyIcon("Account Restructure", "Database is Upgraded for Accounts", 5000)
    End Sub

    ''' <summary>
    ''' Walks every tblhsncodeDetail row and issues one UPDATE per HSNID that assigns Taxclass to
    ''' itself, so no column value changes. Any update trigger on the table still fires once for
    ''' each row. Any exception ends the loop and is discarded, so the caller always goes on to its
    ''' completion notice.
    ''' </summary>
    Private Sub FillMaxEffectiveTax()
        ' The Try also covers creating the objects and the Open call. A failure to read the table
        ' therefore ends the method before any update is sent.
        Try
            ' This object sends the updates. It is separate from the reading object, which is used
            ' only for Open, eof, MoveNext and field access.
            Dim ObjSqlcontrol As New sqlControl
            ' Rebuilt on every pass of the loop. Its starting value is never executed.
            Dim strQuery As String = ""
            Dim sqlCn As New sqlControl
            ' Holds the open row set that the loop walks.
            Dim ObjItemNODETaxSQLControl As New sqlControl
            ' Loads every row and column of the table, though only HSNID is read from each row.
            ObjItemNODETaxSQLControl.Open("Select * from tblhsncodeDetail")

            ' On an empty table eof is true at once, so no update is sent.
            While Not ObjItemNODETaxSQLControl.eof
                ' The HSNID value is joined directly into the SQL text. Example: a row with HSNID
                ' 12 produces "Update tblhsncodeDetail set Taxclass = Taxclass where HSNID = 12".
                strQuery = "Update tblhsncodeDetail set Taxclass = Taxclass where HSNID = " & ObjItemNODETaxSQLControl("HSNID")
                ' Each update is its own Execute call. Rows updated before an exception stay
                ' updated when the Catch ends the loop.
                ObjSqlcontrol.Execute(strQuery)
                ' MoveNext must come after the Execute. Without it, eof never changes and the loop
                ' repeats the first row's update.
                ObjItemNODETaxSQLControl.MoveNext()
            End While

        Catch ex As Exception
        End Try


    End Sub
End Class
