' Maintenance routines for this form. One restyles the form's controls from saved settings, one
' seeds tblCountry from .NET region data, and two install database objects: stored procedures and
' the tblSalesMerged view. Each database routine makes its own sqlControl with
' ShowExceptionAutomatically turned off, and the routines share no state. The schema routines drop
' each object before creating it, under On Error Resume Next, so they can run again on a database
' that already has those objects. Sp_InsertItemStock and Sp_deleteitemstock both rebuild stock
' balances from tblItemHistory and write them back to tblItemMaster and tblItemStock.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports BarcodeFree
Imports DCSCustomControls
Imports Microsoft.Office
Imports System.Globalization
Imports ZensaNo.SalesController
Partial Public Class frmCommandWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets colour and font on the controls held directly in the form's Controls collection.
    ''' Controls inside panels, group boxes or other containers are not visited, so they keep their
    ''' current look.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ' Declared outside the loop, so the For Each reuses it as its loop variable and it holds
        ' the last control once the loop ends.
        Dim ctrl As Control
        For Each ctrl In Controls
            ' MyContrastFontColor is applied to every top-level control, including those whose
            ' TypeOf test below fails.
            ctrl.ForeColor = My.Settings.MyContrastFontColor
            ' FontSize is stored in settings in a form that Convert.ToSingle must accept, and each
            ' control gets its own new Font with Regular style, so any bold or italic it had is
            ' dropped.
            ctrl.Font = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
            ' TextBoxDCS also carries a MyFont property, so it gets the same face and size twice:
            ' through the inherited Font and through MyFont.
            If TypeOf (ctrl) Is TextBoxDCS Then
                ' Assigning a Control to a TextBoxDCS without a cast compiles only with Option
                ' Strict Off. The TypeOf test above ensures the runtime conversion succeeds.
                Dim txt As TextBoxDCS = ctrl
                txt.MyFont = New Font(My.Settings.FontName, Convert.ToSingle(My.Settings.FontSize), FontStyle.Regular)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills tblCountry with one row per distinct English region name found among the specific
    ''' cultures. IDs are numbered from 1 in the order the regions first appear in GetCultures.
    ''' </summary>
    Private Sub ListCountries()
        ' CountryID for the next insert. It advances only when a new name is inserted, so the IDs
        ' stay contiguous: the first new region gets 1, the second 2, and so on.
        Dim count As Integer = 1
        ' Exceptions are not shown automatically, so a failing insert does not interrupt the loop
        ' with a message.
        Dim cn As New sqlControl
        cn.ShowExceptionAutomatically = False
        ' Names already inserted. Several specific cultures can resolve to the same region, and
        ' without this list that country would be inserted once per culture.
        Dim lst As New List(Of String)
        Dim currSymbol As String = String.Empty
        Dim countryName As String = String.Empty
        For Each CI As System.Globalization.CultureInfo In
           System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.SpecificCultures)
            ' RegionInfo throws for a neutral culture's name. The SpecificCultures filter above is
            ' what keeps this constructor from failing.
            Dim ri As New System.Globalization.RegionInfo(CI.Name)
            ' Duplicates are detected by EnglishName, not by ISO code, so two regions with the
            ' same English name would produce only one row.
            If lst.Contains(ri.EnglishName) = False Then
                lst.Add(ri.EnglishName)
                currSymbol = ri.TwoLetterISORegionName
                countryName = ri.EnglishName
                ' The ID is concatenated as plain integer text. Single quotes in the name are
                ' doubled so the literal stays intact, for example O'X becomes 'O''X'.
                cn.Execute("insert into tblCountry(CountryID,Country)Values(" & count & ",'" & countryName.Replace("'", "''") & "')")
                ' Runs only after an insert attempt for a new name, so skipped duplicates consume
                ' no ID.
                count += 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Installs the stored procedures GetMaxID, Sp_InsertItemStock and Sp_deleteitemstock by
    ''' dropping each one and creating it again, then drops Sp_InsertItemStockBaseRate.
    ''' </summary>
    Private Sub BtnSp_Click()
        ' Any failing statement is skipped and execution moves to the next one. This is what lets
        ' a DROP of a procedure that does not yet exist fall through to its CREATE. A failing
        ' CREATE is passed over the same way.
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        Dim cn As New sqlControl
        ' Errors are neither shown nor allowed to stop the sequence, so one procedure failing does
        ' not prevent the others from being installed.
        cn.ShowExceptionAutomatically = False
        ' The DROP must come before the CREATE because CREATE PROCEDURE fails when a procedure of
        ' that name already exists.
        cn.Execute("drop PROCEDURE [dbo].[GetMaxID]")
        ' GetMaxID returns the next free number as ISNULL(MAX(field),0)+1. With an empty table it
        ' returns 1; if the largest value is 41 it returns 42. QUOTENAME brackets the table and
        ' field names. An empty @condition selects the unfiltered form; otherwise the text is
        ' appended after WHERE exactly as given, so callers pass a complete predicate. The
        ' statement is built as NVARCHAR and run through sp_executesql.
        cn.Execute("Create PROCEDURE [dbo].[GetMaxID] @TableName Varchar(100) , @Field Varchar(100) ,@condition Varchar(500)  AS         BEGIN    SET NOCOUNT ON;   " & _
                    "DECLARE @Sql NVARCHAR(MAX);  if @condition = ''          begin   " & _
                    "SET @Sql  = N'SELECT   ISNULL(Max('+QUOTENAME(@Field)+'),0)+1  FROM ' + QUOTENAME(@TableName)    " & _
                    "     End         Else             begin   SET @Sql = N'SELECT  isnull(Max('+QUOTENAME(@Field)+'),0)+1  FROM ' + QUOTENAME(@TableName) + ' where ' +  @condition             End      EXEC SP_EXECUTESQL @Sql            End              ")
        ' Sp_InsertItemStock first finds the line's batchcode and batchunique by InvId, SlNo and
        ' ItemId, in a table chosen by ParentID: 1 or 3 read tblSalesItem, 2 and 4 read
        ' tblPurchaseItem, 20 reads tblRepackingItem, and any other value reads
        ' tblStockJournalItem. ParentID 2 also loads the supplier ledger, invoice number and date
        ' from tblPurchase. It then sums non-cancelled tblItemHistory rows: @QTYI is the item's
        ' piece balance across all batches, @QTYIM the batch's unit balance, and @QTYBASE the
        ' batch's piece balance.
        cn.Execute("Drop Procedure  [dbo].[Sp_InsertItemStock]")
        ' When the batch is not the unit-0 row of its stock group, @QTYBASE is summed again over
        ' every history row sharing that base batch. The batch row is updated before the unit-0
        ' row, so when the batch is itself the unit-0 row the piece total wins. For example, QtyIn
        ' 2 with TotalPieceQtyIn 24 first writes 2, then 24. A SUM over no rows yields NULL, which
        ' ISNULL turns into 0. If no line or stock row is found, the NULL batch matches nothing,
        ' and the base comparison is not true, so the batch sum is kept. MRP comes from a
        ' non-cancelled row on the latest inward date, or is 0.
        cn.Execute("Create Procedure  [dbo].[Sp_InsertItemStock]  @ItemId Int ,@SlNo int , @InvId Int , @ParentID Int  AS  " & _
                   "BEGIN  Declare @counter int = 1    declare @MRP float  declare @batchunique varchar(50) declare @qtyOutcur float " & _
                   "declare @qtyIncur float     declare @prate float declare @srate float Declare @QTYI float Declare @QTYIM float    " & _
                   "Declare @QTYBASE float  Declare @UNITID INT     Declare @BaseUnit as Float Declare @STOCKHISID As int  declare @BoxUnit as Float " & _
                   " declare @ItemStockGroupID as int      Declare @CArtonUnit As Float  declare @Basebatchunique varchar(50)  declare @ItemStockId Int " & _
                   " Declare @QTYSTOCKHIS float    declare @vchdate datetime  declare @refid int declare @VCHTYPEID INT   declare @VCHTYPE VARCHAR(50) " & _
                   " declare @CCID int    declare @ItemStockHisId int  declare @batchcode varchar(50) declare @Blncancel int    Declare @LastSuppID int  Declare @LastInvNo  varchar(50)  Declare @LastinvDate datetime  if @ParentID = 1 or @ParentID = 3   begin  select @batchcode =batchcode , @batchUnique = batchunique from tblsalesitem  where Invid = @Invid  and slno = @SlNo and ItemID = @ItemId  end  else if   @ParentID = 2   	begin    	select @batchcode =batchcode , @batchUnique = batchunique from tblPurchaseitem  where Invid = @Invid   and slno = @SlNo and ItemID = @ItemId   	select @LastSuppID =LedgerId  , @LastInvNo = InvNo  , @LastinvDate = invdate  from tblPurchase  where Invid = @Invid   end    else if   @ParentID = 4  begin  select @batchcode =batchcode , @batchUnique = batchunique from tblPurchaseitem  where Invid = @Invid   And slno = @SlNo And ItemID = @ItemId  end  else if   @ParentID = 20  begin  select @batchcode =batchcode , @batchUnique = batchunique from tblRepackingItem  where Invid = @Invid   And slno = @SlNo And ItemID = @ItemId  end  else  begin  select @batchcode =batchcode , @batchUnique = batchunique from tblStockJournalItem  where Invid = @Invid   And slno = @SlNo And ItemID = @ItemId  end   select @QTYI = sUM(isnull(TotalPieceQtyIn , 0) ) - sUM(iSNULL(TotalPieceQtyOut  , 0)) FROM tblItemHistory WHERE itemid = @itemid and isnull(Blncancel,0) = 0   			  select @QTYIM = sUM(isnull(QtyIN  ,0) ) - sUM(iSNULL(QtyOut  , 0)) ,  @QTYBASE =sUM(isnull(TotalPieceQtyIn ,0) ) - sUM(iSNULL(TotalPieceQtyOut  , 0))  FROM tblItemHistory WHERE itemid = @itemid  and  batchunique = @batchunique and isnull(Blncancel,0) = 0    		  select @ItemStockgroupId = ItemStockgroupId, @UNITID = UNITID, @ItemStockId = ItemStockId   from tblitemstock where  batchunique = @batchunique and itemid = @itemid       			  select @Basebatchunique =batchunique , @BaseUnit = Unit1Conv, @BoxUnit = Unit2Conv, @CArtonUnit =Unit3Conv from tblitemstock where  itemid = @itemid AND unitid =0  AND ItemStockgroupId = @ItemStockgroupId   			  If @batchUnique <> @Basebatchunique   Begin  select @QTYBASE =sUM(isnull(TotalPieceQtyIn ,0) ) - sUM(iSNULL(TotalPieceQtyOut  , 0)) FROM tblItemHistory WHERE itemid = @itemid and BaseBatchUnique = @Basebatchunique and isnull(Blncancel,0) = 0      			  End  select @MRP= MRP from tblItemHistory  where  itemid = @itemId and vchdate = (select max(D.vchdate) from tblItemHistory D where  itemid = @itemId  and isnull(QTYin,0) <> 0 ) and isnull(Blncancel,0) = 0    			  update tblitemmaster set qty = isnull(@QTYI,0),MRP=ISNULL(@mrp,0) where  itemid = @itemid     		  If  @ParentID = 2         begin 	  	 update tblitemstock set QTY = isnull(@QTYIM, 0), LastSupplierID = isnull( @LastSuppID, 0)  ,  lastInvNo  =isnull(@LastInvNo , '')  ,  lastInvDate = @LastinvDate   where  batchunique = @batchunique and itemid = @itemid  and ItemStockgroupId = @ItemStockgroupId    	  End 	else 	 begin 		update tblitemstock set QTY = isnull(@QTYIM,0) where  batchunique = @batchunique and itemid = @itemid  and ItemStockgroupId = @ItemStockgroupId    	 End  Update  tblitemstock Set QTY = isnull(@QTYBASE,0) where ItemStockgroupId = @ItemStockgroupId  And itemid = @itemid  And UnitId = 0    End  ")

        ' The replacement takes a fifth argument, @VCHTYPEID, which together with @InvId
        ' identifies the voucher whose history rows the sums leave out. Callers therefore pass
        ' five values to this procedure, against four for Sp_InsertItemStock.
        cn.Execute("Drop Procedure  [dbo].[Sp_DeleteItemStock]")
        ' This runs the same steps as Sp_InsertItemStock, in the same order, and the rule that the
        ' unit-0 UPDATE comes last holds here too. Every history sum and the outer MRP lookup skip
        ' the voucher's own rows, those whose refid equals @InvId and whose vchtypeid equals
        ' @VCHTYPEID. A row with NULL in either column is skipped as well unless its other column
        ' differs, since a comparison with NULL is never true. The subquery that finds the latest
        ' inward date does not apply this filter.
        cn.Execute("create PROCEDURE [dbo].[Sp_deleteitemstock]" & vbCrLf & _
                   "@ItemId   INT," & vbCrLf & _
                   "@SlNo     INT," & vbCrLf & _
                   "@InvId    INT," & vbCrLf & _
                   "@ParentID INT," & vbCrLf & _
                   "@VCHTYPEID INT" & vbCrLf & _
                   "AS" & vbCrLf & _
                   "  BEGIN" & vbCrLf & _
                   "      DECLARE @counter INT = 1" & vbCrLf & _
                   "      DECLARE @MRP FLOAT" & vbCrLf & _
                   "      DECLARE @batchunique VARCHAR(50)" & vbCrLf & _
                   "      DECLARE @qtyOutcur FLOAT" & vbCrLf & _
                   "      DECLARE @qtyIncur FLOAT" & vbCrLf & _
                   "      DECLARE @prate FLOAT" & vbCrLf & _
                   "      DECLARE @srate FLOAT" & vbCrLf & _
                   "      DECLARE @QTYI FLOAT" & vbCrLf & _
                   "      DECLARE @QTYIM FLOAT" & vbCrLf & _
                   "      DECLARE @QTYBASE FLOAT" & vbCrLf & _
                   "      DECLARE @UNITID INT" & vbCrLf & _
                   "      DECLARE @BaseUnit AS FLOAT" & vbCrLf & _
                   "      DECLARE @STOCKHISID AS INT" & vbCrLf & _
                   "      DECLARE @BoxUnit AS FLOAT" & vbCrLf & _
                   "      DECLARE @ItemStockGroupID AS INT" & vbCrLf & _
                   "      DECLARE @CArtonUnit AS FLOAT" & vbCrLf & _
                   "       DECLARE @Basebatchunique VARCHAR(50)" & vbCrLf & _
                   "      DECLARE @ItemStockId INT" & vbCrLf & _
                   "      DECLARE @QTYSTOCKHIS FLOAT" & vbCrLf & _
                   "      DECLARE @vchdate DATETIME" & vbCrLf & _
                   "      DECLARE @refid INT" & vbCrLf & _
                   "      DECLARE @VCHTYPE VARCHAR(50)" & vbCrLf & _
                   "      DECLARE @CCID INT" & vbCrLf & _
                   "      DECLARE @ItemStockHisId INT" & vbCrLf & _
                   "      DECLARE @batchcode VARCHAR(50)" & vbCrLf & _
                   "      DECLARE @Blncancel INT" & vbCrLf & _
                   "      DECLARE @LastSuppID INT" & vbCrLf & _
                   "      DECLARE @LastInvNo VARCHAR(50)" & vbCrLf & _
                   "      DECLARE @LastinvDate DATETIME" & vbCrLf & _
                   "       IF @ParentID = 1" & vbCrLf & _
                   "         OR @ParentID = 3" & vbCrLf & _
                   "         BEGIN" & vbCrLf & _
                   "             SELECT @batchcode = batchcode,@batchUnique = batchunique" & vbCrLf & _
                   "             FROM   tblsalesitem" & vbCrLf & _
                   "             WHERE  invid = @Invid" & vbCrLf & _
                   "                    AND slno = @SlNo" & vbCrLf & _
                   "                    AND itemid = @ItemId" & vbCrLf & _
                   "         END" & vbCrLf & _
                   "       ELSE IF @ParentID = 2" & vbCrLf & _
                   "         BEGIN" & vbCrLf & _
                   "             SELECT @batchcode = batchcode,@batchUnique = batchunique" & vbCrLf & _
                   "             FROM   tblpurchaseitem" & vbCrLf & _
                   "             WHERE  invid = @Invid" & vbCrLf & _
                   "                    AND slno = @SlNo" & vbCrLf & _
                   "                    AND itemid = @ItemId" & vbCrLf & _
                   "" & vbCrLf & _
                   "             SELECT @LastSuppID = ledgerid,@LastInvNo = invno,@LastinvDate = invdate" & vbCrLf & _
                   "             FROM   tblpurchase" & vbCrLf & _
                   "             WHERE  invid = @Invid" & vbCrLf & _
                   "         END" & vbCrLf & _
                   "       ELSE IF @ParentID = 4" & vbCrLf & _
                   "         BEGIN" & vbCrLf & _
                   "             SELECT @batchcode = batchcode,@batchUnique = batchunique" & vbCrLf & _
                   "             FROM   tblpurchaseitem" & vbCrLf & _
                   "             WHERE  invid = @Invid" & vbCrLf & _
                   "                    AND slno = @SlNo" & vbCrLf & _
                   "                    AND itemid = @ItemId" & vbCrLf & _
                   "         END" & vbCrLf & _
                   "       ELSE IF @ParentID = 20" & vbCrLf & _
                   "         BEGIN" & vbCrLf & _
                   "             SELECT @batchcode = batchcode," & vbCrLf & _
                   "                    @batchUnique = batchunique" & vbCrLf & _
                   "             FROM   tblrepackingitem" & vbCrLf & _
                   "             WHERE  invid = @Invid" & vbCrLf & _
                   "                    AND slno = @SlNo" & vbCrLf & _
                   "                    AND itemid = @ItemId" & vbCrLf & _
                   "         END" & vbCrLf & _
                   "       ELSE" & vbCrLf & _
                   "         BEGIN" & vbCrLf & _
                   "             SELECT @batchcode = batchcode,@batchUnique = batchunique " & vbCrLf & _
                   "             FROM   tblstockjournalitem " & vbCrLf & _
                   "             WHERE  invid = @Invid" & vbCrLf & _
                   "                    AND slno = @SlNo" & vbCrLf & _
                   "                    AND itemid = @ItemId" & vbCrLf & _
                   "            SELECT @batchcode = batchcode,@batchUnique = batchunique " & vbCrLf & _
                   "             FROM   tblstockjournalitem" & vbCrLf & _
                   "             WHERE  invid = @Invid" & vbCrLf & _
                   "                    AND slno = @SlNo" & vbCrLf & _
                   "                    AND itemid = @ItemId " & vbCrLf & _
                   "         END" & vbCrLf & _
                   "       SELECT @QTYI = Sum(Isnull(totalpieceqtyin, 0)) - Sum(Isnull(totalpieceqtyout, 0))" & vbCrLf & _
                   "       FROM   tblitemhistory" & vbCrLf & _
                   "       WHERE  itemid = @itemid" & vbCrLf & _
                   "              AND Isnull(blncancel, 0) = 0 and not (refid = @InvId and vchtypeid = @VCHTYPEID)" & vbCrLf & _
                   "       " & vbCrLf & _
                   "       SELECT @QTYIM = Sum(Isnull(qtyin, 0)) - Sum(Isnull(qtyout, 0))," & vbCrLf & _
                   "              @QTYBASE = Sum(Isnull(totalpieceqtyin, 0)) - Sum(Isnull(totalpieceqtyout, 0))" & vbCrLf & _
                   "       FROM   tblitemhistory" & vbCrLf & _
                   "       WHERE  itemid = @itemid" & vbCrLf & _
                   "              AND batchunique = @batchunique" & vbCrLf & _
                   "              AND Isnull(blncancel, 0) = 0  and not (refid = @InvId and vchtypeid = @VCHTYPEID)" & vbCrLf & _
                   "      " & vbCrLf & _
                   "       SELECT @ItemStockgroupId = itemstockgroupid," & vbCrLf & _
                   "              @UNITID = unitid," & vbCrLf & _
                   "              @ItemStockId = itemstockid" & vbCrLf & _
                   "       FROM   tblitemstock " & vbCrLf & _
                   "       WHERE  batchunique = @batchunique" & vbCrLf & _
                   "              AND itemid = @itemid" & vbCrLf & _
                   "      " & vbCrLf & _
                   "       SELECT @Basebatchunique = batchunique," & vbCrLf & _
                   "              @BaseUnit = unit1conv," & vbCrLf & _
                   "              @BoxUnit = unit2conv," & vbCrLf & _
                   "              @CArtonUnit = unit3conv" & vbCrLf & _
                   "       FROM   tblitemstock " & vbCrLf & _
                   "       WHERE  itemid = @itemid " & vbCrLf & _
                   "              AND unitid = 0" & vbCrLf & _
                   "              AND itemstockgroupid = @ItemStockgroupId" & vbCrLf & _
                   "      " & vbCrLf & _
                   "       IF @batchUnique <> @Basebatchunique" & vbCrLf & _
                   "         BEGIN" & vbCrLf & _
                   "             " & vbCrLf & _
                   "             SELECT @QTYBASE = Sum(Isnull(totalpieceqtyin, 0)) - Sum(Isnull(totalpieceqtyout, 0))" & vbCrLf & _
                   "             FROM   tblitemhistory" & vbCrLf & _
                   "             WHERE  itemid = @itemid" & vbCrLf & _
                   "                    AND basebatchunique = @Basebatchunique" & vbCrLf & _
                   "                    AND Isnull(blncancel, 0) = 0  and not (refid = @InvId and vchtypeid = @VCHTYPEID)" & vbCrLf & _
                   "         END" & vbCrLf & _
                   "       " & vbCrLf & _
                   "       SELECT @MRP = mrp " & vbCrLf & _
                   "       FROM   tblitemhistory " & vbCrLf & _
                   "       WHERE  itemid = @itemId" & vbCrLf & _
                   "              AND vchdate = (SELECT Max(D.vchdate)" & vbCrLf & _
                   "                             FROM   tblitemhistory D" & vbCrLf & _
                   "                             WHERE  itemid = @itemId" & vbCrLf & _
                   "                                    AND Isnull(qtyin, 0) <> 0)" & vbCrLf & _
                   "              AND Isnull(blncancel, 0) = 0 and not (refid = @InvId and vchtypeid = @VCHTYPEID)" & vbCrLf & _
                   "      " & vbCrLf & _
                   "       UPDATE tblitemmaster" & vbCrLf & _
                   "       SET    qty = Isnull(@QTYI, 0)," & vbCrLf & _
                   "              mrp = Isnull(@mrp, 0)" & vbCrLf & _
                   "       WHERE  itemid = @itemid" & vbCrLf & _
                   "       IF @ParentID = 2" & vbCrLf & _
                   "         BEGIN" & vbCrLf & _
                   "             UPDATE tblitemstock" & vbCrLf & _
                   "             SET    qty = Isnull(@QTYIM, 0)," & vbCrLf & _
                   "                    lastsupplierid = Isnull(@LastSuppID, 0)," & vbCrLf & _
                   "                    lastinvno = Isnull(@LastInvNo, '')," & vbCrLf & _
                   "                    lastinvdate = @LastinvDate " & vbCrLf & _
                   "             WHERE  batchunique = @batchunique" & vbCrLf & _
                   "                    AND itemid = @itemid" & vbCrLf & _
                   "                    AND itemstockgroupid = @ItemStockgroupId" & vbCrLf & _
                   "         END" & vbCrLf & _
                   "       ELSE" & vbCrLf & _
                   "         BEGIN" & vbCrLf & _
                   "             UPDATE tblitemstock" & vbCrLf & _
                   "             SET    qty = Isnull(@QTYIM, 0)" & vbCrLf & _
                   "             WHERE  batchunique = @batchunique" & vbCrLf & _
                   "                    AND itemid = @itemid" & vbCrLf & _
                   "                    AND itemstockgroupid = @ItemStockgroupId" & vbCrLf & _
                   "         END" & vbCrLf & _
                   "       UPDATE tblitemstock" & vbCrLf & _
                   "       SET    qty = Isnull(@QTYBASE, 0)" & vbCrLf & _
                   "       WHERE  itemstockgroupid = @ItemStockgroupId" & vbCrLf & _
                   "              AND itemid = @itemid" & vbCrLf & _
                   "              AND unitid = 0" & vbCrLf & _
                   "  END")

        ' This procedure is only dropped. Nothing in this method creates it again.
        cn.Execute("DROP PROCEDURE [dbo].[Sp_InsertItemStockBaseRate] " & vbCrLf)

    End Sub
    ''' <summary>
    ''' Recreates the tblSalesMerged view. It combines tblSalesPrv with tblSales when
    ''' dbo.tblSalesPrv exists, and otherwise covers tblSales alone, so queries against
    ''' tblSalesMerged work in either case.
    ''' </summary>
    Private Sub CReatePrevYrMergedViews()
        ' A failed DROP VIEW, when no view exists yet, or any other failing statement is skipped,
        ' and execution continues with the next line.
        On Error Resume Next
        Dim con As New sqlControl
        con.ShowExceptionAutomatically = False
        ' INFORMATION_SCHEMA.TABLES lists base tables and views. Filtering on schema dbo and the
        ' exact name returns one row when tblSalesPrv exists there and none otherwise.
        con.Open("SELECT *   " & vbCrLf & _
                "FROM INFORMATION_SCHEMA.TABLES  " & vbCrLf & _
                "WHERE TABLE_SCHEMA = 'dbo' " & vbCrLf & _
                "AND TABLE_NAME = 'tblSalesPrv'")
        ' Only a count of exactly 1 selects the merged form. Any other count falls through to the
        ' tblSales-only view.
        If con.RecordCount = 1 Then
            ' The view is dropped in both branches before it is created, because CREATE VIEW fails
            ' when the name is already taken.
            con.Execute("drop view tblSalesMerged ")
            ' UNION pairs columns by position, so both SELECT lists must name the same columns in
            ' the same order with compatible types. UNION also removes rows that are identical in
            ' every column, across the two tables and within each one. Rows that share an InvId
            ' but differ in any other column all remain.
            con.Execute("create view tblSalesMerged as" & vbCrLf & _
                   "SELECT [InvId]" & vbCrLf & _
                   "      ,[InvNo]" & vbCrLf & _
                   "      ,[AutoNum]" & vbCrLf & _
                   "      ,[Prefix]" & vbCrLf & _
                   "      ,[InvDate]" & vbCrLf & _
                   "      ,[VchType]" & vbCrLf & _
                   "      ,[MOP]" & vbCrLf & _
                   "      ,[TaxModeID]" & vbCrLf & _
                   "      ,[LedgerId]" & vbCrLf & _
                   "      ,[Party]" & vbCrLf & _
                   "      ,[Discount]" & vbCrLf & _
                   "      ,[TaxAmt]" & vbCrLf & _
                   "      ,[GrossAmt]" & vbCrLf & _
                   "      ,[BillAmt]" & vbCrLf & _
                   "      ,[Cancelled]" & vbCrLf & _
                   "      ,[OtherExpense]" & vbCrLf & _
                   "      ,[SalesManID]" & vbCrLf & _
                   "      ,[Taxable]" & vbCrLf & _
                   "      ,[NonTaxable]" & vbCrLf & _
                   "      ,[ItemDiscountTotal]" & vbCrLf & _
                   "      ,[RoundOff]" & vbCrLf & _
                   "      ,[UserNarration]" & vbCrLf & _
                   "      ,[SortNumber]" & vbCrLf & _
                   "      ,[DiscPer]" & vbCrLf & _
                   "      ,[VchTypeID]" & vbCrLf & _
                   "      ,[CCID]" & vbCrLf & _
                   "      ,[CurrencyID]" & vbCrLf & _
                   "      ,[PartyAddress]" & vbCrLf & _
                   "      ,[UserID]" & vbCrLf & _
                   "      ,[AgentID]" & vbCrLf & _
                   "      ,[CashDiscount]" & vbCrLf & _
                   "      ,[DPerType_ManualCalc_Customer]" & vbCrLf & _
                   "      ,[NetAmount]" & vbCrLf & _
                   "      ,[RefNo]" & vbCrLf & _
                   "      ,[CashPaid]" & vbCrLf & _
                   "      ,[CardPaid]" & vbCrLf & _
                   "      ,[blnWaitforAuthorisation]" & vbCrLf & _
                   "      ,[UserIDAuth]" & vbCrLf & _
                   "      ,[BillTime]" & vbCrLf & _
                   "      ,[StateID]" & vbCrLf & _
                   "      ,[ImplementingStateCode]" & vbCrLf & _
                   "      ,[GSTType]" & vbCrLf & _
                   "      ,[CGSTTotal]" & vbCrLf & _
                   "      ,[SGSTTotal]" & vbCrLf & _
                   "      ,[IGSTTotal]" & vbCrLf & _
                   "      ,[PartyGSTIN]" & vbCrLf & _
                   "      ,[BillType]" & vbCrLf & _
                   "      ,[blnHold]" & vbCrLf & _
                   "      ,[PriceListID]" & vbCrLf & _
                   "      ,[EffectiveDate]" & vbCrLf & _
                   "      ,[partyCode]" & vbCrLf & _
                   "      ,[MobileNo]" & vbCrLf & _
                   "      ,[Email]" & vbCrLf & _
                   "      ,[TaxType]" & vbCrLf & _
                   "      ,[QtyTotal]" & vbCrLf & _
                   "      ,[DestCCID]" & vbCrLf & _
                   "      ,[AgentCommMode]" & vbCrLf & _
                   "      ,[AgentCommAmount]" & vbCrLf & _
                   "      ,[AgentLID]" & vbCrLf & _
                   "      ,[BlnStockInsert]" & vbCrLf & _
                   "      ,[BlnConverted]" & vbCrLf & _
                   "      ,[ConvertedParentVchTypeID]" & vbCrLf & _
                   "      ,[ConvertedVchTypeID]" & vbCrLf & _
                   "      ,[ConvertedVchNo]" & vbCrLf & _
                   "      ,[ConvertedVchID]" & vbCrLf & _
                   "      ,[DeliveryNoteDetails]" & vbCrLf & _
                   "      ,[OrderDetails]" & vbCrLf & _
                   "      ,[IntegrityStatus]" & vbCrLf & _
                   "      ,[CustomerpointsSettled]" & vbCrLf & _
                   "      ,[blnCashPaid]" & vbCrLf & _
                   "      ,[originalsalesinvid]" & vbCrLf & _
                   "      ,[retuninvid]" & vbCrLf & _
                   "      ,[returnamount]" & vbCrLf & _
                   "      ,[SystemName]" & vbCrLf & _
                   "      ,[LastUpdateDate]" & vbCrLf & _
                   "      ,[LastUpdateTime]" & vbCrLf & _
                   "      ,[DeliveryDetails]" & vbCrLf & _
                   "      ,[DespatchDetails]" & vbCrLf & _
                   "      ,[TermsOfDelivery]" & vbCrLf & _
                   "      ,[FloodCessTot]" & vbCrLf & _
                   "      ,[ExtraCharges]" & vbCrLf & _
                   "      ,[CounterID]" & vbCrLf & _
                   "      ,[GiftVoucherNo]" & vbCrLf & _
                   "      ,[GiftVoucherAmount]" & vbCrLf & _
                   "      ,[CessAmountTot]" & vbCrLf & _
                   "      ,[QtyCompCessAmount]" & vbCrLf & _
                   "  FROM [tblSalesPrv]" & vbCrLf & _
                   "  union" & vbCrLf & _
                   "  SELECT  [InvId] " & vbCrLf & _
                   "      ,[InvNo]" & vbCrLf & _
                   "      ,[AutoNum]" & vbCrLf & _
                   "      ,[Prefix]" & vbCrLf & _
                   "      ,[InvDate]" & vbCrLf & _
                   "      ,[VchType]" & vbCrLf & _
                   "      ,[MOP]" & vbCrLf & _
                   "      ,[TaxModeID]" & vbCrLf & _
                   "      ,[LedgerId]" & vbCrLf & _
                   "      ,[Party]" & vbCrLf & _
                   "      ,[Discount]" & vbCrLf & _
                   "      ,[TaxAmt]" & vbCrLf & _
                   "      ,[GrossAmt]" & vbCrLf & _
                   "      ,[BillAmt]" & vbCrLf & _
                   "      ,[Cancelled]" & vbCrLf & _
                   "      ,[OtherExpense]" & vbCrLf & _
                   "      ,[SalesManID]" & vbCrLf & _
                   "      ,[Taxable]" & vbCrLf & _
                   "      ,[NonTaxable]" & vbCrLf & _
                   "      ,[ItemDiscountTotal]" & vbCrLf & _
                   "      ,[RoundOff]" & vbCrLf & _
                   "      ,[UserNarration]" & vbCrLf & _
                   "      ,[SortNumber]" & vbCrLf & _
                   "      ,[DiscPer]" & vbCrLf & _
                   "      ,[VchTypeID]" & vbCrLf & _
                   "      ,[CCID]" & vbCrLf & _
                   "      ,[CurrencyID]" & vbCrLf & _
                   "      ,[PartyAddress]" & vbCrLf & _
                   "      ,[UserID]" & vbCrLf & _
                   "      ,[AgentID]" & vbCrLf & _
                   "      ,[CashDiscount]" & vbCrLf & _
                   "      ,[DPerType_ManualCalc_Customer]" & vbCrLf & _
                   "      ,[NetAmount]" & vbCrLf & _
                   "      ,[RefNo]" & vbCrLf & _
                   "      ,[CashPaid]" & vbCrLf & _
                   "      ,[CardPaid]" & vbCrLf & _
                   "      ,[blnWaitforAuthorisation]" & vbCrLf & _
                   "      ,[UserIDAuth]" & vbCrLf & _
                   "      ,[BillTime]" & vbCrLf & _
                   "      ,[StateID]" & vbCrLf & _
                   "      ,[ImplementingStateCode]" & vbCrLf & _
                   "      ,[GSTType]" & vbCrLf & _
                   "      ,[CGSTTotal]" & vbCrLf & _
                   "      ,[SGSTTotal]" & vbCrLf & _
                   "      ,[IGSTTotal]" & vbCrLf & _
                   "      ,[PartyGSTIN]" & vbCrLf & _
                   "      ,[BillType]" & vbCrLf & _
                   "      ,[blnHold]" & vbCrLf & _
                   "      ,[PriceListID]" & vbCrLf & _
                   "      ,[EffectiveDate]" & vbCrLf & _
                   "      ,[partyCode]" & vbCrLf & _
                   "      ,[MobileNo]" & vbCrLf & _
                   "      ,[Email]" & vbCrLf & _
                   "      ,[TaxType]" & vbCrLf & _
                   "      ,[QtyTotal]" & vbCrLf & _
                   "      ,[DestCCID]" & vbCrLf & _
                   "      ,[AgentCommMode]" & vbCrLf & _
                   "      ,[AgentCommAmount]" & vbCrLf & _
                   "      ,[AgentLID]" & vbCrLf & _
                   "      ,[BlnStockInsert]" & vbCrLf & _
                   "      ,[BlnConverted]" & vbCrLf & _
                   "      ,[ConvertedParentVchTypeID]" & vbCrLf & _
                   "      ,[ConvertedVchTypeID]" & vbCrLf & _
                   "      ,[ConvertedVchNo]" & vbCrLf & _
                   "      ,[ConvertedVchID]" & vbCrLf & _
                   "      ,[DeliveryNoteDetails]" & vbCrLf & _
                   "      ,[OrderDetails]" & vbCrLf & _
                   "      ,[IntegrityStatus]" & vbCrLf & _
                   "      ,[CustomerpointsSettled]" & vbCrLf & _
                   "      ,[blnCashPaid]" & vbCrLf & _
                   "      ,[originalsalesinvid]" & vbCrLf & _
                   "      ,[retuninvid]" & vbCrLf & _
                   "      ,[returnamount]" & vbCrLf & _
                   "      ,[SystemName]" & vbCrLf & _
                   "      ,[LastUpdateDate]" & vbCrLf & _
                   "      ,[LastUpdateTime]" & vbCrLf & _
                   "      ,[DeliveryDetails]" & vbCrLf & _
                   "      ,[DespatchDetails]" & vbCrLf & _
                   "      ,[TermsOfDelivery]" & vbCrLf & _
                   "      ,[FloodCessTot]" & vbCrLf & _
                   "      ,[ExtraCharges]" & vbCrLf & _
                   "      ,[CounterID]" & vbCrLf & _
                   "      ,[GiftVoucherNo]" & vbCrLf & _
                   "      ,[GiftVoucherAmount]" & vbCrLf & _
                   "     ,[CessAmountTot]" & vbCrLf & _
                   "      ,[QtyCompCessAmount] " & vbCrLf & _
                   "FROM [tblSales]")
        Else
            ' Without a previous-year table the view is a plain pass-through of tblSales. Queries
            ' written against tblSalesMerged therefore need no change between the two cases.
            con.Execute("drop view tblSalesMerged ")
            ' This column list must stay in step with the two lists in the branch above. A column
            ' added to tblSales and exposed here but not there would give the view different
            ' shapes depending on whether tblSalesPrv exists.
            con.Execute("create view tblSalesMerged as" & vbCrLf & _
                   "SELECT  [InvId] " & vbCrLf & _
                   "      ,[InvNo]" & vbCrLf & _
                   "      ,[AutoNum]" & vbCrLf & _
                   "      ,[Prefix]" & vbCrLf & _
                   "      ,[InvDate]" & vbCrLf & _
                   "      ,[VchType]" & vbCrLf & _
                   "      ,[MOP]" & vbCrLf & _
                   "      ,[TaxModeID]" & vbCrLf & _
                   "      ,[LedgerId]" & vbCrLf & _
                   "      ,[Party]" & vbCrLf & _
                   "      ,[Discount]" & vbCrLf & _
                   "      ,[TaxAmt]" & vbCrLf & _
                   "      ,[GrossAmt]" & vbCrLf & _
                   "      ,[BillAmt]" & vbCrLf & _
                   "      ,[Cancelled]" & vbCrLf & _
                   "      ,[OtherExpense]" & vbCrLf & _
                   "      ,[SalesManID]" & vbCrLf & _
                   "      ,[Taxable]" & vbCrLf & _
                   "      ,[NonTaxable]" & vbCrLf & _
                   "      ,[ItemDiscountTotal]" & vbCrLf & _
                   "      ,[RoundOff]" & vbCrLf & _
                   "      ,[UserNarration]" & vbCrLf & _
                   "      ,[SortNumber]" & vbCrLf & _
                   "      ,[DiscPer]" & vbCrLf & _
                   "      ,[VchTypeID]" & vbCrLf & _
                   "      ,[CCID]" & vbCrLf & _
                   "      ,[CurrencyID]" & vbCrLf & _
                   "      ,[PartyAddress]" & vbCrLf & _
                   "      ,[UserID]" & vbCrLf & _
                   "      ,[AgentID]" & vbCrLf & _
                   "      ,[CashDiscount]" & vbCrLf & _
                   "      ,[DPerType_ManualCalc_Customer]" & vbCrLf & _
                   "      ,[NetAmount]" & vbCrLf & _
                   "      ,[RefNo]" & vbCrLf & _
                   "      ,[CashPaid]" & vbCrLf & _
                   "      ,[CardPaid]" & vbCrLf & _
                   "      ,[blnWaitforAuthorisation]" & vbCrLf & _
                   "      ,[UserIDAuth]" & vbCrLf & _
                   "      ,[BillTime]" & vbCrLf & _
                   "      ,[StateID]" & vbCrLf & _
                   "      ,[ImplementingStateCode]" & vbCrLf & _
                   "      ,[GSTType]" & vbCrLf & _
                   "      ,[CGSTTotal]" & vbCrLf & _
                   "      ,[SGSTTotal]" & vbCrLf & _
                   "      ,[IGSTTotal]" & vbCrLf & _
                   "      ,[PartyGSTIN]" & vbCrLf & _
                   "      ,[BillType]" & vbCrLf & _
                   "      ,[blnHold]" & vbCrLf & _
                   "      ,[PriceListID]" & vbCrLf & _
                   "      ,[EffectiveDate]" & vbCrLf & _
                   "      ,[partyCode]" & vbCrLf & _
                   "      ,[MobileNo]" & vbCrLf & _
                   "      ,[Email]" & vbCrLf & _
                   "      ,[TaxType]" & vbCrLf & _
                   "      ,[QtyTotal]" & vbCrLf & _
                   "      ,[DestCCID]" & vbCrLf & _
                   "      ,[AgentCommMode]" & vbCrLf & _
                   "      ,[AgentCommAmount]" & vbCrLf & _
                   "      ,[AgentLID]" & vbCrLf & _
                   "      ,[BlnStockInsert]" & vbCrLf & _
                   "      ,[BlnConverted]" & vbCrLf & _
                   "      ,[ConvertedParentVchTypeID]" & vbCrLf & _
                   "      ,[ConvertedVchTypeID]" & vbCrLf & _
                   "      ,[ConvertedVchNo]" & vbCrLf & _
                   "      ,[ConvertedVchID]" & vbCrLf & _
                   "      ,[DeliveryNoteDetails]" & vbCrLf & _
                   "      ,[OrderDetails]" & vbCrLf & _
                   "      ,[IntegrityStatus]" & vbCrLf & _
                   "      ,[CustomerpointsSettled]" & vbCrLf & _
                   "      ,[blnCashPaid]" & vbCrLf & _
                   "      ,[originalsalesinvid]" & vbCrLf & _
                   "      ,[retuninvid]" & vbCrLf & _
                   "      ,[returnamount]" & vbCrLf & _
                   "      ,[SystemName]" & vbCrLf & _
                   "      ,[LastUpdateDate]" & vbCrLf & _
                   "      ,[LastUpdateTime]" & vbCrLf & _
                   "      ,[DeliveryDetails]" & vbCrLf & _
                   "      ,[DespatchDetails]" & vbCrLf & _
                   "      ,[TermsOfDelivery]" & vbCrLf & _
                   "      ,[FloodCessTot]" & vbCrLf & _
                   "      ,[ExtraCharges]" & vbCrLf & _
                   "      ,[CounterID]" & vbCrLf & _
                   "      ,[GiftVoucherNo]" & vbCrLf & _
                   "      ,[GiftVoucherAmount]" & vbCrLf & _
                   "     ,[CessAmountTot]" & vbCrLf & _
                   "      ,[QtyCompCessAmount] " & vbCrLf & _
                   "FROM [tblSales]")
        End If
    End Sub

 End Class
